// Stand-in for the EGAIS transport module (UTM): the local HTTP server through which Market.exe
// exchanges XML documents with the state alcohol register (egais.vb, Main.EgaisAndMenu.vb,
// frm_selectEGAISwaybill.vb, frm_egaisActionsJournal.vb, frm_goodsListForActions.vb). The real
// module signs with a hardware crypto key and forwards to the register; neither can be had here,
// so this server keeps what it is sent and makes the register's replies from it:
//   POST /opt/in/<type>  multipart field xml_file: keeps the document, answers
//                        <A><url>replyId</url><sign>..</sign><ver>2</ver></A> and puts its reply under
//                        /opt/out: ReplyNoAnswerTTN for QueryNATTN, ReplyRests / ReplyRestsShop_v2 for
//                        QueryRests / QueryRestsShop_v2, the waybill again for QueryResendDoc, and a
//                        Ticket for any other document (an act is checked against its waybill first).
//   POST /xml            multipart field xml_file, a retail Cheque: keeps it and answers
//                        <A><url>link</url><sign>..</sign><ver>2</ver></A>; the link serves the cheque.
//   GET /opt/out         <A><url replyId="...">http://host/opt/out/<Type>/<n></url>...<ver>2</ver></A>
//   GET, DELETE /opt/out/<Type>/<n>   serves or removes one reply.
// An incoming waybill (an EGAIS Documents file with WayBill, WayBill_v2, _v3 or _v4) put into
// <data>/incoming is registered at the next request: it is listed as WayBill_vN, and a FORM2REGINFO
// (FORMBREGINFO for the first version) made from it gives it a TTN- id and an FB- id per position.
// "sign" is a SHA-256 of the posted bytes, not a signature. Everything is kept under <data>.
// Start: dotnet run --project stubs/utm -- [--url http://localhost:8080] [--data <folder>]
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Xml;
using System.Xml.Linq;

static class Program
{
    static void Main(string[] args)
    {
        string url = "http://localhost:8080", data = "utm-data";
        for (int i = 0; i + 1 < args.Length; i += 2)
        {
            if (args[i] == "--url") url = args[i + 1];
            else if (args[i] == "--data") data = args[i + 1];
        }
        int port = new Uri(url).Port;
        var utm = new Utm(Path.GetFullPath(data));
        var listener = new HttpListener();
        listener.Prefixes.Add($"http://localhost:{port}/");
        listener.Prefixes.Add($"http://127.0.0.1:{port}/");
        listener.Start();
        Console.WriteLine($"UTM stand-in on http://localhost:{port}/, data in {utm.Root}");
        while (true)
        {
            var ctx = listener.GetContext();
            try { utm.Handle(ctx); }
            catch (Exception ex)
            {
                Console.WriteLine(ex);
                try { Utm.Send(ctx.Response, 500, Utm.Error(ex.Message)); } catch { }
            }
        }
    }
}

sealed class Utm
{
    const string Fs = "http://fsrar.ru/WEGAIS/";
    static readonly XNamespace Tc = Fs + "Ticket";
    public readonly string Root;
    readonly string inDir, outDir, incoming, registered, cheques, registryFile, counterFile;
    readonly List<Waybill> registry = new List<Waybill>();

    // A registered incoming waybill: its TTN- id, its own copies of the waybill and its registration
    // (the listed ones may be deleted), and the answer an act gave it.
    sealed class Waybill
    {
        public string RegId, WbFile, RegFile, Kind, Answer = "", ActFile = "";
    }

    public Utm(string root)
    {
        Root = root;
        inDir = Path.Combine(root, "in");
        outDir = Path.Combine(root, "out");
        incoming = Path.Combine(root, "incoming");
        registered = Path.Combine(root, "registered");
        cheques = Path.Combine(root, "cheques");
        registryFile = Path.Combine(root, "registry.tsv");
        counterFile = Path.Combine(root, "counter.txt");
        foreach (var d in new[] { inDir, outDir, incoming, registered, cheques }) Directory.CreateDirectory(d);
        if (File.Exists(registryFile))
            foreach (var line in File.ReadAllLines(registryFile).Where(l => l.Length > 0))
            {
                var f = line.Split('\t');
                registry.Add(new Waybill { RegId = f[0], WbFile = f[1], RegFile = f[2], Kind = f[3], Answer = f[4], ActFile = f[5] });
            }
    }

