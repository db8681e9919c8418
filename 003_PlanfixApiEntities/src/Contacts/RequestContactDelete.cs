/*
 * contact.delete request wrapping the contact to remove, and the reply type that carries the
 * returned contact and an actionId.
 */
using System;
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Contacts
{
	[Serializable]
	[XmlRoot(ElementName = "request")]
	public class RequestContactDelete : IRequest
	{
		[XmlAttribute]
		public string method { get; set; } = "contact.delete";
		public string account { get; set; } = ConfigManager.Config.AccountName;
		/// <summary>
		/// The whole contact is serialized: int fields such as id are always written, and null
		/// strings are left out.
		/// </summary>
		[XmlElement("contact")]
		public Contact contact { get; set; }
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(ContactDeleteResponse);
	}
	

	[XmlRoot(ElementName="response")]
	public class ContactDeleteResponse:PlanfixResponse
	{
		public Contact contact { get; set; }
		public int actionId { get; set; }
	}
}
