/*
 * Project owner with its id stored as a string, separate from the integer-id Owner that tasks use.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Projects;

[XmlRoot(ElementName = "owner")]
public class Owner
{
    [XmlElement(ElementName = "id")]
    public string Id { get; set; }

    [XmlElement(ElementName = "name")]
    public string Name { get; set; }
}
