/*
 * Wraps repeated customValue elements into a list, and each entry becomes a CustomValue with an id
 * and a value. TaskAdd uses this list-based shape for its outgoing custom data.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "customData")]
    public class CustomData
    {
        [XmlElement(ElementName = "customValue")]
        public List<CustomValue> CustomValue { get; set; }
    }
}
