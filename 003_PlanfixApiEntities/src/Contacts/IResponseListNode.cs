/*
 * Declares a generic list reply node, with count and totalCount as XML attributes beside the
 * entities, and the two sex values.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Contacts
{
    public interface IResponseListNode<T>
    {
        [XmlAttribute] int count { get; set; }
        [XmlAttribute] int totalCount { get; set; }

        List<T> EntitiesList { get; set; }
    }
    public enum sex
    {
        MALE,
        FEMALE
    }
}
