/*
 * contact.get request. ContactRepository fills its contact with either id or general and reads the
 * found contact from the nested response.
 */
using System;
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Contacts
{
	[XmlRoot("request")]
	public class RequestContactGet : IRequest
	{
		[XmlAttribute]
		public string method { get; set; } = "contact.get";
		[XmlElement]
        public string account { get; set; } = ConfigManager.Config.AccountName;
		[XmlElement]
		public Contact contact { get; set; }
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(ContactGetResponse);


		/// <summary>
		/// Read from the response root; a missing contact element leaves the property null.
		/// </summary>
		[XmlRoot(ElementName = "response")]
		public class ContactGetResponse : PlanfixResponse
        {
			public Contact contact { get; set; }

		}
	}
}
