// Stand-in for the outside task tracker's XML-over-HTTP API that 003_PlanfixApiEntities calls
// (RequestRepository.DoRequest posts <request method="..."><account/>...</request> with Basic auth
// and reads <response status="ok|error"><code/><message/>...</response>).
// An HTTP server on 127.0.0.1 that checks the Basic credentials, dispatches on the request's method
// and answers from an in-memory store: contacts, contact groups, handbooks and their records, task
// status sets, projects, tasks and task templates, analitics and actions. Ids are assigned on add.
// Refusals come back with HTTP 200 and status="error": code 1 wrong key and 800 non-unique e-mail
// (the two the library names), and the stand-in's own 2 unknown method, 3 bad request, 4 unknown id.
// seed.xml holds what the library has no call to add.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using System.Threading.Tasks;
using System.Xml;
using System.Xml.Linq;

namespace TrackerApi
{
    public sealed class TrackerApiStub : IDisposable
    {
        public const int WrongKey = 1, UnknownMethod = 2, BadRequest = 3, NotFound = 4, NonUniqueEmail = 800;

        readonly HttpListener listener = new HttpListener();
        readonly string authorization;
        readonly object gate = new object();
        /// <summary>
        /// Everything added is kept only in these lists for the life of the process. Each start
        /// begins again from seed.xml alone, with no contacts, tasks, handbook records or actions,
        /// whereas the tracker itself keeps what it is sent.
        /// </summary>
        readonly List<XElement> contacts = new(), tasks = new(), records = new(), actions = new();
        readonly List<XElement> groups, handbooks, statusSets, projects, templates, analitics;
        int lastId = 100, lastContactGeneral, lastTaskGeneral, lastKey;

        public string Url { get; }

        public TrackerApiStub(int port, string apiKey, string token)
        {
            authorization = "Basic " + Convert.ToBase64String(Encoding.Latin1.GetBytes(apiKey + ":" + token));
            using (var seed = Assembly.GetExecutingAssembly().GetManifestResourceStream("seed.xml"))
            {
                var store = XDocument.Load(seed).Root;
                List<XElement> Part(string name) => store.Element(name).Elements().ToList();
                groups = Part("contactGroups"); handbooks = Part("handbooks"); statusSets = Part("taskStatusSets");
                projects = Part("projects"); templates = Part("templates"); analitics = Part("analitics");
            }
            lastTaskGeneral = templates.Max(t => Int(t, "general"));
            Url = $"http://127.0.0.1:{port}/";
            listener.Prefixes.Add(Url);
            listener.Start();
            Task.Run(Serve);
        }

        public void Dispose() => listener.Close();

