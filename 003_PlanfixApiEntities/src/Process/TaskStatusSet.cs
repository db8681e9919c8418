/*
 * One task status set from the list reply; its id is read as text, not as a number.
 */
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;
using Planfix.Api.Entities.Projects;

namespace Planfix.Api.Entities.Process
{
	[XmlRoot(ElementName = "taskStatusSet")]
	public class TaskStatusSet
	{
		[XmlElement(ElementName = "id")]
		public string Id { get; set; }
		[XmlElement(ElementName = "name")]
		public string Name { get; set; }
	}
}
