/*
 * XML shape of a client element with an integer id and a name, used for the client inside task
 * payloads.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "client")]
    public class ClientPf
    {
        [XmlElement(ElementName = "id")]
        public int Id { get; set; }
        [XmlElement(ElementName = "name")]
        public string Name { get; set; }
    }
}
