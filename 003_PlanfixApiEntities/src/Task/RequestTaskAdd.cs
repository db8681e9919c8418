/*
 * Request and response pair for task.add. RequestTaskAdd serializes as a request element whose
 * method attribute names the call. Its responseType tells RequestRepository to read the reply as
 * TaskAddResponse, which carries the created task.
 */
using System;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Task
{
    [Serializable]
    [XmlRoot("request")]
    public class RequestTaskAdd : IRequest
    {
        /// <summary>
        /// Lowercase property names become the XML element names directly, since no attribute
        /// renames them.
        /// </summary>
        public TaskAdd task { get; set; }
        [XmlAttribute] public string method { get; set; } = "task.add";
        public string account { get; set; } = ConfigManager.Config.AccountName;
        [XmlIgnore] public Type responseType { get; set; } = typeof(TaskAddResponse);
    }

    [XmlRoot(ElementName = "response")]
    public class TaskAddResponse : PlanfixResponse
    {
        public Task task { get; set; }
    }
}
