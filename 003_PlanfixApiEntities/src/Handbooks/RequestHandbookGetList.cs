/*
 * handbook.getList request that needs only the account, and its reply listing handbooks, with
 * count and totalCount attributes on the list node.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Handbooks
{
	[XmlRoot("request")]
	public class RequestHandbookGetList:IRequest
	{
		[XmlAttribute]
		public string method { get; set; } = "handbook.getList";
		public string account { get; set; } = ConfigManager.Config.AccountName;
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(HandbooksArrayResponse);
	}

	[XmlRoot("response")]
	public class HandbooksArrayResponse : PlanfixResponse
	{
		[XmlElement(ElementName = "handbooks")]
		public HandbooksNode Handbooks { get; set; }

		/// <summary>
		/// This XmlRoot applies only when the node is serialized on its own; inside the response,
		/// the handbooks name comes from the property's XmlElement.
		/// </summary>
		[XmlRoot(ElementName = "handbooks")]
		public class HandbooksNode:IResponseListNode<Handbook>
		{
			[XmlAttribute]
			public int count { get; set; }
			[XmlAttribute]
			public int totalCount { get; set; }
			/// <summary>
			/// Each handbook child element becomes one list entry.
			/// </summary>
			[XmlElement("handbook")]
			public List<Handbook> EntitiesList { get; set; }
		}
	}
}
