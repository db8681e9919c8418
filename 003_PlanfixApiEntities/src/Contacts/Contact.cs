/*
 * Contact as it is sent in contact requests and read from their replies, with its phone entries
 * and an optional group.
 */
using System;
using System.Collections.Generic;

namespace Planfix.Api.Entities.Contacts
{
	[Serializable]
	public class Contact:IEntity
	{
		public int id { get; set; }
		/// <summary>
		/// GetByGeneral uses this as a lookup key in place of id.
		/// </summary>
		public int general { get; set; }
		public string name { get; set; }
		public int userid { get; set; }
		public string midName { get; set; }
		public string lastName { get; set; }
		/// <summary>
		/// Starts as an empty list, so a contact built in code never has null phones.
		/// </summary>
		public List<phone> phones { get; set; } = new List<Contacts.phone>();
		public string email { get; set; }
		public string address { get; set; }
		public string description { get; set; }
		public ContactGroups.Group group {get; set; }
	}

	public class phone
	{
		public string number { get; set; }
		public int typeId { get; set; }
		public string typeName { get; set; }
	}
}
