/*
 * The old and new start dates of a taskStartTimeChanged element, both kept as unparsed strings.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "taskStartTimeChanged")]
    public class TaskStartTimeChanged
    {
        [XmlElement(ElementName = "oldDate")]
        public string OldDate { get; set; }

        [XmlElement(ElementName = "newDate")]
        public string NewDate { get; set; }
    }
}