    public void Handle(HttpListenerContext ctx)
    {
        var req = ctx.Request;
        string path = req.Url.AbsolutePath.TrimEnd('/');
        string host = "http://" + (req.Headers["Host"] ?? req.Url.Authority);
        RegisterIncoming();
        string[] parts = path.Split('/', StringSplitOptions.RemoveEmptyEntries);

        if (req.HttpMethod == "GET" && path == "/opt/out")
            Send(ctx.Response, 200, Listing(host));
        else if (parts.Length == 4 && parts[0] == "opt" && parts[1] == "out" && OutFile(parts[2], parts[3]) is string file)
        {
            if (req.HttpMethod == "DELETE") { File.Delete(file); Send(ctx.Response, 200, Array.Empty<byte>()); }
            else Send(ctx.Response, 200, File.ReadAllBytes(file));
        }
        else if (req.HttpMethod == "POST" && parts.Length == 3 && parts[0] == "opt" && parts[1] == "in")
            PostDocument(ctx, parts[2]);
        else if (req.HttpMethod == "POST" && path == "/xml")
            PostCheque(ctx, host);
        else if (req.HttpMethod == "GET" && path == "/cheque" && Guid.TryParse(req.QueryString["id"], out var id)
                 && File.Exists(Path.Combine(cheques, id + ".xml")))
            Send(ctx.Response, 200, File.ReadAllBytes(Path.Combine(cheques, id + ".xml")));
        else
            Send(ctx.Response, 404, Error("Не найдено: " + req.HttpMethod + " " + path));
    }

    // ---------- documents posted to /opt/in/<type>

    void PostDocument(HttpListenerContext ctx, string type)
    {
        byte[] xml = FilePart(ctx.Request);
        if (xml == null) { Send(ctx.Response, 400, Error("Нет поля xml_file в запросе multipart/form-data")); return; }
        XDocument doc;
        try { doc = XDocument.Load(new MemoryStream(xml)); }
        catch (XmlException ex) { Send(ctx.Response, 500, Error("Ошибка разбора XML: " + ex.Message)); return; }
        XElement body = doc.Root.Element(doc.Root.Name.Namespace + "Document")?.Elements().FirstOrDefault();
        // Only the envelope's shape is checked here (a Documents root with a Document child),
        // whereas the real module checks the document against its schema before sending it on.
        if (doc.Root.Name.LocalName != "Documents" || body == null)
        {
            Send(ctx.Response, 500, Error("Документ не соответствует схеме: нужен Documents с элементом Document"));
            return;
        }
        string replyId = Guid.NewGuid().ToString();
        string inFile = Path.Combine(inDir, $"{Next()}.{type}.{replyId}.xml");
        File.WriteAllBytes(inFile, xml);
        // The register's reply is made and put under /opt/out before this answer goes back, so it
        // is already listed at the program's next GET /opt/out. Behind the real module, replies
        // come only once the register has dealt with the document, which can take a while.
        Reply(doc, body, type, replyId, inFile);
        Console.WriteLine($"{type} принят, replyId {replyId}");
        Send(ctx.Response, 200, Answer(replyId, Sign(xml)));
    }

    void Reply(XDocument doc, XElement body, string type, string replyId, string inFile)
    {
        string owner = doc.Root.Descendants().FirstOrDefault(e => e.Name.LocalName == "FSRAR_ID")?.Value.Trim();
        string docType = body.Name.LocalName;
        // A document type with no branch here, such as a write-off act, gets an accepted Ticket
        // without any look at its content, while the register checks such documents and can reject
        // them. The only refusals are a missing owner FSRAR_ID and a type that differs, ignoring
        // case, from the /opt/in path.
        if (string.IsNullOrEmpty(owner))
            Ticket(owner, replyId, body, "", false, "Не указан FSRAR_ID отправителя (Owner)");
        else if (!docType.Equals(type, StringComparison.OrdinalIgnoreCase))
            Ticket(owner, replyId, body, "", false, $"Документ {docType} отправлен по адресу /opt/in/{type}");
        else if (docType.StartsWith("WayBillAct"))
            Act(owner, replyId, body, inFile);
        else if (docType == "QueryNATTN")
            NoAnswer(owner, replyId);
        else if (docType == "QueryRests" || docType == "QueryRestsShop_v2")
            Rests(owner, replyId, docType == "QueryRestsShop_v2");
        else if (docType == "QueryResendDoc")
            Resend(owner, replyId, body);
        else
            Ticket(owner, replyId, body, "", true, $"Документ {docType} принят");
    }

