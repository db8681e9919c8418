/*
 * Shared reply fields: a status attribute plus code and message elements, inherited by the
 * response classes here.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Contacts
{
    public abstract class PlanfixResponse : IResponse
    {
        [XmlAttribute]
        public statuses status { get; set; }
        public int code { get; set; }
        public string message { get; set; }
    }
}
