/*
 * handbook.addRecord request that adds a record or group to a handbook under parentKey, with
 * values in customData; the reply gives the new record's key.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Handbooks
{
	[XmlRoot("request")]
	public class RequestAddHandbookItem:IRequest
	{
		[XmlAttribute]
		public string method { get; set; } = "handbook.addRecord";
		public string account { get; set; } = ConfigManager.Config.AccountName;
		public CustomData customData { get; set; }
		public string name {get; set; }
		public Handbook handbook {get; set; }
		/// <summary>
		/// 0 when no parent is given, which is the default AddItemForHandbook passes.
		/// </summary>
		public int parentKey { get; set; }
		public bool isGroup { get; set; } //Не добавлять справочники в группы (и так будет ошибка)
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(AddItemHandbookResponse);
	}

	[XmlRoot("response")]
	public class AddItemHandbookResponse: PlanfixResponse
	{
		/// <summary>
		/// Key of the newly created record, which AddItemForHandbook returns.
		/// </summary>
		[XmlElement(ElementName = "key")]
		public int key { get; set; }
	}
}
