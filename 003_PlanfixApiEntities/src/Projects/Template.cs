/*
 * Project template reference with its id kept as a string.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Projects;

[XmlRoot(ElementName = "template")]
public class Template
{
    [XmlElement(ElementName = "id")]
    public string Id { get; set; }
}
