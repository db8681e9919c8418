/*
 * Request for task.get with a Task carrying the lookup key. The reply deserializes as ResponseGet,
 * whose task element becomes a Task.
 */
using System;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Task;

[Serializable]
[XmlRoot("request")]
public class RequestTaskGet : IRequest
{
    /// <summary>
    /// TaskRepository sets either Id or General here. The int fields such as id and status still
    /// serialize, as 0 when unset.
    /// </summary>
    [XmlElement(ElementName = "task")] public Task Task { get; set; }
    [XmlAttribute] public string method { get; set; } = "task.get";
    public string account { get; set; } = ConfigManager.Config.AccountName;
    [XmlIgnore] public Type responseType { get; set; } = typeof(ResponseGet);
}

[XmlRoot(ElementName = "response")]
public class ResponseGet : PlanfixResponse
{
    [XmlElement(ElementName = "task")] public Task Task { get; set; }
}
