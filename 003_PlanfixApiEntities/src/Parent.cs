/*
 * Parent element holding only an integer id, which task payloads refer to.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "parent")]
    public class Parent
    {
        [XmlElement(ElementName = "id")]
        public int Id { get; set; }
    }
}
