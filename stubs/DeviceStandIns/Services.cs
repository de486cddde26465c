// DeviceStandIns: the vending machines and services reached over HTTP:
//  - EvxStandIn: the Evx vending machine's stock page (Evx.vb posts an empty form and reads one
//    "column;level;product code;EAN;max level" line a column);
//  - LsrvStandIn: the LSRV vending machine's web service WsExportData (RefLVDistributor): GetStock
//    answers the machine's columns (those of --columns, as Evx's) as a DataTable, InsertVendita
//    takes one piece of the product named (remaining pieces, 0 for the last, -1 when empty, -2 when
//    not loaded), GetLastIDSales and GetSales report the sales so taken;
//  - GloryStandIn: the Glory BrueBox web service (bruebox.xsd, SOAP 1.1, bare): every XxxRequest is
//    answered by its XxxResponse with result="0", its Id/SeqNo/User echoed; RegisterEvent opens
//    the event connection to the Url and Port given and sends StatusChangeEvent messages
//    (NUL-terminated <BbxEventRequest>) for the cash-in, change and collect operations; a Cashout
//    pays the pieces it lists (or its amount) from the cash held, which Inventory reports, and a
//    Change of a negative amount pays that amount from it (a positive one is taken in); with
//    --fault the next change's notes jam: the machine sends that error (GlyCashierEvent eventError,
//    its id and the URL of its recovery page, which the stand-in serves on GET) and ERROR (13), answers
//    that change with result 100, and refuses every operation (100) and reports ERROR until a Reset;
//  - SatispayStandIn: the SatisPay online API (users, charges, refunds): every charge is paid at once,
//    but that of the user whose phone number is given with --declining, who declines it (FAILURE);
//  - ExportStandIn: the takings-export receiver (Export_Corrispettivi posts one file as
//    multipart/form-data and wants "OK" in the reply).
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using Formatting = Newtonsoft.Json.Formatting;
using System.Xml.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace DeviceStandIns
{
    public sealed class VendingColumn
    {
        public string Column, Product, Ean; public int Level, MaxLevel;

        /// <summary>The machine's columns: lines "column;level;product code;EAN;max level", or three loaded columns.</summary>
        public static List<VendingColumn> Load(string file)
        {
            string[] lines = file != null ? File.ReadAllLines(file) : new[] { "11;8;ART001;8000000000017;10", "12;5;ART002;8000000000024;10", "13;0;ART003;8000000000031;10" };
            return lines.Where(l => l.Trim().Length > 0).Select(l => l.Split(';')).Select(p => new VendingColumn
            {
                Column = p[0], Level = int.Parse(p[1]), Product = p[2], Ean = p[3], MaxLevel = int.Parse(p[4])
            }).ToList();
        }
    }

    public sealed class EvxStandIn : IHttpHandler
    {
        readonly List<VendingColumn> _columns;
        public EvxStandIn(Journal journal, string columnsFile) { _columns = VendingColumn.Load(columnsFile); }

        public HttpReply Handle(HttpRequest r, string peer)
        {
            var sb = new StringBuilder();
            lock (_columns)
                foreach (var c in _columns) sb.Append(c.Column).Append(';').Append(c.Level).Append(';').Append(c.Product).Append(';').Append(c.Ean).Append(';').Append(c.MaxLevel).Append("\r\n");
            return new HttpReply("text/plain; charset=utf-8", sb.ToString());
        }
    }

    public sealed class ExportStandIn : IHttpHandler
    {
        public ExportStandIn(Journal journal) { }

        public HttpReply Handle(HttpRequest r, string peer)
        {
            string type = r.Header("Content-Type") ?? "";
            Match m = Regex.Match(type, "boundary=(.+)$");
            if (r.Method != "POST" || !m.Success) return new HttpReply { Status = 400, Body = "KO: a multipart POST is expected" };
            string text = r.BodyText;
            Match part = Regex.Match(text, "filename=\"([^\"]*)\"[^\\n]*\\n(?:[^\\n]*\\S[^\\n]*\\n)*?\\r?\\n(.*?)\\r\\n--" + Regex.Escape(m.Groups[1].Value.Trim()), RegexOptions.Singleline);
            if (!part.Success) return new HttpReply { Status = 400, Body = "KO: no file in the request" };
            return new HttpReply("text/plain; charset=utf-8", "OK " + part.Groups[1].Value + " " + Encoding.UTF8.GetByteCount(part.Groups[2].Value));
        }
    }

    public sealed class SatispayStandIn : IHttpHandler
    {
        readonly Dictionary<string, JObject> _users = new Dictionary<string, JObject>();
        readonly Dictionary<string, JObject> _charges = new Dictionary<string, JObject>();
        readonly Dictionary<string, JObject> _refunds = new Dictionary<string, JObject>();

        readonly string _declining;

        public SatispayStandIn(Journal journal, string declining) { _declining = declining; }

        public HttpReply Handle(HttpRequest r, string peer)
        {
            if (string.IsNullOrEmpty(r.Header("Authorization")) || !r.Header("Authorization").StartsWith("Bearer "))
                return Error(401, 41, "Unauthorized");
            string[] path = r.Path.Trim('/').Split('/');   // online v1 <resource> [id]
            if (path.Length < 3) return Error(404, 404, "Not found");
            string resource = path[2], id = path.Length > 3 ? path[3] : null;
            JObject body = r.Body.Length > 0 ? JObject.Parse(r.BodyText) : new JObject();
            Dictionary<string, JObject> store = resource == "users" ? _users : resource == "charges" ? _charges : resource == "refunds" ? _refunds : null;
            if (store == null) return Error(404, 404, "Not found");
            lock (store)
            {
                if (r.Method == "GET" && id == null)
                {
                    int limit; if (!int.TryParse(r.Param("limit"), out limit)) limit = 20;
                    return Ok(new JObject { ["has_more"] = store.Count > limit, ["list"] = new JArray(store.Values.Take(limit)) });
                }
                if (r.Method == "GET")
                    return store.ContainsKey(id) ? Ok(store[id]) : Error(404, 41, "Not found");
                if (r.Method == "PUT")
                {
                    if (!store.ContainsKey(id)) return Error(404, 41, "Not found");
                    JObject item = store[id];
                    foreach (var p in body.Properties()) item[p.Name] = p.Value;
                    if ((string)body["charge_state"] == "CANCELED") { item["status"] = "FAILURE"; item["status_detail"] = "DECLINED_BY_PAYER"; item["paid"] = false; }
                    return Ok(item);
                }
                // POST: a new user, charge or refund
                var created = (JObject)body.DeepClone();
                created["id"] = Guid.NewGuid().ToString();
                if (resource == "users") created["uuid"] = created["id"];
                if (resource == "charges")
                {
                    JObject user;
                    lock (_users) _users.TryGetValue((string)body["user_id"] ?? "", out user);
                    if (user != null && _declining != null && (string)user["phone_number"] == _declining)
                    { created["status"] = "FAILURE"; created["status_detail"] = "DECLINED_BY_PAYER"; created["paid"] = false; }
                    else { created["status"] = "SUCCESS"; created["status_detail"] = ""; created["paid"] = true; }
                    created["user_short_name"] = "";
                    created["charge_date"] = DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ss.fffZ");
                    created["expire_date"] = DateTime.UtcNow.AddSeconds((int?)body["expire_in"] ?? 900).ToString("yyyy-MM-ddTHH:mm:ss.fffZ");
                }
                if (resource == "refunds")
                {
                    JObject charge;
                    lock (_charges) _charges.TryGetValue((string)body["charge_id"] ?? "", out charge);
                    if (charge == null) return Error(400, 41, "Charge not found");
                    if ((int)body["amount"] > (int)charge["amount"]) return Error(400, 41, "Amount greater than the charge");
                    created["created"] = DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ss.fffZ");
                }
                store[(string)created["id"]] = created;
                return Ok(created);
            }
        }

        static HttpReply Ok(JObject o) { return new HttpReply("application/json; charset=utf-8", o.ToString(Formatting.None)); }
        static HttpReply Error(int status, int code, string message)
        {
            return new HttpReply { Status = status, ContentType = "application/json", Body = new JObject { ["code"] = code, ["message"] = message, ["wlt"] = "" }.ToString(Formatting.None) };
        }
    }

    /// <summary>What the SOAP stand-ins share: the SOAP 1.1 envelope in and out.</summary>
    public static class Soap
    {
        public static readonly XNamespace Env = "http://schemas.xmlsoap.org/soap/envelope/";

        public static XElement BodyElement(HttpRequest r)
        {
            XDocument d = XDocument.Parse(r.BodyText);
            return d.Root.Element(Env + "Body").Elements().First();
        }

        public static HttpReply Reply(XElement content)
        {
            var env = new XElement(Env + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Env.NamespaceName), new XElement(Env + "Body", content));
            return new HttpReply("text/xml; charset=utf-8", "<?xml version=\"1.0\" encoding=\"utf-8\"?>" + env.ToString(SaveOptions.DisableFormatting));
        }
    }

    public sealed class LsrvStandIn : IHttpHandler
    {
        static readonly XNamespace Ns = "http://tempuri.org/";
        readonly List<VendingColumn> _columns;
        readonly List<string[]> _sales = new List<string[]>();

        public LsrvStandIn(Journal journal, string columnsFile) { _columns = VendingColumn.Load(columnsFile); }

        public HttpReply Handle(HttpRequest r, string peer)
        {
            XElement call = Soap.BodyElement(r);
            string op = call.Name.LocalName;
            lock (_columns)
                switch (op)
                {
                    case "GetStock":
                        var stock = new DataTable("STOCK");
                        foreach (string c in new[] { "Motore", "CodiceFit", "Barcode" }) stock.Columns.Add(c, typeof(string));
                        stock.Columns.Add("Qta", typeof(int)); stock.Columns.Add("MaxLevel", typeof(int));
                        foreach (var c in _columns) stock.Rows.Add(c.Column, c.Product, c.Ean, c.Level, c.MaxLevel);
                        return Result(op, Table(stock));
                    case "InsertVendita":
                        string fit = (string)call.Element(Ns + "codFIT") ?? "";
                        VendingColumn col = _columns.Where(c => c.Product == fit).OrderByDescending(c => c.Level).FirstOrDefault();
                        int result = col == null ? -2 : col.Level <= 0 ? -1 : --col.Level;
                        if (result >= 0) _sales.Add(new[] { (_sales.Count + 1).ToString(), col.Column, fit, DateTime.Now.ToString("s") });
                        return Result(op, result.ToString());
                    case "GetLastIDSales":
                        return Result(op, _sales.Count.ToString());
                    case "GetSales":
                        int from = (int?)call.Element(Ns + "id") ?? 0;
                        var sales = new DataTable("SALES");
                        sales.Columns.Add("ID", typeof(int)); sales.Columns.Add("Motore"); sales.Columns.Add("CodiceFit"); sales.Columns.Add("Data");
                        foreach (var s in _sales.Where(s => int.Parse(s[0]) > from)) sales.Rows.Add(int.Parse(s[0]), s[1], s[2], s[3]);
                        return Result(op, Table(sales));
                    default:
                        return new HttpReply { Status = 500, Body = "unknown operation " + op };
                }
        }

        static HttpReply Result(string op, object content)
        {
            return Soap.Reply(new XElement(Ns + (op + "Response"), new XElement(Ns + (op + "Result"), content)));
        }

        /// <summary>A DataTable as the web service sends it: its schema, then its rows as a diffgram.</summary>
        static object[] Table(DataTable t)
        {
            t.AcceptChanges();
            var schema = new StringWriter(); t.WriteXmlSchema(schema);
            var data = new StringWriter(); t.WriteXml(data, XmlWriteMode.DiffGram);
            return new object[] { XElement.Parse(schema.ToString()), XElement.Parse(data.ToString()) };
        }
    }

    public sealed class GloryStandIn : IHttpHandler
    {
        static readonly XNamespace Ns = "http://www.glory.co.jp/bruebox.xsd";
        readonly Journal _journal;
        readonly CashStore _cash = new CashStore();
        TcpClient _events;
        string _eventsHost;
        int _eventsPort;
        long _deposit;
        int _status = 1;   // IDLE, or ERROR (13) from the fault until a Reset
        string _fault;     // the error id of --fault, until the change it stops

        public GloryStandIn(Journal journal, string fault) { _journal = journal; _fault = fault; }

        public HttpReply Handle(HttpRequest r, string peer)
        {
            if (r.Method == "GET")   // the recovery page that the error's URL names
                return new HttpReply("text/html; charset=utf-8", "<html><body><h3>RBW100 error " + SecurityElement(r.Param("id")) +
                    "</h3><p>Open the notes unit, remove the jammed note, close the unit and reset the machine.</p></body></html>");
            XElement request = Soap.BodyElement(r);
            string name = request.Name.LocalName;
            string op = name.EndsWith("Request") ? name.Substring(0, name.Length - "Request".Length) : name;
            var response = new XElement(request.Name.Namespace + (op + "Response"), new XAttribute(Ns + "result", "0"));
            foreach (string echo in new[] { "Id", "SeqNo", "User" })
            {
                XElement e = request.Elements().FirstOrDefault(x => x.Name.LocalName == echo);
                if (e != null) response.Add(new XElement(e));
            }
            string user = (string)request.Elements().FirstOrDefault(x => x.Name.LocalName == "User") ?? "";
            lock (_cash)
            {
                if (_status == 13 && op != "Reset" && op != "Status" && op != "RegisterEvent" && op != "Inventory")
                    return Soap.Reply(new XElement(response.Name, new XAttribute(Ns + "result", "100"), response.Elements()));
                switch (op)
                {
                    case "RegisterEvent":
                        string url = (string)request.Elements().FirstOrDefault(x => x.Name.LocalName == "Url");
                        int port = (int?)request.Elements().FirstOrDefault(x => x.Name.LocalName == "Port") ?? 55561;
                        ConnectEvents(url, port);
                        break;
                    case "StartCashin":
                        _deposit = 0;
                        SendStatus(3, 0, user);   // DEPOSIT WAIT
                        break;
                    case "EndCashin":
                        SendStatus(1, _deposit, user);   // IDLE
                        break;
                    case "Change":
                        if (_fault != null)
                        {
                            // the notes jam while counting: nothing is counted, the machine stops in ERROR
                            string help = "http://" + (r.Header("Host") ?? "127.0.0.1") + "/RBW100/iw_deviceerrorinfo.htm?id=" + _fault;
                            Send("<GlyCashierEvent devid=\"1\" user=\"" + SecurityElement(user) + "\"><eventError><ErrorCode>" + SecurityElement(_fault) +
                                 "</ErrorCode><RecoveryURL>" + SecurityElement(help) + "</RecoveryURL></eventError></GlyCashierEvent>");
                            SendStatus(_status = 13, 0, user);
                            _fault = null;
                            response.SetAttributeValue(Ns + "result", "100");
                            response.Add(new XElement(Ns + "Amount", "0"), new XElement("Cash", new XAttribute(Ns + "type", "1")), new XElement("Cash", new XAttribute(Ns + "type", "2")));
                            break;
                        }
                        long amount = Amount(request);
                        if (amount < 0)
                        {
                            // a negative amount is a payout (B060's withdrawal): it is paid from the cash held
                            SendStatus(5, _cash.PayOut(-amount), user);   // DISPENSE
                            SendStatus(1, 0, user);
                        }
                        else
                        {
                            _cash.PayIn(amount);
                            _deposit = amount;
                            SendStatus(4, amount, user);   // DEPOSIT COUNTING: the amount is in
                            SendStatus(1, amount, user);
                        }
                        // the operation ends once the cash is counted: the events come before the reply
                        System.Threading.Thread.Sleep(1000);
                        response.Add(new XElement(Ns + "Amount", amount.ToString()));
                        break;
                    case "Cashout":
                        // a cashout by pieces (Denomination fv, Piece) takes those pieces, where held
                        var pieces = request.Descendants().Where(x => x.Name.LocalName == "Denomination").ToList();
                        long paid = pieces.Count == 0 ? _cash.PayOut(Amount(request))
                            : pieces.Sum(d => _cash.Take((int)d.Attributes().First(x => x.Name.LocalName == "fv"), (int?)d.Elements().FirstOrDefault(x => x.Name.LocalName == "Piece") ?? 0));
                        SendStatus(5, paid, user);   // DISPENSE
                        SendStatus(1, 0, user);
                        break;
                    case "Status":
                        response.Add(new XElement("Status", new XElement(Ns + "String", _status == 13 ? "ERROR" : "IDLE"), new XElement(Ns + "Code", _status)));
                        break;
                    case "Inventory":
                        response.Add(Inventory());
                        break;
                    case "Reset":
                        SendStatus(8, 0, user);   // RESET
                        SendStatus(_status = 1, 0, user);
                        break;
                }
            }
            return Soap.Reply(response);
        }

        /// <summary>The dispensable cash (type 4): a Denomination for each piece value held, notes on device 1, coins on device 2.</summary>
        XElement Inventory()
        {
            var cash = new XElement("Cash", new XAttribute(Ns + "type", "4"));
            foreach (int v in CashStore.Coins.Concat(CashStore.Notes))
                cash.Add(new XElement("Denomination", new XAttribute(Ns + "cc", "EUR"), new XAttribute(Ns + "fv", v), new XAttribute(Ns + "rev", "0"),
                    new XAttribute(Ns + "devid", v < 500 ? "2" : "1"), new XElement(Ns + "Piece", _cash.Count(v)), new XElement(Ns + "Status", "2")));
            return cash;
        }

        /// <summary>The amount asked: an Amount element anywhere in the request, or the sum of its Denomination pieces (fv x Piece).</summary>
        static long Amount(XElement request)
        {
            XElement a = request.Descendants().FirstOrDefault(x => x.Name.LocalName == "Amount");
            long v;
            if (a != null && long.TryParse(a.Value, out v)) return v;
            return request.Descendants().Where(x => x.Name.LocalName == "Denomination")
                .Sum(d => (long?)(long)d.Attributes().First(x => x.Name.LocalName == "fv") * (long)(d.Elements().FirstOrDefault(x => x.Name.LocalName == "Piece") ?? new XElement("p", "0")) ?? 0);
        }

        /// <summary>Notes where the program listens for events; the connection opens with the first event, once the program listens.</summary>
        void ConnectEvents(string url, int port)
        {
            if (_events != null) _events.Close();
            _events = null;
            _eventsHost = string.IsNullOrEmpty(url) ? "127.0.0.1" : url;
            _eventsPort = port;
            _journal.Write(_eventsHost + ":" + port, "RegisterEvent", "events go to " + _eventsHost + ":" + port);
        }

        bool EventsOpen()
        {
            if (_events != null) return true;
            if (_eventsHost == null) return false;
            try { _events = new TcpClient(_eventsHost, _eventsPort); return true; }
            catch (Exception ex) { _journal.Write(_eventsHost + ":" + _eventsPort, null, "event connection failed: " + ex.Message); return false; }
        }

        void SendStatus(int status, long amount, string user)
        {
            Send("<StatusChangeEvent><Status>" + status + "</Status><Amount>" + amount +
                 "</Amount><Error>0</Error><User>" + SecurityElement(user) + "</User><SeqNo>0</SeqNo></StatusChangeEvent>");
        }

        void Send(string events)
        {
            if (!EventsOpen()) return;
            string message = "<BbxEventRequest>" + events + "</BbxEventRequest>";
            try
            {
                byte[] b = Encoding.ASCII.GetBytes(message + "\0");
                _events.GetStream().Write(b, 0, b.Length);
                _journal.Write("events", null, message);
            }
            catch (Exception ex) { _journal.Write("events", null, "send failed: " + ex.Message); _events = null; }
        }

        static string SecurityElement(string s) { return System.Security.SecurityElement.Escape(s ?? ""); }
    }
}
