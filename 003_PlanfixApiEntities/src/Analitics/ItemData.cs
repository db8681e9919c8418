/*
 * XML shapes for analytic data: an Analitic has an id and an AnaliticData wrapper, and that
 * wrapper's list gathers ItemData entries, each a field id paired with an untyped value.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Analitics
{
	[XmlRoot(ElementName = "itemData")]
	public class ItemData
	{
		[XmlElement(ElementName = "fieldId")]
		public int FieldId { get; set; }
		[XmlElement(ElementName = "value")]
		public object Value { get; set; }

		/// <summary>
		/// XmlSerializer needs this public parameterless constructor to create instances while it
		/// reads XML.
		/// </summary>
		public ItemData()
		{

		}

		public ItemData(int id, object value)
		{
			FieldId = id;
			Value = value;
		}
	}

	[XmlRoot(ElementName = "analiticData")]
	public class AnaliticData
	{
		[XmlElement(ElementName = "itemData")]
		public System.Collections.Generic.List<ItemData> ItemData { get; set; }
	}

	[XmlRoot(ElementName = "analitic")]
	public class Analitic
	{
		[XmlElement(ElementName = "id")]
		public int Id { get; set; }
		[XmlElement(ElementName = "analiticData")]
		public AnaliticData AnaliticData { get; set; }
	}
}
