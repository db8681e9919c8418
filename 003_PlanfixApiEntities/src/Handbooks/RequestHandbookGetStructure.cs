/*
 * handbook.getStructure request for a single handbook. The reply's handbook element carries the
 * structure, including its fields, and GetHandbookStructure returns it.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Handbooks
{
	[XmlRoot("request")]
	public class RequestHandbookGetStructure:IRequest
	{
		[XmlAttribute]
		public string method { get; set; } = "handbook.getStructure";
		public string account { get; set; } = ConfigManager.Config.AccountName;
		public Handbook handbook { get; set; }
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(HandbookStructureResponse);
	}

	[XmlRoot("response")]
	public class HandbookStructureResponse : PlanfixResponse
	{
		/// <summary>
		/// Null when the reply has no handbook element, for example an error reply.
		/// </summary>
		[XmlElement(ElementName = "handbook")]
		public Handbook Handbook { get; set; }
	}
}