    // An act answers a registered waybill of the same version: Accepted and Rejected take it whole,
    // Differences (or positions in a first-version act) give the received quantity per position,
    // each position named by the FB- id its registration gave it.
    void Act(string owner, string replyId, XElement act, string inFile)
    {
        XNamespace a = Inner(act);
        XElement header = act.Element(a + "Header");
        string regId = header?.Element(a + "WBRegId")?.Value.Trim() ?? "";
        string isAccept = header?.Element(a + "IsAccept")?.Value.Trim() ?? "";
        var positions = act.Element(a + "Content")?.Elements(a + "Position").ToList() ?? new List<XElement>();
        Waybill wb = registry.FirstOrDefault(w => w.RegId == regId);
        string refusal = null;
        if (wb == null) refusal = $"Накладная {regId} не найдена";
        else if (wb.Answer.Length > 0) refusal = $"По накладной {regId} уже получен акт ({wb.Answer})";
        else if (act.Name.LocalName.Substring("WayBillAct".Length) != wb.Kind.Substring("WayBill".Length))
            refusal = $"Акт {act.Name.LocalName} не подходит к накладной {wb.Kind}";
        else if (!(isAccept == "Accepted" || isAccept == "Rejected" || (isAccept == "Differences" && wb.Kind != "WayBill")))
            refusal = $"Неверное значение IsAccept: {isAccept}";
        else if (isAccept == "Differences" && positions.Count == 0)
            refusal = "В акте расхождений нет позиций";
        else
        {
            var regIds = RegPositions(wb);
            foreach (var p in positions)
            {
                string identity = p.Element(a + "Identity")?.Value.Trim() ?? "";
                string fb = p.Elements().FirstOrDefault(e => e.Name.LocalName == "InformF2RegId" || e.Name.LocalName == "InformBRegId")?.Value.Trim();
                if (!regIds.TryGetValue(identity, out var expected) || expected != fb)
                { refusal = $"Позиция {identity}: справка {fb} не относится к накладной {regId}"; break; }
                if (!decimal.TryParse(p.Element(a + "RealQuantity")?.Value, NumberStyles.Number, CultureInfo.InvariantCulture, out _))
                { refusal = $"Позиция {identity}: неверное RealQuantity"; break; }
            }
        }
        if (refusal == null)
        {
            wb.Answer = isAccept;
            wb.ActFile = inFile;
            SaveRegistry();
        }
        string done = isAccept switch { "Rejected" => "Акт отказа", "Differences" => "Акт расхождений", _ => "Акт подтверждения" };
        Ticket(owner, replyId, act, regId, refusal == null, refusal ?? $"{done} по накладной {regId} принят");
    }

    // Registered waybills that no act has answered yet.
    void NoAnswer(string owner, string replyId)
    {
        XNamespace t = Fs + "ReplyNoAnswerTTN";
        var list = new XElement(t + "ttnlist");
        foreach (var wb in registry.Where(w => w.Answer.Length == 0))
        {
            XElement reg = Body(XDocument.Load(wb.RegFile));
            XNamespace r = Inner(reg);
            XElement h = reg.Element(r + "Header");
            XElement shipper = h.Element(r + "Shipper");
            string shipperId = shipper?.Descendants().FirstOrDefault(e => e.Name.LocalName == "ClientRegId")?.Value
                               ?? shipper?.Descendants().FirstOrDefault(e => e.Name.LocalName == "INN")?.Value ?? "";
            list.Add(new XElement(t + "NoAnswer",
                new XElement(t + "WbRegID", wb.RegId),
                new XElement(t + "ttnNumber", h.Element(r + "WBNUMBER")?.Value),
                new XElement(t + "ttnDate", h.Element(r + "WBDate")?.Value),
                new XElement(t + "Shipper", shipperId)));
        }
        var reply = new XElement(t + "ReplyNoAnswerTTN", new XElement(t + "Consignee", owner),
            new XElement(t + "ReplyDate", Now()), list);
        AddOut("ReplyNoAnswerTTN", replyId, Envelope(owner, reply, ("ttn", t)));
    }

