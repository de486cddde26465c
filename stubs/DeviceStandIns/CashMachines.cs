// DeviceStandIns: the CashDro cash machine (its web service Cashdro3WS, as B065 calls it) and the
// VNE AutomaticCash (its JSON command service, as B068 calls it). Each keeps a CashStore: a
// payment stores the amount asked, a payout takes it from the pieces held, and the level queries
// report those pieces. Every operation completes at once, with no change due; a payout that the
// pieces held cannot cover pays what they allow and is reported short: its totalout (what was paid,
// negative) does not make up its total (the amount asked).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace DeviceStandIns
{
    public sealed class CashDroStandIn : IHttpHandler
    {
        sealed class Operation
        {
            public long Id; public string Type; public long Amount; public string PosId; public string PosUser;
            public long TotalIn; public long TotalOut; public bool Acknowledged; public bool Finished; public bool Imported;
        }

        readonly Journal _journal;
        readonly CashStore _cash = new CashStore();
        readonly Dictionary<long, Operation> _operations = new Dictionary<long, Operation>();
        long _nextId = 1;

        public CashDroStandIn(Journal journal) { _journal = journal; }

        static string Reply(int code, object data)
        {
            return new JObject { ["code"] = code, ["data"] = data is JToken ? (JToken)data : new JValue(data ?? "") }.ToString(Formatting.None);
        }

        /// <summary>The "amount" of the parameters JSON: cents, or euros when written with a decimal point.</summary>
        static long Amount(string parameters)
        {
            if (string.IsNullOrEmpty(parameters)) return 0;
            string a = (string)JObject.Parse(parameters)["amount"] ?? "0";
            decimal d = decimal.Parse(a.Replace(',', '.'), CultureInfo.InvariantCulture);
            return a.Contains(".") || a.Contains(",") ? (long)Math.Round(d * 100) : (long)d;
        }

        public HttpReply Handle(HttpRequest r, string peer)
        {
            string operation = r.Param("operation") ?? "";
            lock (_operations)
            {
                Operation op = null;
                long id;
                if (long.TryParse(r.Param("operationId"), out id)) _operations.TryGetValue(id, out op);
                switch (operation)
                {
                    case "doTest":
                        return Json(Reply(1, ""));
                    case "startOperation":
                        op = new Operation { Id = _nextId++, Type = r.Param("type"), Amount = Amount(r.Param("parameters")), PosId = r.Param("posid"), PosUser = r.Param("posuser") };
                        _operations[op.Id] = op;
                        return Json(Reply(1, op.Id.ToString()));
                    case "acknowledgeOperationId":
                        if (op == null) return Json(Reply(0, "operation " + r.Param("operationId") + " unknown"));
                        op.Acknowledged = true;
                        Complete(op);
                        return Json(Reply(1, ""));
                    case "askOperation":
                        if (op == null) return Json(Reply(0, "operation " + r.Param("operationId") + " unknown"));
                        return Json(Reply(1, State(op).ToString(Formatting.None)));
                    case "finishOperation":
                        if (op == null) return Json(Reply(0, "operation " + r.Param("operationId") + " unknown"));
                        op.Finished = true;
                        return Json(Reply(1, ""));
                    case "setOperationImported":
                        if (op == null) return Json(Reply(0, "operation " + r.Param("operationId") + " unknown"));
                        op.Imported = true;
                        return Json(Reply(1, ""));
                    case "askOperationExecuting":
                        Operation running = _operations.Values.FirstOrDefault(o => !o.Finished && !o.Acknowledged);
                        var executing = new JObject { ["OperationId"] = running == null ? "-1" : running.Id.ToString(), ["Type"] = running == null ? "" : running.Type, ["Amount"] = running == null ? "0" : running.Amount.ToString(), ["Devices"] = new JArray() };
                        return Json(Reply(1, executing.ToString(Formatting.None)));
                    case "askPendingOperations":
                        var pending = new JArray(_operations.Values.Where(o => !o.Imported).Select(o => State(o)));
                        return Json(Reply(1, pending.ToString(Formatting.None)));
                    case "getPiecesCurrency":
                        return Json(Reply(1, Pieces()));
                    case "getAlerts":
                        return Json(Reply(1, new JArray()));
                    case "getDiagnosis":
                        return Json(Reply(1, new JObject { ["total"] = _cash.Total.ToString() }));
                    default:
                        return Json(Reply(1, ""));
                }
            }
        }

        /// <summary>Completes an operation as the machine does once the customer has finished.</summary>
        void Complete(Operation op)
        {
            switch (op.Type)
            {
                case "4": // sale: the amount is paid in exactly
                case "18": case "16": case "17": case "1":
                    _cash.PayIn(op.Amount);
                    op.TotalIn = op.Amount;
                    break;
                case "3": // payment: the amount is dispensed
                    op.TotalOut = -_cash.PayOut(op.Amount);
                    break;
            }
            op.Finished = true;
        }

        JObject State(Operation op)
        {
            bool payout = op.Type == "3";
            return new JObject
            {
                ["operation"] = new JObject
                {
                    ["operationidAs"] = op.Id.ToString(), ["batchid"] = "", ["state"] = op.Finished ? "F" : "E",
                    ["total"] = op.Amount.ToString(), ["totalin"] = op.TotalIn.ToString(),
                    ["totalout"] = op.TotalOut.ToString(), ["type"] = op.Type,
                    ["datefinish"] = DateTime.Now.ToString("yyyy-MM-dd"), ["hourfinish"] = DateTime.Now.ToString("HH:mm:ss"),
                    ["amountchangenotavailable"] = "0", ["totalrounded"] = op.Amount.ToString(), ["error"] = "",
                    ["posuser"] = op.PosUser ?? "", ["posid"] = op.PosId ?? "",
                    ["progressPartial"] = (payout ? -op.TotalOut : op.TotalIn).ToString(), ["progressTotal"] = op.Amount.ToString(),
                    ["aliasid"] = "", ["canceled"] = "0", ["userId"] = "", ["userName"] = op.PosUser ?? "", ["roundValue"] = "0"
                },
                ["withError"] = "false"
            };
        }

        JArray Pieces()
        {
            var rows = new JArray();
            foreach (int v in CashStore.Coins.Concat(CashStore.Notes))
                rows.Add(new JObject
                {
                    ["CurrencyId"] = "EUR", ["Value"] = v.ToString(), ["Type"] = v < 500 ? "1" : "2", ["Destination"] = "0",
                    ["MinLevel"] = "0", ["MaxLevel"] = "100", ["MaxLevelTemp"] = "100", ["DepositLevel"] = "20", ["DepositLevelTemp"] = "20",
                    ["MaxPiecesExchange"] = "0", ["MaxPiecesChange"] = "0", ["MaxPiecesCancel"] = "0", ["State"] = "2", ["Image"] = "",
                    ["LevelRecycler"] = _cash.Count(v), ["LevelCasete"] = 0
                });
            return rows;
        }

        static HttpReply Json(string body) { return new HttpReply("application/json", body); }
    }

    public sealed class VneStandIn : IHttpHandler
    {
        readonly Journal _journal;
        readonly CashStore _cash = new CashStore();
        readonly Dictionary<long, long> _payments = new Dictionary<long, long>();
        readonly Dictionary<long, long[]> _withdrawals = new Dictionary<long, long[]>();
        long _nextId = 1;
        string _operator = "";

        public VneStandIn(Journal journal) { _journal = journal; }

        public HttpReply Handle(HttpRequest r, string peer)
        {
            JObject cmd = JObject.Parse(r.BodyText);
            int tipo = (int)cmd["tipo"];
            var reply = new JObject { ["req_status"] = 1 };
            lock (_payments)
            {
                long id = cmd["id"] == null ? 0 : (long)cmd["id"];
                switch (tipo)
                {
                    case 40: _operator = (string)cmd["opName"]; break;
                    case 41: _operator = ""; break;
                    case 1: // payment request
                        id = _nextId++;
                        _payments[id] = (long)cmd["importo"];
                        reply["id"] = id;
                        break;
                    case 2: // payment state: paid in full
                        if (!_payments.ContainsKey(id)) { reply["req_status"] = 0; break; }
                        long amount = _payments[id];
                        _cash.PayIn(amount);
                        _payments.Remove(id);
                        reply["payment_details"] = new JObject { ["amount"] = amount, ["inserted"] = amount, ["rest"] = 0, ["status"] = "completed" };
                        break;
                    case 3: // cancel a payment
                        reply["req_status"] = _payments.Remove(id) ? 1 : 0;
                        break;
                    case 10: // withdrawal request
                        id = _nextId++;
                        long asked = (long)cmd["importo"];
                        _withdrawals[id] = new[] { asked, _cash.PayOut(asked) };
                        reply["id"] = id;
                        break;
                    case 11: // withdrawal state
                        long[] w;
                        if (!_withdrawals.TryGetValue(id, out w)) { reply["req_status"] = 0; break; }
                        reply["withdraw_status"] = 1;
                        reply["payment_details"] = new JObject { ["amount"] = w[0], ["withdrawed"] = w[1] };
                        break;
                    case 12: // withdrawal acknowledged
                        _withdrawals.Clear();
                        break;
                    case 20: // machine state
                        var recycler = new JObject { ["error"] = 0, ["mess"] = "", ["stacker"] = 0 };
                        int n = 1;
                        foreach (int v in new[] { 20000, 10000, 5000, 2000, 1000 })
                            recycler["banconota_" + n++] = new JObject { ["valore"] = v, ["quantita"] = _cash.Count(v), ["alert"] = 0 };
                        var hopper = new JObject { ["error"] = 0, ["mess"] = "", ["stacker"] = 0 };
                        foreach (int c in CashStore.Coins) hopper["moneta_" + c] = _cash.Count(c);
                        reply["recycler"] = recycler;
                        reply["hopper"] = hopper;
                        break;
                }
            }
            return new HttpReply("application/json", reply.ToString(Formatting.None));
        }
    }
}
