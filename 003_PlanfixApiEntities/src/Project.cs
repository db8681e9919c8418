/*
 * Task-side project element with an integer id and a title; Projects.Project is the fuller
 * variant.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "project")]
    public class Project
    {
        [XmlElement(ElementName = "id")]
        public int Id { get; set; }
        [XmlElement(ElementName = "title")]
        public string Title { get; set; }
    }
}