    // Register 1 holds what accepted acts took in: per waybill position the act's RealQuantity, or the
    // waybill's Quantity when the act did not list it. Register 2 is filled only by transfers to the
    // shop floor (TransferToShop), which the program never sends, so its list stays empty.
    void Rests(string owner, string replyId, bool shop)
    {
        XNamespace r = Fs + (shop ? "ReplyRestsShop_v2" : "ReplyRests");
        var products = new XElement(r + "Products");
        var prefixes = new List<XAttribute>();
        // Only acts taken in here add to these rests, and nothing takes away from them. Documents
        // that Reply merely tickets, such as write-offs or outgoing waybills, leave the quantities
        // as they are, while in the register they lower the rests.
        if (!shop)
            foreach (var wb in registry.Where(w => w.Answer == "Accepted" || w.Answer == "Differences"))
            {
                XDocument wbDoc = XDocument.Load(wb.WbFile);
                prefixes.AddRange(wbDoc.Root.Attributes().Where(x => x.IsNamespaceDeclaration));
                XElement body = Body(wbDoc);
                XNamespace w = Inner(body);
                var regIds = RegPositions(wb);
                var real = new Dictionary<string, string>();
                XElement act = Body(XDocument.Load(wb.ActFile));
                foreach (var p in act.Descendants().Where(e => e.Name.LocalName == "Position"))
                    real[p.Elements().First(e => e.Name.LocalName == "Identity").Value.Trim()] =
                        p.Elements().First(e => e.Name.LocalName == "RealQuantity").Value.Trim();
                foreach (var p in body.Element(w + "Content").Elements(w + "Position"))
                {
                    string identity = p.Element(w + "Identity")?.Value.Trim() ?? "";
                    string qty = real.TryGetValue(identity, out var q) ? q : p.Element(w + "Quantity")?.Value.Trim();
                    if (!decimal.TryParse(qty, NumberStyles.Number, CultureInfo.InvariantCulture, out var amount) || amount == 0) continue;
                    products.Add(new XElement(r + "StockPosition",
                        new XElement(r + "Quantity", qty),
                        new XElement(r + (wb.Kind == "WayBill" ? "InformBRegId" : "InformF2RegId"), regIds.GetValueOrDefault(identity)),
                        new XElement(r + "Product", p.Element(w + "Product")?.Elements())));
                }
            }
        var reply = new XElement(r + (shop ? "ReplyRestsShop_v2" : "ReplyRests"),
            new XElement(r + "RestsDate", Now()), products);
        var env = Envelope(owner, reply, ("rst", r));
        foreach (var x in prefixes.Where(x => env.Root.Attribute(x.Name) == null)) env.Root.Add(new XAttribute(x));
        AddOut(shop ? "ReplyRestsShop_v2" : "ReplyRests", replyId, env);
    }

    // QueryResendDoc names a waybill by its TTN- id; the waybill and its registration are listed again.
    void Resend(string owner, string replyId, XElement query)
    {
        string regId = query.Descendants().FirstOrDefault(e => e.Name.LocalName == "Value")?.Value.Trim() ?? "";
        Waybill wb = registry.FirstOrDefault(w => w.RegId == regId);
        if (wb == null) { Ticket(owner, replyId, query, regId, false, $"Накладная {regId} не найдена"); return; }
        AddOut(wb.Kind, replyId, XDocument.Load(wb.WbFile));
        AddOut(wb.Kind == "WayBill" ? "FORMBREGINFO" : "FORM2REGINFO", replyId, XDocument.Load(wb.RegFile));
    }

    void Ticket(string owner, string replyId, XElement doc, string regId, bool accepted, string comment)
    {
        string identity = doc.Element(Inner(doc) + "Identity")?.Value;
        var ticket = new XElement(Tc + "Ticket",
            new XElement(Tc + "TicketDate", Now()),
            identity == null ? null : new XElement(Tc + "Identity", identity),
            new XElement(Tc + "DocId", replyId),
            new XElement(Tc + "TransportId", replyId),
            regId.Length == 0 ? null : new XElement(Tc + "RegID", regId),
            new XElement(Tc + "DocType", doc.Name.LocalName),
            new XElement(Tc + "Result",
                new XElement(Tc + "Conclusion", accepted ? "Accepted" : "Rejected"),
                new XElement(Tc + "ConclusionDate", Now()),
                new XElement(Tc + "Comments", comment)));
        AddOut("Ticket", replyId, Envelope(owner ?? "", ticket, ("tc", Tc)));
    }

