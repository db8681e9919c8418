/*
 * Carries the old and new dates of a taskExpectDateChanged element as raw strings, without date
 * parsing.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "taskExpectDateChanged")]
    public class TaskExpectDateChanged
    {
        [XmlElement(ElementName = "oldDate")]
        public string OldDate { get; set; }

        [XmlElement(ElementName = "newDate")]
        public string NewDate { get; set; }
    }
}
