/*
 * Owner element with an integer id and a name, the shape that tasks resolve to; the Projects
 * namespace has its own variant with a string id.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "owner")]
    public class Owner
    {
        [XmlElement(ElementName = "id")]
        public int Id { get; set; }

        [XmlElement(ElementName = "name")]
        public string Name { get; set; }
    }
}
