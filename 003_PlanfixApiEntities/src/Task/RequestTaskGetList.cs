/*
 * Builds task.getList calls and reads their paged reply. The optional user, sortType, client and
 * filters elements narrow the list and are left out of the XML when null. pageCurrent and pageSize
 * are always sent, defaulting to page 1 of 100. ResponseGetList exposes a tasks element whose
 * count and totalCount attributes stay strings and whose task children become Task objects.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using Planfix.Api.Entities.Projects;

namespace Planfix.Api.Entities.Task
{
    [Serializable]
    [XmlRoot("request")]
    public class RequestTaskGetList : IRequest
    {
        [XmlElement(ElementName = "user")] public User User { get; set; }
        [XmlElement(ElementName = "target")] public target Target { get; set; }
        [XmlElement(ElementName = "sortType")] public string SortType { get; set; }
        [XmlElement(ElementName = "client")] public Contacts.Contact Client { get; set; }
        [XmlElement(ElementName = "filters")] public Filters Filters { get; set; }
        [XmlAttribute] public string method { get; set; } = "task.getList";
        public string account { get; set; } = ConfigManager.Config.AccountName;
        [XmlIgnore] public Type responseType { get; set; } = typeof(ResponseGetList);
        /// <summary>
        /// Pages start at 1, and a single request returns only one page.
        /// </summary>
        [XmlElement(ElementName = "pageCurrent")] public int PageCurrent { get; set; } = 1;
        /// <summary>
        /// For example, a totalCount of 250 with PageSize 100 needs PageCurrent values 1, 2 and 3
        /// to read everything.
        /// </summary>
        [XmlElement(ElementName = "pageSize")] public int PageSize { get; set; } = 100;
    }

    [XmlRoot(ElementName = "response")]
    public class ResponseGetList : Contacts.PlanfixResponse
    {
        [XmlElement(ElementName = "tasks")] public Tasks Tasks { get; set; }
    }

    [XmlRoot(ElementName = "tasks")]
    public class Tasks : Contacts.PlanfixResponse
    {
        /// <summary>
        /// count and totalCount are attributes on the tasks element, not child elements, and are
        /// kept as strings.
        /// </summary>
        [XmlAttribute(AttributeName = "count")]
        public string Count { get; set; }

        [XmlElement(ElementName = "task")]
        public List<Task> Task { get; set; }

        [XmlAttribute(AttributeName = "totalCount")]
        public string TotalCount { get; set; }
    }
}