    // ---------- incoming waybills

    void RegisterIncoming()
    {
        foreach (string file in Directory.GetFiles(incoming, "*.xml").OrderBy(f => f, StringComparer.Ordinal))
        {
            XDocument doc;
            try { doc = XDocument.Load(file); }
            catch (XmlException ex) { Console.WriteLine($"{file}: {ex.Message}"); File.Move(file, file + ".bad"); continue; }
            XElement body = Body(doc);
            string kind = body?.Name.LocalName;
            if (!(kind == "WayBill" || kind == "WayBill_v2" || kind == "WayBill_v3" || kind == "WayBill_v4"))
            {
                Console.WriteLine($"{file}: не накладная (WayBill, WayBill_v2.._v4)");
                File.Move(file, file + ".bad");
                continue;
            }
            XNamespace w = Inner(body), ns = doc.Root.Name.Namespace;
            XNamespace r = Fs + (kind == "WayBill" ? "TTNInformBReg" : "TTNInformF2Reg");
            AddOut(kind, null, doc);
            int n = Next();
            // TTN- and FB- ids are made from this server's counter, whereas the register gives its
            // own. With n = 7 the waybill becomes TTN-0000000007 and its positions
            // FB-000000007001, FB-000000007002 and so on.
            string regId = "TTN-" + n.ToString("D10");
            XElement header = body.Element(w + "Header");
            var content = new XElement(r + "Content");
            int i = 0;
            foreach (var p in body.Element(w + "Content")?.Elements(w + "Position") ?? Enumerable.Empty<XElement>())
                content.Add(new XElement(r + "Position",
                    new XElement(r + "Identity", p.Element(w + "Identity")?.Value),
                    new XElement(r + (kind == "WayBill" ? "InformBRegId" : "InformF2RegId"), "FB-" + (n * 1000L + ++i).ToString("D12"))));
            var reg = new XElement(ns + (kind == "WayBill" ? "TTNInformBReg" : "TTNInformF2Reg"),
                new XElement(r + "Header",
                    new XElement(r + "Identity", body.Element(w + "Identity")?.Value),
                    new XElement(r + "WBRegId", regId),
                    new XElement(r + "EGAISFixNumber", n),
                    new XElement(r + "EGAISFixDate", DateTime.Now.ToString("yyyy-MM-dd")),
                    new XElement(r + "WBNUMBER", header?.Element(w + "NUMBER")?.Value),
                    new XElement(r + "WBDate", header?.Element(w + "Date")?.Value),
                    new XElement(r + "Shipper", header?.Element(w + "Shipper")?.Elements()),
                    new XElement(r + "Consignee", header?.Element(w + "Consignee")?.Elements())),
                content);
            var regDoc = new XDocument(new XDeclaration("1.0", "UTF-8", "no"),
                new XElement(ns + "Documents", new XAttribute("Version", "1.0"),
                    doc.Root.Attributes().Where(x => x.IsNamespaceDeclaration),
                    new XAttribute(XNamespace.Xmlns + "wbr", r.NamespaceName),
                    doc.Root.Element(ns + "Owner"),
                    new XElement(ns + "Document", reg)));
            AddOut(kind == "WayBill" ? "FORMBREGINFO" : "FORM2REGINFO", null, regDoc, n);
            string wbFile = Path.Combine(registered, regId + ".waybill.xml"), regFile = Path.Combine(registered, regId + ".reg.xml");
            File.WriteAllBytes(wbFile, Bytes(doc));
            File.WriteAllBytes(regFile, Bytes(regDoc));
            registry.Add(new Waybill { RegId = regId, WbFile = wbFile, RegFile = regFile, Kind = kind });
            SaveRegistry();
            File.Delete(file);
            Console.WriteLine($"{Path.GetFileName(file)}: {kind} зарегистрирована как {regId}");
        }
    }

    // Identity of each waybill position to the FB- id its registration gave it.
    Dictionary<string, string> RegPositions(Waybill wb)
    {
        XElement reg = Body(XDocument.Load(wb.RegFile));
        return reg.Descendants().Where(e => e.Name.LocalName == "Position").ToDictionary(
            p => p.Elements().First(e => e.Name.LocalName == "Identity").Value.Trim(),
            p => p.Elements().First(e => e.Name.LocalName == "InformBRegId" || e.Name.LocalName == "InformF2RegId").Value.Trim());
    }

