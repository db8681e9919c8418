/*
 * Parent reference of a project, holding just a string id.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Projects;

[XmlRoot(ElementName = "parent")]
public class Parent
{
    [XmlElement(ElementName = "id")]
    public string Id { get; set; }
}
