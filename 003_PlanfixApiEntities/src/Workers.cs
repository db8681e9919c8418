/*
 * Reads each users element directly under workers into a User in the list.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "workers")]
    public class Workers
    {
        [XmlElement(ElementName = "users")]
        public List<User> Users { get; set; }
    }
}
