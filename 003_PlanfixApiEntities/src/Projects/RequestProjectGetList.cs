/*
 * project.getList request with optional user, client, target, paging, sort order and a single
 * filter, together with the reply types. ProjectsResponse maps the projects element to a
 * ProjectsList, and its repeated project children become the list that ProjectRepository returns.
 */
using System;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;
using Planfix.Api.Entities.Projects;

namespace Planfix.Api.Entities.Projects
{
	[XmlRoot("request")]
	public class RequestProjectGetList : IRequest
	{
		[XmlAttribute(AttributeName = "method")]
		public string method { get; set; } = "project.getList";
		 [XmlElement(ElementName = "account")]
		public string account { get; set; } = ConfigManager.Config.AccountName;
		[XmlElement(ElementName = "user")] 
		public User User { get; set; }

		[XmlElement(ElementName = "target")]
		public target Target { get; set; }
		[XmlElement(ElementName = "pageCurrent")]
		public int PageCurrent { get; set; } = 1;
		[XmlElement(ElementName = "pageSize")]
		public int PageSize { get; set; } = 100;
		[XmlElement(ElementName = "sortType")]
		public string SortType { get; set; }
		[XmlElement(ElementName = "client")]
		public Planfix.Api.Entities.Contacts.Contact Client { get; set; }
		/// <summary>
		/// Filters holds a single Filter, so each request can send only one filter element.
		/// </summary>
		[XmlElement(ElementName = "filters")]
		public Filters Filters { get; set; }
		[XmlIgnore]
		public Type responseType { get; set; } = typeof(ProjectsResponse);
	}
	[XmlRoot(ElementName = "filter")]
	public class Filter
	{
		/// <summary>
		/// Unlike the contact filter, type and operator are plain strings here and are written
		/// exactly as given.
		/// </summary>
		[XmlElement(ElementName = "type")]
		public string Type { get; set; }
		[XmlElement(ElementName = "operator")]
		public string Operator { get; set; }
		[XmlElement(ElementName = "value")]
		public string Value { get; set; }
		[XmlElement(ElementName = "field")]
		public string Field { get; set; }
	}

	[XmlRoot(ElementName = "filters")]
	public class Filters
	{
		[XmlElement(ElementName = "filter")]
		public Filter Filter { get; set; }
	}

	// Неполная реализация структуры ответа с множеством проектов - добавляйте
	// поля лишьпо необходимости
	
	[XmlRoot(ElementName = "projects")]
	public class ProjectsList : PlanfixResponse
	{
		/// <summary>
		/// ProjectsList derives from PlanfixResponse, so it also accepts status, code and message,
		/// but only this project list is read.
		/// </summary>
		[XmlElement(ElementName = "project")]
		public System.Collections.Generic.List<Project> Project { get; set; }
		
	}
	
	/// <summary>
	/// Reply root for project.getList; the status comes from PlanfixResponse and the projects node
	/// from the property below.
	/// </summary>
	[XmlRoot(ElementName = "response")]
	public class ProjectsResponse : PlanfixResponse
	{
		[XmlElement(ElementName = "projects")]
		public ProjectsList Projects { get; set; }
	}
}
