/*
 * Sends one API call. It serializes an IRequest to XML, posts it with Basic credentials taken from
 * ConfigManager.Config, reads the reply body, and deserializes it into the type named by the
 * request's responseType. Any exception along the way, whether from the network, the HTTP status
 * or the XML, is caught and reported as a null response with serializeOk false, so callers cannot
 * tell which step failed.
 */
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Xml.Serialization;
using Planfix.Api.Entities;

namespace Planfix.Api
{
    internal class RequestRepository

    {
        /// <summary>
        /// Returns the deserialized response and true on success. On any exception it returns null
        /// and false.
        /// </summary>
        public (IResponse response, bool serializeOk) DoRequest(IRequest request)
        {
            try
            {
                // Обязательно нужно добавить, иначе будет ошибка подключения
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                
                var config = ConfigManager.Config;
                // Overwrites whatever account the request already carried with the account in the
                // current config, before the request is serialized.
                request.account = config.AccountName;
                var webRequest = (HttpWebRequest)WebRequest.Create(config.ApiUrl);

                // Добавить заголовок
                var userPass = Convert.ToBase64String(Encoding.GetEncoding("ISO-8859-1")
                    .GetBytes($"{config.ApiKey}:{config.Token}"));
                // The credentials are apiKey:token, encoded as ISO-8859-1 bytes and then as
                // Base64, and sent as HTTP Basic authorization.
                webRequest.Headers.Add("Authorization", "Basic " + userPass);

                webRequest.ContentType = "application/xml";
                webRequest.Method = "POST";

                webRequest.Timeout = 120000; // 2 minutes
                // The body read and write timeout gets the same 120000 ms as the overall timeout.
                // With KeepAlive off, each call opens a fresh connection.
                webRequest.ReadWriteTimeout = 120000;
                webRequest.KeepAlive = false;

                // The body is written and the writer disposed before GetResponse is called, so the
                // full XML is sent first.
                using (var streamWriter = new StreamWriter(webRequest.GetRequestStream()))
                {
                    var requestSerializer = new XmlSerializer(request.GetType());
                    // Utf8StringWriter makes the XML declaration say utf-8. A plain StringWriter
                    // would declare utf-16, which would not match the UTF-8 bytes that
                    // StreamWriter writes.
                    var writer = new Utf8StringWriter();
                    requestSerializer.Serialize(writer, request);
                    var requestXml = writer.ToString();
                    // Both the request XML and the response XML are echoed to the console.
                    Console.WriteLine(requestXml);
                    streamWriter.Write(requestXml);
                }

                string result;
                var webResponse = (HttpWebResponse)webRequest.GetResponse();
                using (var streamReader = new StreamReader(webResponse.GetResponseStream() ??
                                                           throw new InvalidOperationException()))
                {
                    result = streamReader.ReadToEnd();
                    Console.WriteLine(result);
                }

                // responseType is ignored during serialization and only picks the concrete class
                // used here, for example TaskAddResponse for RequestTaskAdd.
                var serializer = new XmlSerializer(request.responseType);
                TextReader reader = new StringReader(result);
                return ((IResponse)serializer.Deserialize(reader), true);
            }
            catch
            {
                // Every failure ends here, including a non-success HTTP status, which GetResponse
                // raises as a WebException.
                return (null, false);
            }
        }

        /// <summary>
        /// Overrides only the reported Encoding; the content itself is still an ordinary .NET
        /// string.
        /// </summary>
        public class Utf8StringWriter : StringWriter
        {
            public override Encoding Encoding => Encoding.UTF8;
        }
    }
}
