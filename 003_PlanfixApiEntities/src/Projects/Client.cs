/*
 * Client element for project data, keeping its id as a string, unlike ClientPf.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Projects;

[XmlRoot(ElementName = "client")]
public class Client
{
    [XmlElement(ElementName = "id")]
    public string Id { get; set; }

    [XmlElement(ElementName = "name")]
    public string Name { get; set; }
}
