/*
 * Reply to the status-set list request, holding the taskStatusSets wrapper node.
 */
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Process
{
	[XmlRoot(ElementName = "response")]
	public class TaskStatusSetsResponse : PlanfixResponse
	{
		[XmlElement("taskStatusSets")]
		public TaskStatusSets TaskStatusSets { get; set; }
	}
}
