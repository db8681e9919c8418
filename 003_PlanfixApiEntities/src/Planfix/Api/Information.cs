/*
 * Declares the shared contracts: entity repositories, requests carrying the API method, account
 * and reply class, and responses carrying status, code and message.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api
{
    public interface IEntity
    {
        int id { get; set; }
    }

    public interface IEntityRepository<T>
    {
        /// <summary>
        /// The ref parameter lets an implementation write server-assigned data back into the
        /// caller's entity, as ActionRepository.Add does with the id.
        /// </summary>
        Answer Add(ref T entity);
        Answer Update(T entity);
        (Answer, T) Get(int id);
        (Answer, List<T>) GetList();
    }
    
    public interface IRequest
    {
        [XmlAttribute]
        string method { get; set; }
        string account { get; set; }
        [XmlIgnore]
        System.Type responseType { get; set; }
    }

    public interface IResponse
    {
        statuses status { get; set; }
        int code { get; set; }
        string message { get; set; }
    }

    public enum statuses
    {
        ok,
        error
    }
}