        async Task Serve()
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = await listener.GetContextAsync(); } catch { return; }
                try
                {
                    string body;
                    using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8)) body = reader.ReadToEnd();
                    XElement reply;
                    lock (gate) reply = Answer(context.Request.Headers["Authorization"], body);
                    var bytes = Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?>" + reply.ToString(SaveOptions.DisableFormatting));
                    context.Response.ContentType = "application/xml; charset=utf-8";
                    context.Response.ContentLength64 = bytes.Length;
                    context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                    context.Response.Close();
                }
                catch (Exception e) { Console.Error.WriteLine(e.Message); }
            }
        }

        XElement Answer(string auth, string body)
        {
            if (auth != authorization) return Error(WrongKey, "Wrong API key or token");
            try
            {
                var request = XDocument.Parse(body).Root;
                if (request.Name != "request") return Error(BadRequest, $"The root element is <{request.Name}>, not <request>");
                var method = (string)request.Attribute("method");
                switch (method)
                {
                    case "contact.add": return ContactAdd(Need(request, "contact"));
                    case "contact.update": return ContactUpdate(Need(request, "contact"));
                    case "contact.delete": contacts.Remove(FindContact(Need(request, "contact"))); return Ok();
                    case "contact.get": return Ok(new XElement(FindContact(Need(request, "contact"))));
                    case "contact.getList": return ContactList(request);
                    case "contact.getGroupList": return Page(request, "contactGroups", groups);
                    case "handbook.getList":
                        return Page(request, "handbooks", handbooks.Select(h => new XElement("handbook", h.Element("id"), h.Element("name"), h.Element("group"))));
                    case "handbook.getStructure": return Ok(new XElement(FindHandbook(request)));
                    case "handbook.addRecord": return RecordAdd(request);
                    case "handbook.updateRecord": return RecordUpdate(request);
                    case "taskStatus.getSetList":
                        return Ok(new XElement("taskStatusSets", new XAttribute("totalCount", statusSets.Count), statusSets));
                    // The stand-in has no users, so every project is in the list whatever the target.
                    case "project.getList": return Page(request, "projects", projects);
                    case "task.add": return TaskAdd(Need(request, "task"));
                    case "task.get": return Ok(new XElement(FindTask(Need(request, "task"))));
                    case "task.getList": return Page(request, "tasks", Text(request, "target") == "template" ? templates : tasks);
                    case "task.update":
                        var sent = Need(request, "task");
                        Merge(FindTask(sent), ReplyForm(sent), "id", "general");
                        return Ok();
                    case "analitic.getList":
                        var group = Text(request.Element("group"), "id");
                        return Page(request, "analitics", analitics.Where(a => group == "" || Text(a.Element("group"), "id") == group)
                            .Select(a => new XElement("analitic", a.Element("id"), a.Element("name"), a.Element("group"))));
                    case "analitic.getOptions": return Ok(new XElement(FindAnalitic(Int(Need(request, "analitic"), "id"))));
                    case "action.add": return ActionAdd(Need(request, "action"));
                    default: return Error(UnknownMethod, "Unknown method " + method);
                }
            }
            catch (Refusal r) { return Error(r.Code, r.Message); }
            catch (XmlException e) { return Error(BadRequest, e.Message); }
        }

        XElement ContactAdd(XElement sent)
        {
            var contact = new XElement(sent);
            CheckContact(contact, null);
            contact.SetElementValue("id", ++lastId);
            contact.SetElementValue("userid", ++lastId);
            contact.SetElementValue("general", ++lastContactGeneral);
            contacts.Add(contact);
            return Ok(new XElement("contact", contact.Element("id"), contact.Element("userid"), contact.Element("general")));
        }

        XElement ContactUpdate(XElement sent)
        {
            var contact = FindContact(sent);
            CheckContact(sent, contact);
            Merge(contact, sent, "id", "general", "userid");
            return Ok();
        }

        void CheckContact(XElement sent, XElement self)
        {
            var email = Text(sent, "email");
            if (email != "" && contacts.Any(c => c != self && string.Equals(Text(c, "email"), email, StringComparison.OrdinalIgnoreCase)))
                throw new Refusal(NonUniqueEmail, $"E-mail {email} belongs to another contact");
            var group = Int(sent.Element("group"), "id");
            if (group != 0 && !groups.Any(g => Int(g, "id") == group)) throw new Refusal(NotFound, $"No contact group {group}");
        }

        XElement FindContact(XElement sent)
        {
            int id = Int(sent, "id"), general = Int(sent, "general");
            return contacts.FirstOrDefault(c => id != 0 ? Int(c, "id") == id : general != 0 && Int(c, "general") == general)
                ?? throw new Refusal(NotFound, $"No contact with id {id} / general {general}");
        }

        XElement ContactList(XElement request)
        {
            // Only persons are kept: the company and template targets hold nothing here.
            IEnumerable<XElement> found = Text(request, "target") is "" or "contact" ? contacts : new List<XElement>();
            foreach (var filter in request.Element("filters")?.Elements("filter") ?? Enumerable.Empty<XElement>())
            {
                if (Int(filter, "type") != 4005) throw new Refusal(BadRequest, "Unknown filter type " + Text(filter, "type"));
                var value = Text(filter, "value");
                Func<XElement, int> compare = c => string.Compare(Text(c, "email"), value, StringComparison.OrdinalIgnoreCase);
                Func<XElement, bool> keep = Text(filter, "operator") switch
                {
                    "equal" => c => compare(c) == 0,
                    "notequal" => c => compare(c) != 0,
                    "gt" => c => compare(c) > 0,
                    "lt" => c => compare(c) < 0,
                    var other => throw new Refusal(BadRequest, "Unknown operator " + other)
                };
                found = found.Where(keep).ToList();
            }
            return Page(request, "contacts", found);
        }

        XElement FindHandbook(XElement request)
        {
            var id = Int(request.Element("handbook"), "id");
            return handbooks.FirstOrDefault(h => Int(h, "id") == id) ?? throw new Refusal(NotFound, $"No handbook {id}");
        }

        XElement FindRecord(XElement handbook, int key) =>
            records.FirstOrDefault(r => Int(r, "handbook") == Int(handbook, "id") && Int(r, "key") == key)
            ?? throw new Refusal(NotFound, $"Handbook {Int(handbook, "id")} has no record {key}");

        // The custom values sent, each checked against the handbook's fields.
        static List<XElement> Values(XElement request, XElement handbook)
        {
            var fields = handbook.Element("fields").Elements("field").Select(f => Int(f, "id")).ToList();
            var values = request.Element("customData")?.Elements("customValue").ToList() ?? new List<XElement>();
            var wrong = values.FirstOrDefault(v => !fields.Contains(Int(v, "id")));
            if (wrong != null) throw new Refusal(BadRequest, $"Handbook {Int(handbook, "id")} has no field {Text(wrong, "id")}");
            return values;
        }

        XElement RecordAdd(XElement request)
        {
            var handbook = FindHandbook(request);
            var values = Values(request, handbook);
            var parent = Int(request, "parentKey");
            if (parent != 0) FindRecord(handbook, parent);
            records.Add(new XElement("record", new XElement("handbook", Int(handbook, "id")), new XElement("key", ++lastKey),
                new XElement("parentKey", parent), new XElement("isGroup", Text(request, "isGroup")),
                new XElement("name", Text(request, "name")), new XElement("customData", values)));
            return Ok(new XElement("key", lastKey));
        }

        XElement RecordUpdate(XElement request)
        {
            var handbook = FindHandbook(request);
            var record = FindRecord(handbook, Int(request, "key"));
            var data = record.Element("customData");
            foreach (var value in Values(request, handbook))
            {
                var old = data.Elements().FirstOrDefault(o => Int(o, "id") == Int(value, "id"));
                if (old == null) data.Add(value); else old.ReplaceWith(value);
            }
            if (Text(request, "name") != "") record.SetElementValue("name", Text(request, "name"));
            var parent = Int(request, "parentKey");
            if (parent != 0) { FindRecord(handbook, parent); record.SetElementValue("parentKey", parent); }
            return Ok(new XElement("key", Int(record, "key")));
        }

        XElement TaskAdd(XElement sent)
        {
            var task = ReplyForm(sent);
            task.SetElementValue("id", ++lastId);
            task.SetElementValue("general", ++lastTaskGeneral);
            tasks.Add(task);
            return Ok(new XElement("task", task.Element("id"), task.Element("general")));
        }

        XElement FindTask(XElement sent)
        {
            int id = Int(sent, "id");
            var general = Text(sent, "general");
            return tasks.Concat(templates).FirstOrDefault(t => id != 0 ? Int(t, "id") == id : general is not ("" or "0") && Text(t, "general") == general)
                ?? throw new Refusal(NotFound, $"No task with id {id} / general {general}");
        }

        // task.add and task.update send the request form (template as a number, custom values as
        // id/value); tasks are kept and answered in the reply form (template{id}, field{id}/value/text).
        XElement ReplyForm(XElement sent)
        {
            var task = new XElement(sent);
            var template = Int(task, "template");
            task.Element("template")?.Remove();
            if (template != 0)
            {
                if (!templates.Any(t => Int(t, "id") == template)) throw new Refusal(NotFound, $"No task template {template}");
                task.Add(new XElement("template", new XElement("id", template)));
            }
            var client = Int(task.Element("client"), "id");
            if (client != 0 && !contacts.Any(c => Int(c, "id") == client)) throw new Refusal(NotFound, $"No contact {client}");
            var project = Int(task.Element("project"), "id");
            if (project != 0 && !projects.Any(p => Int(p, "id") == project)) throw new Refusal(NotFound, $"No project {project}");
            foreach (var value in task.Element("customData")?.Elements("customValue").ToList() ?? new List<XElement>())
                value.ReplaceWith(new XElement("customValue", new XElement("field", new XElement("id", Int(value, "id"))),
                    new XElement("value", Text(value, "value")), new XElement("text", Text(value, "value"))));
            return task;
        }

        XElement FindAnalitic(int id) =>
            analitics.FirstOrDefault(a => Int(a, "id") == id) ?? throw new Refusal(NotFound, $"No analitic {id}");

        XElement ActionAdd(XElement sent)
        {
            var action = new XElement(sent);
            if (action.Element("task") is { } task && Given(task)) FindTask(task);
            else if (action.Element("contact") is { } contact && Given(contact)) FindContact(contact);
            else throw new Refusal(BadRequest, "An action needs a task or a contact");
            foreach (var analitic in action.Element("analitics")?.Elements("analitic") ?? Enumerable.Empty<XElement>())
            {
                var fields = FindAnalitic(Int(analitic, "id")).Element("fields").Elements("field").Select(f => Int(f, "id")).ToList();
                var wrong = analitic.Element("analiticData")?.Elements("itemData").FirstOrDefault(d => !fields.Contains(Int(d, "fieldId")));
                if (wrong != null) throw new Refusal(BadRequest, $"Analitic {Int(analitic, "id")} has no field {Text(wrong, "fieldId")}");
            }
            action.SetElementValue("id", ++lastId);
            actions.Add(action);
            return Ok(new XElement("action", action.Element("id")));
        }

        // The library always sends its ints, the default importance and an empty endDate: such
        // values mean "not given" and leave what is stored as it is.
        static bool Given(XElement e) => e.HasElements ? e.Elements().Any(Given) : e.Value.Trim() is not ("" or "0" or "AVERAGE");

        static void Merge(XElement stored, XElement sent, params string[] keys)
        {
            foreach (var e in sent.Elements().Where(e => !keys.Contains(e.Name.LocalName) && Given(e)))
            {
                var old = stored.Element(e.Name);
                if (old == null) stored.Add(e); else old.ReplaceWith(e);
            }
        }

        static XElement Page(XElement request, string name, IEnumerable<XElement> items)
        {
            var all = items.ToList();
            int page = Math.Max(1, Int(request, "pageCurrent")), size = Int(request, "pageSize");
            if (size <= 0) size = 100;
            var shown = all.Skip((page - 1) * size).Take(size).Select(e => new XElement(e)).ToList();
            return Ok(new XElement(name, new XAttribute("count", shown.Count), new XAttribute("totalCount", all.Count), shown));
        }

        static XElement Need(XElement e, string name) => e.Element(name) ?? throw new Refusal(BadRequest, $"<{name}> is missing");
        static string Text(XElement e, string name) => ((string)e?.Element(name) ?? "").Trim();
        static int Int(XElement e, string name) => int.TryParse(Text(e, name), out var i) ? i : 0;
        static XElement Ok(params object[] content) => new XElement("response", new XAttribute("status", "ok"), content);

        static XElement Error(int code, string message) =>
            new XElement("response", new XAttribute("status", "error"), new XElement("code", code), new XElement("message", message));

        sealed class Refusal : Exception
        {
            public readonly int Code;
            public Refusal(int code, string message) : base(message) => Code = code;
        }
    }
}
