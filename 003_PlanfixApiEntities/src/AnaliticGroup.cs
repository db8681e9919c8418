/*
 * Maps a group element to an object that carries only a string id.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "group")]
    public class AnaliticGroup
    {
        [XmlElement(ElementName = "id")]
        public string Id { get; set; }
    }
}
