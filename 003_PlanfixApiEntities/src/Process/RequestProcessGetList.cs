/*
 * taskStatus.getSetList request with explicit names for the account element and the method
 * attribute; replies are read as TaskStatusSetsResponse.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;
using Planfix.Api.Entities.Process;
using Planfix.Api.Entities.Projects;

namespace Planfix.Api.Entities.Process
{
	[XmlRoot("request")]
	public class RequestProcessGetList : IRequest
	{
		[XmlElement(ElementName = "account")]
		public string account { get; set; } = ConfigManager.Config.AccountName;

		[XmlAttribute(AttributeName = "method")]
		public string method { get; set; } = "taskStatus.getSetList";

		[XmlIgnore]
		public Type responseType { get; set; } = typeof(TaskStatusSetsResponse);
	}
}
