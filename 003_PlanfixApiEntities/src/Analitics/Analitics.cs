/*
 * Maps Planfix analitic XML to classes and queries it through two requests: analitic.getOptions
 * for one analitic's definition and fields, and analitic.getList for all analitics.
 * AnaliticRepository builds a request, hands it to RequestRepository.DoRequest, and casts the
 * reply to the class named by the request's responseType. Analitics holds Analitic entries as
 * nested inside other entities such as Action. AnaliticsNode holds the AnaliticInfo summaries and
 * count attributes returned by the list query.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Analitics
{
    [XmlRoot(ElementName = "analitics")]
    public class Analitics
    {
        [XmlElement(ElementName = "analitic")]
        public List<Analitic> Analitic { get; set; }
    }
    
    public class AnaliticRepository:IEntityRepository<Analitic>
    {
        public (Answer, Analitic) Get(int id)
        {
            throw new System.NotImplementedException();
        }

        /// <summary>
        /// Unlike the tuple-returning methods, failure is reported only as null and the response's
        /// error details are dropped, so callers must check for null.
        /// </summary>
        public AnaliticInfo GetInfo(int id)
        {
            // Only Id is set; Name, Group and Fields stay null and XmlSerializer omits null
            // elements, so the request's analitic element carries just the id.
            var request = new RequestAnaliticGet()
            {
                Analitic = new AnaliticInfo()
                {
                    Id = id
                }
            };
            var rep = new RequestRepository();
            var (response, isok) = rep.DoRequest(request);
            if (!isok) return null;
            else return ((AnaliticResponse) response).Analitic;
        }

        public (Answer,List<Analitic>) GetList()
        {
            throw new System.NotImplementedException();
        }

        public (Answer, List<AnaliticInfo>) GetListInfo()
        {
            // group stays null and is therefore left out of the XML, so the request carries only
            // method and account.
            var request = new RequestAnaliticGetList();
            var rep = new RequestRepository();
            var (response, isok) = rep.DoRequest(request);
            if (!isok)
            {
                // The list is empty rather than null, so callers can iterate at once but must read
                // the Answer to tell a failure from an empty result.
                return( new Answer(response), new List<AnaliticInfo>());
            }
            var res = new Answer(response);
            // A missing analitics element and one with no analitic children both yield an empty
            // list; for example, a reply with totalCount 0 and no children gives a list of Count
            // 0. ToList copies the entries into a new list.
            var analitics = ((AnaliticArrayResponse) response).Analitics?.Analitic?.ToList() ?? new List<AnaliticInfo>();
            return (res, analitics);
        }

        public Answer Add(ref Analitic entity)
        {
            // Adding analitics is rejected with NotSupportedException instead of being sent to the
            // API.
            throw new System.NotSupportedException();
        }

        public Answer Update(Analitic entity)
        {
            throw new System.NotImplementedException();
        }
    }

    [XmlRoot("request")]
    public class RequestAnaliticGet : IRequest
    {
        [XmlElement(ElementName = "analitic")]
        public AnaliticInfo Analitic { get; set; }

        [XmlAttribute]
        public string method { get; set; } = "analitic.getOptions";

        public string account { get; set; } = ConfigManager.Config.AccountName;

        [XmlIgnore]
        public Type responseType { get; set; } = typeof(AnaliticResponse);
    }
    
    [XmlRoot(ElementName = "field")]
    public class Field
    {
        [XmlElement(ElementName = "id")]
        public string Id { get; set; }
        [XmlElement(ElementName = "num")]
        public string Num { get; set; }
        [XmlElement(ElementName = "name")]
        public string Name { get; set; }
        [XmlElement(ElementName = "type")]
        public string Type { get; set; }
        [XmlElement(ElementName = "list")]
        public List List { get; set; }
        [XmlElement(ElementName = "handbook")]
        public Planfix.Api.Entities.Handbooks.Handbook Handbook { get; set; }
    }

    [XmlRoot(ElementName = "fields")]
    public class Fields
    {
        [XmlElement(ElementName = "field")]
        public List<Field> Field { get; set; }
    }

    [XmlRoot(ElementName = "analitic")]
    public class AnaliticInfo
    {
        /// <summary>
        /// Parsed as an int, so a non-numeric id element makes deserialization of the reply fail.
        /// </summary>
        [XmlElement(ElementName = "id")]
        public int Id { get; set; }
        [XmlElement(ElementName = "name")]
        public string Name { get; set; }
        [XmlElement(ElementName = "group")]
        public AnaliticGroup Group { get; set; }
        [XmlElement(ElementName = "fields")]
        public Fields Fields { get; set; }
    }
    
    [XmlRoot(ElementName = "response")]
    public class AnaliticResponse : PlanfixResponse
    {
        [XmlElement(ElementName = "analitic")]
        public AnaliticInfo Analitic { get; set; }
    }

    [XmlRoot(ElementName = "request")]
    [Serializable]
    public class RequestAnaliticGetList : IRequest
    {
        /// <summary>
        /// Optional; omitted from the serialized request while null.
        /// </summary>
        public AnaliticGroup group { get; set; }

        [XmlAttribute]
        public string method { get; set; } = "analitic.getList";

        public string account { get; set; } = ConfigManager.Config.AccountName;

        [XmlIgnore]
        public Type responseType { get; set; } = typeof(AnaliticArrayResponse);
    }
    
    
    [XmlRoot(ElementName = "response")]
    public class AnaliticArrayResponse : PlanfixResponse
    {
        [XmlElement(ElementName = "analitics")]
        public AnaliticsNode Analitics { get; set; }
    }
    
    /// <summary>
    /// Uses the same element name as Analitics but holds AnaliticInfo summaries plus the count
    /// attributes of the getList reply.
    /// </summary>
    [XmlRoot(ElementName = "analitics")]
    public class AnaliticsNode
    {
        [XmlElement(ElementName = "analitic")]
        public List<AnaliticInfo> Analitic { get; set; }
        /// <summary>
        /// Both counts are kept as raw text; GetListInfo reads neither and returns only the list.
        /// </summary>
        [XmlAttribute(AttributeName = "totalCount")]
        public string TotalCount { get; set; }
        [XmlAttribute(AttributeName = "count")]
        public string Count { get; set; }
    }
    
    
}
