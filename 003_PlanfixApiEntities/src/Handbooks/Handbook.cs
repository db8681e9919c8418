/*
 * Handbook shape with its group and field definitions. HandFields wraps the field list so the
 * field elements sit inside a fields element. A HandField can point back to a Handbook, so
 * structures can nest.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Handbooks
{
	[Serializable]
	public class Handbook : IEntity
	{
		public int id {get; set; }
		public string name {get; set; }
		public Group group { get; set; }
		public HandFields fields { get; set; }
	}

	[XmlRoot(ElementName = "field")]
	public class HandField
	{
		[XmlElement(ElementName = "id")]
		public int Id { get; set; }
		[XmlElement(ElementName = "num")]
		public string Num { get; set; }
		[XmlElement(ElementName = "name")]
		public string Name { get; set; }
		[XmlElement(ElementName = "type")]
		public string Type { get; set; }
		[XmlElement(ElementName = "list")]
		public List List { get; set; }
		/// <summary>
		/// A field may reference another handbook, so one structure can contain others.
		/// </summary>
		[XmlElement(ElementName = "handbook")]
		public Handbook Handbook { get; set; }
	}

	[XmlRoot(ElementName = "fields")]
	public class HandFields
	{
		[XmlElement(ElementName = "field")]
		public List<HandField> Field { get; set; }
	}
}