    // ---------- retail cheque posted to /xml

    void PostCheque(HttpListenerContext ctx, string host)
    {
        byte[] xml = FilePart(ctx.Request);
        if (xml == null) { Send(ctx.Response, 400, Error("Нет поля xml_file в запросе multipart/form-data")); return; }
        XDocument doc;
        try { doc = XDocument.Load(new MemoryStream(xml)); }
        catch (XmlException ex) { Send(ctx.Response, 500, Error("Ошибка разбора XML: " + ex.Message)); return; }
        XElement cheque = doc.Root;
        var missing = new[] { "inn", "kassa", "shift", "number", "datetime" }
            .Where(a => string.IsNullOrWhiteSpace((string)cheque.Attribute(a))).ToList();
        if (cheque.Name.LocalName != "Cheque") missing.Insert(0, "Cheque");
        if (!cheque.Elements("Bottle").Any()) missing.Add("Bottle");
        foreach (var b in cheque.Elements("Bottle"))
            if (string.IsNullOrWhiteSpace((string)b.Attribute("barcode")) ||
                !decimal.TryParse((string)b.Attribute("price"), NumberStyles.Number, CultureInfo.InvariantCulture, out _))
            { missing.Add("Bottle barcode/price"); break; }
        if (missing.Count > 0) { Send(ctx.Response, 500, Error("Чек не принят, нет или неверно: " + string.Join(", ", missing))); return; }
        Guid id = Guid.NewGuid();
        File.WriteAllBytes(Path.Combine(cheques, id + ".xml"), xml);
        // The real module's link leads to the register's own cheque check. This one leads back to
        // this server's /cheque route, which reads only id, so dt and cn are carried along unused.
        string link = $"{host}/cheque?id={id}&dt={Uri.EscapeDataString((string)cheque.Attribute("datetime"))}&cn={Uri.EscapeDataString((string)cheque.Attribute("kassa"))}";
        Console.WriteLine($"Чек {(string)cheque.Attribute("number")} принят: {link}");
        Send(ctx.Response, 200, Answer(link, Sign(xml)));
    }

    // ---------- helpers

    byte[] Listing(string host)
    {
        var a = new XElement("A");
        foreach (var (n, type, replyId, _) in OutEntries().OrderBy(x => x.n))
            a.Add(new XElement("url", replyId == "-" ? null : new XAttribute("replyId", replyId), $"{host}/opt/out/{type}/{n}"));
        a.Add(new XElement("ver", 2));
        return Bytes(new XDocument(new XDeclaration("1.0", "UTF-8", "no"), a));
    }

    IEnumerable<(int n, string type, string replyId, string file)> OutEntries()
    {
        foreach (string file in Directory.GetFiles(outDir, "*.xml"))
        {
            string[] f = Path.GetFileNameWithoutExtension(file).Split('.');
            if (f.Length == 3 && int.TryParse(f[0], out int n)) yield return (n, f[1], f[2], file);
        }
    }

    string OutFile(string type, string n) =>
        OutEntries().FirstOrDefault(x => x.n.ToString() == n && x.type.Equals(type, StringComparison.OrdinalIgnoreCase)).file;

    string AddOut(string type, string replyId, XDocument doc, int n = 0)
    {
        string file = Path.Combine(outDir, $"{(n == 0 ? Next() : n)}.{type}.{replyId ?? "-"}.xml");
        File.WriteAllBytes(file, Bytes(doc));
        return file;
    }

    // One number sequence for kept documents, replies and registrations, so no number is reused.
    int Next()
    {
        int n = File.Exists(counterFile) ? int.Parse(File.ReadAllText(counterFile)) + 1 : 1;
        File.WriteAllText(counterFile, n.ToString());
        return n;
    }

    void SaveRegistry() => File.WriteAllLines(registryFile,
        registry.Select(w => string.Join("\t", w.RegId, w.WbFile, w.RegFile, w.Kind, w.Answer, w.ActFile)));

    // The document element is in the envelope's namespace (ns:WayBill_v4); its children are in the
    // document's own (wb: TTNSingle_v4).
    static XNamespace Inner(XElement body) => body.Elements().FirstOrDefault()?.Name.Namespace ?? body.Name.Namespace;

