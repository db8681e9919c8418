/*
 * Gathers every value child of a list element as a plain list of strings.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "list")]
    public class List
    {
        [XmlElement(ElementName = "value")]
        public List<string> Value { get; set; }
    }
}
