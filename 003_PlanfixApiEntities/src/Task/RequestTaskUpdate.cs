/*
 * Request and response pair for task.update. The TaskAdd payload goes out under task, and the
 * reply is read as TaskUpdateResponse holding the task. TaskRepository.Update builds this request
 * but takes only the status from the reply.
 */
using System;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Task
{
    [Serializable]
    [XmlRoot("request")]
    public class RequestTaskUpdate : IRequest
    {
        public TaskAdd task { get; set; }
        [XmlAttribute] public string method { get; set; } = "task.update";
        public string account { get; set; } = ConfigManager.Config.AccountName;
        [XmlIgnore] public Type responseType { get; set; } = typeof(TaskUpdateResponse);
    }

    [XmlRoot(ElementName = "response")]
    public class TaskUpdateResponse : PlanfixResponse
    {
        public Task task { get; set; }
    }
}
