/*
 * Groups the repeated file elements directly under files into a list of File objects.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api.Entities
{
    [XmlRoot(ElementName = "files")]
    public class Files
    {
        [XmlElement(ElementName = "file")]
        public List<File> File { get; set; }
    }
}
