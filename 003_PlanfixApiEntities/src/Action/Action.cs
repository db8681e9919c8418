/*
 * Maps the Planfix API's XML "action" element to a class and creates new actions with an
 * "action.add" request. ActionRepository.Add wraps the action in RequestActionAdd and passes it to
 * RequestRepository.DoRequest. It reads the reply as ActionAddResponse, whose nested action
 * carries the identifier assigned by the server.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using Planfix.Api.Entities.Analitics;
using Planfix.Api.Entities.Contacts;
using Planfix.Api.Entities;
using Planfix.Api.Entities.Task;

namespace Planfix.Api.Entities.Action
{
    [XmlRoot(ElementName = "action")]
    public class Action
    {
        [XmlElement(ElementName = "id")]
        public string Id { get; set; }
        [XmlElement(ElementName = "description")]
        public string Description { get; set; }
        [XmlElement(ElementName = "type")]
        public string Type { get; set; }
        [XmlElement(ElementName = "statusChange")]
        public StatusChange StatusChange { get; set; }
        [XmlElement(ElementName = "isNotRead")]
        public string IsNotRead { get; set; }
        [XmlElement(ElementName = "fromEmail")]
        public string FromEmail { get; set; }
        [XmlElement(ElementName = "dateTime")]
        public string DateTime { get; set; }
        [XmlElement(ElementName = "task")]
        public Planfix.Api.Entities.Task.Task Task { get; set; }
        [XmlElement(ElementName = "contact")]
        public Contact Contact { get; set; }
        [XmlElement(ElementName = "owner")]
        public Owner Owner { get; set; }
        [XmlElement(ElementName = "project")]
        public Project Project { get; set; }
        [XmlElement(ElementName = "taskExpectDateChanged")]
        public TaskExpectDateChanged TaskExpectDateChanged { get; set; }
        [XmlElement(ElementName = "taskStartTimeChanged")]
        public TaskStartTimeChanged TaskStartTimeChanged { get; set; }
        [XmlElement(ElementName = "files")]
        public Files Files { get; set; }
        [XmlElement(ElementName = "notifiedList")]
        public NotifiedList NotifiedList { get; set; }
        [XmlElement(ElementName = "analitics")]
        public Planfix.Api.Entities.Analitics.Analitics Analitics { get; set; }
    }

    public class ActionRepository:IEntityRepository<Action>
    { 
        public Answer Add(ref Action entity)
        {
            // The whole caller-supplied action is serialized as the request's action element, so
            // any properties already set on it go to the server.
            var request = new RequestActionAdd() {action = entity};
            var rep = new RequestRepository();
            var (response, isok) = rep.DoRequest(request);
            // A failed request still produces an Answer built from whatever response came back, so
            // callers inspect one Answer type for transport and API errors alike.
            if (!isok) return new Answer(response);
            var res = new Answer(response);
            if (res.Result != Answer.ResultTypes.Ok) return res;
            // Reached only when the request succeeded and Answer reports Ok. The server's id is
            // written onto the caller's object, so later calls on that instance refer to the
            // stored action. The cast matches the responseType of RequestActionAdd.
            entity.Id = ((ActionAddResponse) response).action.Id;
            return res;
        }

        public (Answer, Action) Get(int id)
        {
            throw new System.NotImplementedException();
        }

        public (Answer, System.Collections.Generic.List<Action>) GetList()
        {
            throw new System.NotImplementedException();
        }
    
        public Answer Update(Action entity)
        {
            throw new System.NotImplementedException();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "request")]
    public class RequestActionAdd : IRequest
    {
        public Entities.Action.Action action { get; set; }

        [XmlAttribute]
        public string method { get; set; } = "action.add";

        /// <summary>
        /// Read from the configuration each time a request object is constructed, so a changed
        /// account name affects only requests built afterwards.
        /// </summary>
        public string account { get; set; } = ConfigManager.Config.AccountName;

        /// <summary>
        /// Kept out of the XML; names the reply class, which is the class Add casts the response
        /// to.
        /// </summary>
        [XmlIgnore]
        public Type responseType { get; set; } = typeof(ActionAddResponse);
    }

    /// <summary>
    /// Reply to action.add; its nested action is read by Add only for the new id.
    /// </summary>
    [XmlRoot(ElementName = "response")]
    public class ActionAddResponse : PlanfixResponse
    {
        public Entities.Action.Action action { get; set; }
    }
    
}
