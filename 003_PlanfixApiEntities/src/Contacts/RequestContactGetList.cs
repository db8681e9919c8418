/*
 * contact.getList request with target, paging and optional filters, plus its list reply. The
 * filter's type goes out through an int property because the enum property itself is ignored, so
 * the number, not the name, is sent.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Contacts
{
	[Serializable]
    [XmlRoot("request")]
	public class RequestContactGetList : IRequest
    {
        [XmlAttribute]
		public string method { get; set; } = "contact.getList";
		public string account { get; set; } = ConfigManager.Config.AccountName;
		public targets target { get; set; }
		/// <summary>
		/// Pages start at 1; with the defaults the first 100 contacts are requested.
		/// </summary>
		public int pageCurrent { get; set; } = 1;
		public int pageSize { get; set; } = 100;
        /// <summary>
        /// Left null when there is no filter, and XmlSerializer then omits the filters element.
        /// </summary>
        public List<filter> filters { get; set; }
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(ContactsArrayResponse);

		public class filter
		{
			[XmlIgnore]
			public filterTypes type { get; set; }

			/// <summary>
			/// Writes the type as its number, e.g. email becomes 4005. The empty setter lets
			/// XmlSerializer accept the property and discards incoming values.
			/// </summary>
			[XmlElement("type")]
			public int typeInt
			{
				get { return (int)type; }
				set { }
			}
			
			/// <summary>
			/// Unlike type, the operator enum is written under its member name, e.g. equal.
			/// </summary>
			[XmlElement("operator")]
			public operators oper { get; set; }
			public string value { get; set; }
		}


		public enum filterTypes
		{
			email = 4005
		}

		public enum operators
		{
			equal = 0,
			notequal = 1,
			gt = 2,
			lt = 3,
		}

		public enum targets
		{
			contact = 0,
			company = 1,
			template = 2,
		}
	}

	/// <summary>
	/// List reply for contact.getList; its contacts node holds count, totalCount and one entry per
	/// contact element.
	/// </summary>
	[XmlRoot("response")]
	public class ContactsArrayResponse : PlanfixResponse
	{
        public ContactsNode contacts { get; set; }


		public class ContactsNode : IResponseListNode<Contact>
        {
			[XmlAttribute]
			public int count { get; set; }
			[XmlAttribute]
			public int totalCount { get; set; }
			[XmlElement("contact")]
			public List<Contact> EntitiesList { get; set; }
        }
	}
}
