/*
 * Collects the repeated user elements of a notifiedList element into User objects with an id and a
 * name.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "notifiedList")]
    public class NotifiedList
    {
        [XmlElement(ElementName = "user")]
        public List<User> User { get; set; }
    }
}
