/*
 * handbook.updateRecord request that changes the record identified by key; its other fields match
 * the add request, and the reply returns a key.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Handbooks
{
	[XmlRoot("request")]
	public class RequestUpdateHandbookItem : IRequest
	{
		[XmlAttribute]
		public string method { get; set; } = "handbook.updateRecord";
		public string account { get; set; } = ConfigManager.Config.AccountName;
		public CustomData customData { get; set; }
		public Handbook handbook { get; set; }
		/// <summary>
		/// Identifies the record to change; the add request has no such field.
		/// </summary>
		public int key { get; set; }
		public int parentKey { get; set; }
		public bool isGroup { get; set; } //Не добавлять справочники в группы (и так будет ошибка)
		public string name { get; set; }
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(UpdateItemHandbookResponse);
	}

	[XmlRoot("response")]
	public class UpdateItemHandbookResponse : PlanfixResponse
	{
		[XmlElement(ElementName = "key")]
		public int key { get; set; }
	}
}
