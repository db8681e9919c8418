/*
 * Holds a statusChange element's old and new status values as unchanged strings.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "statusChange")]
    public class StatusChange
    {
        [XmlElement(ElementName = "oldStatus")]
        public string OldStatus { get; set; }

        [XmlElement(ElementName = "newStatus")]
        public string NewStatus { get; set; }
    }
}
