/*
 * Template reference with an integer id, read as the template child of Task.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "template")]
    public class Template
    {
        [XmlElement(ElementName = "id")]
        public int Id { get; set; }
    }
}
