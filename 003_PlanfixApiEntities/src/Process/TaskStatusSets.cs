/*
 * Wrapper for the taskStatusSets element: repeated taskStatusSet children fill the list, and
 * totalCount is kept as text.
 */
using System.Collections.Generic;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Process
{
	[XmlRoot(ElementName = "taskStatusSets")]
	public class TaskStatusSets
	{
		[XmlElement(ElementName = "taskStatusSet")]
		public List<TaskStatusSet> TaskStatusSet { get; set; }
		[XmlAttribute(AttributeName = "totalCount")]
		public string TotalCount { get; set; }
	}
}
