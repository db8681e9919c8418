/*
 * Maps an otherFile element to its url string and nothing else.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "otherFile")]
    public class OtherFile
    {
        [XmlElement(ElementName = "url")]
        public string Url { get; set; }
    }
}
