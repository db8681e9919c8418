/*
 * One custom field entry: an integer id and its value, kept as raw text with no type conversion.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "customValue")]
    public class CustomValue
    {
        [XmlElement(ElementName = "id")]
        public int Id { get; set; }

        [XmlElement(ElementName = "value")]
        public string Value { get; set; }
    }
}
