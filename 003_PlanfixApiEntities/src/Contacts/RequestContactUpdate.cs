/*
 * contact.update request sending the full contact and a silent flag, and its reply with the
 * contact and an actionId.
 */
using System;
using System.Xml.Serialization;

namespace  Planfix.Api.Entities.Contacts
{
	[Serializable]
	[XmlRoot(ElementName="request")]
	public class RequestContactUpdate:IRequest
	{
		[XmlAttribute]
		public string method { get; set; } = "contact.update";
		public string account { get; set; } = ConfigManager.Config.AccountName;
		[XmlElement("contact")]
		public Contact contact { get; set; }
		/// <summary>
		/// Defaults to false and is always written, because a bool has no null state to omit.
		/// </summary>
		public bool silent { get; set; }
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(ContactUpdateResponse);
	}
		
	[XmlRoot(ElementName="response")]
	public class ContactUpdateResponse:PlanfixResponse
	{
		public Contact contact { get; set; }
		public int actionId { get; set; }
	}
}
