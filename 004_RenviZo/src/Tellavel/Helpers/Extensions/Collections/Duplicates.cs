/*
 * Returns every element whose key occurs more than once, all occurrences included: keys 1, 2, 1
 * yield both items with key 1.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Tellavel.Helpers.Extensions.Collections
{
    static class Duplicates
    {
        public static IEnumerable<TSource> GetDuplicate<TSource, TKey>(this IEnumerable<TSource> source, Func<TSource, TKey> selector)
        {

            return source.GroupBy(selector).Where(i => i.Count() > 1).SelectMany(i => i);


        }
    }
}
