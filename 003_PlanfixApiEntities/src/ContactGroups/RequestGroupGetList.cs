/*
 * Request and reply shapes for contact.getGroupList. The request becomes a request element with a
 * method attribute and an account element, and responseType tells the sender to read the reply as
 * ContactGroupArrayResponse.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace  Planfix.Api.Entities.ContactGroups
{
    [Serializable]
	[XmlRoot("request")]
	public class RequestGroupGetList : IRequest
	{
		[XmlAttribute]
		public string method { get; set; } = "contact.getGroupList";
		public string account { get; set; } = ConfigManager.Config.AccountName;
		/// <summary>
		/// XmlIgnore keeps the response type out of the XML that is sent.
		/// </summary>
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(ContactGroupArrayResponse);
	}

	[XmlRoot("response")]
	public class ContactGroupArrayResponse : Contacts.PlanfixResponse
    {
        public ContactGroupsNode contactGroups { get; set; }

		public class ContactGroupsNode : Contacts.IResponseListNode<Group>
		{
			[XmlAttribute]
			public int count { get; set; }
			[XmlAttribute]
			public int totalCount { get; set; }
			/// <summary>
			/// Each group child element becomes one entry in this list.
			/// </summary>
			[XmlElement("group")]
			public List<Group> EntitiesList { get; set; }
		}
	}
}