    static XElement Body(XDocument doc) => doc.Root?.Element(doc.Root.Name.Namespace + "Document")?.Elements().FirstOrDefault();

    // Documents/Owner/Document around one reply; the reply element itself belongs to the envelope's
    // namespace, its children to their own.
    static XDocument Envelope(string owner, XElement item, (string prefix, XNamespace ns) extra)
    {
        XNamespace ns = Fs + "WB_DOC_SINGLE_01";
        item.Name = ns + item.Name.LocalName;
        return new XDocument(new XDeclaration("1.0", "UTF-8", "no"),
            new XElement(ns + "Documents", new XAttribute("Version", "1.0"),
                new XAttribute(XNamespace.Xmlns + "ns", ns.NamespaceName),
                new XAttribute(XNamespace.Xmlns + extra.prefix, extra.ns.NamespaceName),
                new XElement(ns + "Owner", new XElement(ns + "FSRAR_ID", owner)),
                new XElement(ns + "Document", item)));
    }

    static string Now() => DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture);

    static byte[] Answer(string url, string sign) => Bytes(new XDocument(new XDeclaration("1.0", "UTF-8", "no"),
        new XElement("A", new XElement("url", url), new XElement("sign", sign), new XElement("ver", 2))));

    public static byte[] Error(string message) => Bytes(new XDocument(new XDeclaration("1.0", "UTF-8", "no"),
        new XElement("A", new XElement("error", message), new XElement("ver", 2))));

    static string Sign(byte[] data) => Convert.ToHexString(SHA256.HashData(data));

    static byte[] Bytes(XDocument doc)
    {
        var ms = new MemoryStream();
        using (var w = XmlWriter.Create(ms, new XmlWriterSettings { Encoding = new UTF8Encoding(false) })) doc.Save(w);
        return ms.ToArray();
    }

    public static void Send(HttpListenerResponse res, int status, byte[] body)
    {
        res.StatusCode = status;
        res.ContentType = "application/xml; charset=utf-8";
        res.ContentLength64 = body.Length;
        res.OutputStream.Write(body, 0, body.Length);
        res.Close();
    }

    // The xml_file part of a multipart/form-data body. Part headers may end in CRLF or in bare LF:
    // the program builds them with AppendLine, which gives LF under Mono on Linux.
    static byte[] FilePart(HttpListenerRequest req)
    {
        string type = req.ContentType ?? "";
        int b = type.IndexOf("boundary=", StringComparison.OrdinalIgnoreCase);
        if (b < 0) return null;
        string boundary = type.Substring(b + 9).Split(';')[0].Trim().Trim('"');
        var ms = new MemoryStream();
        req.InputStream.CopyTo(ms);
        byte[] body = ms.ToArray();
        byte[] delim = Encoding.ASCII.GetBytes("--" + boundary);
        var at = new List<int>();
        for (int i = IndexOf(body, delim, 0); i >= 0; i = IndexOf(body, delim, i + delim.Length)) at.Add(i);
        for (int k = 0; k + 1 < at.Count; k++)
        {
            int start = at[k] + delim.Length, end = at[k + 1];
            int crlf = IndexOf(body, new byte[] { 13, 10, 13, 10 }, start), lf = IndexOf(body, new byte[] { 10, 10 }, start);
            if (crlf >= end) crlf = -1;
            if (lf >= end) lf = -1;
            if (crlf < 0 && lf < 0) continue;
            int headEnd = lf < 0 || (crlf >= 0 && crlf < lf) ? crlf + 4 : lf + 2;
            string head = Encoding.UTF8.GetString(body, start, headEnd - start);
            if (!head.Contains("name=\"xml_file\"")) continue;
            if (end > headEnd && body[end - 1] == 10) end--;
            if (end > headEnd && body[end - 1] == 13) end--;
            return body[headEnd..end];
        }
        return null;
    }

    static int IndexOf(byte[] hay, byte[] needle, int from)
    {
        for (int i = Math.Max(from, 0); i <= hay.Length - needle.Length; i++)
        {
            int j = 0;
            while (j < needle.Length && hay[i + j] == needle[j]) j++;
            if (j == needle.Length) return i;
        }
        return -1;
    }
}
