// SqlServerStandIn: a plain stand-in for the program's Microsoft SQL Server database, which
// cannot be had here. It listens on 127.0.0.1, speaks the part of TDS 7.4 that SqlClient uses
// (pre-login without encryption, login7, SQL batch, RPC, transaction manager requests,
// attention) and answers every call from a data folder; it keeps no tables and runs no SQL.
//
//   mono SqlServerStandIn.exe <port> <dataFolder> [journalFile]
//
// Port 0 takes a free port. Once listening it prints "SqlServerStandIn listening on
// 127.0.0.1:<port>". The journal defaults to <dataFolder>/journal.jsonl. Connect with
// "Data Source=127.0.0.1,<port>;Initial Catalog=...;User ID=...;Password=..." (any user and
// password are taken).
//
// Data files: <dataFolder>/<key>.json, looked up by key in any case, read at every call.
//   key of a stored procedure call: its name without schema or brackets ("[dbo].[SP_X]" gives SP_X);
//   key of a text batch, or of parameterised text (sent as sp_executesql): a bare or EXEC'd
//     procedure name gives that name; else the first statement's verb and the first table after
//     FROM/INTO/UPDATE/DELETE/TABLE/JOIN, upper-case verb ("SELECT.ANACLIENTI",
//     "DELETE.PRECONTIEMESSI_CONTI"), or the verb alone ("SELECT"). Leading SET options are skipped.
//     Every journal line shows the key and whether a file answered.
//   a call that passes an input parameter is answered first by <key>@<PARAM>=<value>.json, if there
//     is one for any of its input values ("SP_X@DESCRITTIVO=ftpHost.json"), else by <key>.json; a
//     text's comparisons of a name with quoted text count as input values, named by the word before
//     the "=" ("SELECT * FROM T WHERE T.ID = 'A1'" by "SELECT.T@ID=A1.json").
// A file (JSON; // comments allowed; every key optional):
//   { "results": [ { "columns": ["ID:int", "NOME:nvarchar(50)", "PREZZO:decimal(10,2)", "NOTE"],
//                    "rows": [ [1, "Rossi", 2.50, null] ] } ],   one object per result set
//     "output": { "@ESITO": 1 },     output parameters by name; those not named are NULL
//     "return": 0,                   the procedure's return value (default 0)
//     "rowsAffected": 1,             the count ExecuteNonQuery returns (default -1)
//     "error": "text" }              answers with this SQL error (number 50000, severity 16) instead
// Column types: int bigint smallint tinyint bit float real money smallmoney decimal(p,s)
//   numeric(p,s) datetime smalldatetime date time datetime2 datetimeoffset uniqueidentifier
//   nvarchar(n|max) nchar(n) varchar(n|max) char(n) varbinary(n|max) binary(n) xml.
//   "decimal" alone is decimal(18,4); a column with no type takes it from its first non-null
//   value (true/false bit, whole number int or bigint, other number decimal, text nvarchar).
//   Dates are written "2024-05-31 18:30:00", uniqueidentifiers as text, binary as "0x0A0B".
// No file: an empty answer (no result set), NULL output parameters and return value 0.
//
// Journal: one JSON object per line: time, conn (connection number), type (login, batch, rpc,
// bulk, begin, commit, rollback, save, attention), tran (the transaction it runs in, if any), and for
// calls name, key, file (null when none answered), text (batch or sp_executesql statement),
// params [{name, type, out, value}] and error (what went wrong, if anything).
// SqlBulkCopy: its first batch is answered by the file of SELECT.<table> (three result sets:
// @@trancount, the table's columns, one collation row per column: colid, name, tds_collation,
// collation_name); its rows are journaled as type bulk, key BULK.<table>, with columns and rows.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Newtonsoft.Json.Linq;

namespace SqlServerStandIn
{
    internal static class Program
    {
        private static int Main(string[] args)
        {
            if (args.Length < 2 || args.Length > 3)
            {
                Console.Error.WriteLine("usage: SqlServerStandIn.exe <port> <dataFolder> [journalFile]");
                return 2;
            }
            string folder = Path.GetFullPath(args[1]);
            var data = new DataFolder(folder);
            var journal = new Journal(args.Length > 2 ? Path.GetFullPath(args[2]) : Path.Combine(folder, "journal.jsonl"));
            var listener = new TcpListener(IPAddress.Loopback, int.Parse(args[0], CultureInfo.InvariantCulture));
            listener.Start();
            Console.WriteLine("SqlServerStandIn listening on 127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port);
            Console.Out.Flush();
            int connections = 0;
            while (true)
            {
                var session = new Session(listener.AcceptTcpClient(), ++connections, data, journal);
                new Thread(session.Run) { IsBackground = true }.Start();
            }
        }
    }

    /// <summary>One client connection: reads TDS messages and answers each in turn.</summary>
    internal sealed class Session
    {
        private const byte PktBatch = 0x01, PktRpc = 0x03, PktReply = 0x04, PktAttention = 0x06, PktBulkLoad = 0x07,
            PktTransaction = 0x0E, PktLogin7 = 0x10, PktPrelogin = 0x12;
        private const byte TokColMetadata = 0x81, TokRow = 0xD1, TokReturnStatus = 0x79, TokReturnValue = 0xAC,
            TokError = 0xAA, TokLoginAck = 0xAD, TokEnvChange = 0xE3, TokDone = 0xFD, TokDoneProc = 0xFE, TokDoneInProc = 0xFF,
            TokTabName = 0xA4, TokColInfo = 0xA5;
        private const int DoneMore = 0x01, DoneError = 0x02, DoneCount = 0x10, DoneAttn = 0x20;
        private const int PacketSize = 4096;
        private static readonly string[] ProcIds = { "", "sp_cursor", "sp_cursoropen", "sp_cursorprepare", "sp_cursorexecute",
            "sp_cursorprepexec", "sp_cursorunprepare", "sp_cursorfetch", "sp_cursoroption", "sp_cursorclose",
            "sp_executesql", "sp_prepare", "sp_execute", "sp_prepexec", "sp_prepexecrpc", "sp_unprepare" };
        private static long _lastTransaction;
        /// <summary>A name compared with quoted text in a statement: OBJECT_NAME(object_id) = 'T' gives object_id and T.</summary>
        private static readonly Regex Compared = new Regex(@"(\w+)\)?\s*=\s*N?'((?:[^']|'')*)'");

        private readonly TcpClient _client;
        private readonly NetworkStream _stream;
        private readonly int _id;
        private readonly DataFolder _data;
        private readonly Journal _journal;
        private long _transaction;
        private string _bulkTable; // the table of the last "insert bulk" (SqlBulkCopy), whose rows come next

        public Session(TcpClient client, int id, DataFolder data, Journal journal)
        {
            _client = client; _stream = client.GetStream(); _id = id; _data = data; _journal = journal;
        }

        public void Run()
        {
            try
            {
                using (_client)
                {
                    byte type; int status;
                    for (byte[] msg = Receive(out type, out status); msg != null; msg = Receive(out type, out status))
                    {
                        if ((status & 0x02) != 0) continue; // the client dropped this message (IGNORE bit)
                        var w = new Wr();
                        if ((status & 0x18) != 0) // RESETCONNECTION / RESETCONNECTIONSKIPTRAN
                        {
                            if ((status & 0x08) != 0) _transaction = 0;
                            w.Byte(TokEnvChange); w.U16(3); w.Byte(18); w.Byte(0); w.Byte(0);
                        }
                        try { Answer(type, msg, w); }
                        catch (Exception ex)
                        {
                            w = new Wr();
                            WriteError(w, "SqlServerStandIn: " + ex.Message);
                            WriteDone(w, type == PktRpc ? TokDoneProc : TokDone, DoneError, 0, 0);
                            Log(new JObject { { "type", "error" }, { "error", ex.ToString() } });
                        }
                        Send(w.ToArray());
                    }
                }
            }
            catch (IOException) { }
            catch (Exception ex) { Console.Error.WriteLine("SqlServerStandIn: connection " + _id + ": " + ex); }
        }

        private byte[] Receive(out byte type, out int status)
        {
            var msg = new MemoryStream();
            var header = new byte[8];
            type = 0; status = 0;
            while (true)
            {
                if (!Fill(header)) return null;
                type = header[0];
                status |= header[1];
                var body = new byte[((header[2] << 8) | header[3]) - 8];
                if (!Fill(body)) return null;
                msg.Write(body, 0, body.Length);
                if ((header[1] & 0x01) != 0) return msg.ToArray();
            }
        }

        private bool Fill(byte[] b)
        {
            for (int got = 0, n; got < b.Length; got += n)
                if ((n = _stream.Read(b, got, b.Length - got)) <= 0) return false;
            return true;
        }

        private void Send(byte[] data)
        {
            int off = 0;
            byte packet = 1;
            do
            {
                int n = Math.Min(PacketSize - 8, data.Length - off);
                bool last = off + n >= data.Length;
                var p = new byte[n + 8];
                p[0] = PktReply; p[1] = (byte)(last ? 1 : 0); p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8);
                p[4] = (byte)((_id + 50) >> 8); p[5] = (byte)(_id + 50); p[6] = packet++;
                Buffer.BlockCopy(data, off, p, 8, n);
                _stream.Write(p, 0, p.Length);
                off += n;
            } while (off < data.Length);
            _stream.Flush();
        }

        private void Answer(byte type, byte[] msg, Wr w)
        {
            switch (type)
            {
                case PktPrelogin: Prelogin(w); break;
                case PktLogin7: Login(msg, w); break;
                case PktBatch:
                    {
                        var r = Headers(msg);
                        string text = Encoding.Unicode.GetString(msg, r.Pos, msg.Length - r.Pos);
                        Match bulk = Regex.Match(text, @"^\s*insert\s+bulk\s+([\w\.\[\]""#]+)", RegexOptions.IgnoreCase);
                        if (bulk.Success) _bulkTable = DataFolder.ProcKey(bulk.Groups[1].Value);
                        Call(w, "batch", null, DataFolder.BatchKey(text), text, new List<Param>(), 0, true);
                        break;
                    }
                case PktRpc: Rpc(msg, w); break;
                case PktBulkLoad: BulkLoad(msg, w); break;
                case PktTransaction: Transaction(msg, w); break;
                case PktAttention:
                    Log(new JObject { { "type", "attention" } });
                    WriteDone(w, TokDone, DoneAttn, 0, 0);
                    break;
                default: throw new NotSupportedException("TDS message type 0x" + type.ToString("X2") + " is not supported");
            }
        }

        /// <summary>Pre-login answer: version 12.0, encryption not supported, no MARS.</summary>
        private static void Prelogin(Wr w)
        {
            byte[][] options = { new byte[] { 12, 0, 0x07, 0xD0, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, new byte[] { 0 } };
            int offset = options.Length * 5 + 1;
            for (int i = 0; i < options.Length; i++)
            {
                w.Byte(i); w.Byte(offset >> 8); w.Byte(offset); w.Byte(0); w.Byte(options[i].Length);
                offset += options[i].Length;
            }
            w.Byte(0xFF);
            foreach (var o in options) w.Bytes(o);
        }

        private void Login(byte[] msg, Wr w)
        {
            Func<int, string> field = i => Encoding.Unicode.GetString(msg,
                BitConverter.ToUInt16(msg, 36 + 4 * i), 2 * BitConverter.ToUInt16(msg, 38 + 4 * i));
            string database = field(8);
            if (database.Length == 0) database = "master";
            Log(new JObject { { "type", "login" }, { "user", field(1) }, { "database", database }, { "host", field(0) }, { "app", field(3) } });

            const string server = "SqlServerStandIn";
            w.Byte(TokLoginAck); w.U16(1 + 4 + 1 + 2 * server.Length + 4);
            w.Byte(1); w.Bytes(new byte[] { 0x74, 0, 0, 4 }); w.BVarChar(server); w.Bytes(new byte[] { 12, 0, 0x07, 0xD0 });
            EnvChange(w, 1, database, "master");
            w.Byte(TokEnvChange); w.U16(1 + 1 + 5 + 1); w.Byte(7); w.Byte(5); w.Bytes(TdsType.DefaultCollation); w.Byte(0);
            EnvChange(w, 2, "us_english", "");
            EnvChange(w, 4, PacketSize.ToString(CultureInfo.InvariantCulture), PacketSize.ToString(CultureInfo.InvariantCulture));
            WriteDone(w, TokDone, 0, 0, 0);
        }

        /// <summary>Skips ALL_HEADERS, keeping the transaction descriptor the request runs in.</summary>
        private Rd Headers(byte[] msg)
        {
            var r = new Rd(msg, 0);
            int total = r.I32();
            while (r.Pos < total)
            {
                int start = r.Pos, length = r.I32();
                if (r.U16() == 2) _transaction = r.I64();
                r.Pos = start + length;
            }
            return r;
        }

        private sealed class Param
        {
            public string Name;
            public bool Out;
            public TdsType Type;
            public object Value;
            public int Ordinal;
        }

        private void Rpc(byte[] msg, Wr w)
        {
            var r = Headers(msg);
            while (r.More)
            {
                int nameLength = r.U16();
                string name = nameLength == 0xFFFF ? ProcName(r.U16()) : r.Chars(nameLength);
                r.U16(); // option flags
                var ps = new List<Param>();
                while (r.More)
                {
                    if (r.Peek() >= 0xFE || r.Peek() == 0x80) { r.Pos++; break; } // next call of a batched RPC
                    var p = new Param { Ordinal = ps.Count, Name = r.BVarChar(), Out = (r.Byte() & 0x01) != 0 };
                    p.Type = TdsType.Read(r);
                    p.Value = p.Type.ReadValue(r);
                    ps.Add(p);
                }
                bool last = !r.More;
                if (name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) && ps.Count > 0)
                {
                    string text = Convert.ToString(ps[0].Value);
                    Call(w, "rpc", name, DataFolder.BatchKey(text), text, ps, ps.Count > 1 ? 2 : 1, last);
                }
                else Call(w, "rpc", name, DataFolder.ProcKey(name), null, ps, 0, last);
            }
        }

        private static string ProcName(int id)
        {
            return id > 0 && id < ProcIds.Length ? ProcIds[id] : "procid" + id;
        }

        /// <summary>Answers one batch or procedure call from its data file and journals it.</summary>
        private void Call(Wr w, string kind, string name, string key, string text, List<Param> ps, int first, bool last)
        {
            bool rpc = kind == "rpc";
            var entry = new JObject { { "type", kind } };
            if (_transaction != 0) entry.Add("tran", _transaction);
            if (name != null) entry.Add("name", name);
            entry.Add("key", key);
            var jps = new JArray();
            for (int i = first; i < ps.Count; i++)
                jps.Add(new JObject { { "name", ps[i].Name }, { "type", ps[i].Type.Name }, { "out", ps[i].Out }, { "value", Journal.Value(ps[i].Value) } });
            // a file for one of the call's input values, <key>@<PARAM>=<value>.json, answers before <key>.json
            string file = null;
            bool variants = _data.HasVariants(key);
            for (int i = first; i < ps.Count && file == null && variants; i++)
                if (!ps[i].Out && !string.IsNullOrEmpty(ps[i].Name))
                    file = _data.Find(key + "@" + ps[i].Name.TrimStart('@') + "=" + Convert.ToString(ps[i].Value, CultureInfo.InvariantCulture));
            for (Match m = variants && text != null ? Compared.Match(text) : Match.Empty; m.Success && file == null; m = m.NextMatch())
                file = _data.Find(key + "@" + m.Groups[1].Value + "=" + m.Groups[2].Value.Replace("''", "'"));
            if (file == null) file = _data.Find(key);
            entry.Add("file", file == null ? null : Path.GetFileName(file));
            if (text != null) entry.Add("text", text);
            if (rpc) entry.Add("params", jps);

            Reply reply = null;
            string error = null;
            var body = new Wr();
            try
            {
                reply = file == null ? new Reply() : DataFolder.Load(file);
                error = reply.Error;
                if (error == null) WriteReply(body, reply, ps, rpc, text, key);
            }
            catch (Exception ex) { error = "SqlServerStandIn: " + Path.GetFileName(file) + ": " + ex.Message; }
            if (error != null) entry.Add("error", error);
            Log(entry);

            int more = last ? 0 : DoneMore;
            if (error != null)
            {
                WriteError(w, error);
                WriteDone(w, rpc ? TokDoneProc : TokDone, DoneError | more, 0, 0);
                return;
            }
            w.Bytes(body.ToArray());
            WriteDone(w, rpc ? TokDoneProc : TokDone, more, 0, 0);
        }

        private static void WriteReply(Wr w, Reply reply, List<Param> ps, bool rpc, string text, string key)
        {
            byte done = rpc ? TokDoneInProc : TokDone;
            // A schema query (what SqlCommandBuilder sends: SET FMTONLY ON, SET NO_BROWSETABLE ON)
            // gets no rows, and in browse mode the table name and key columns (TABNAME, COLINFO).
            bool fmtOnly = text != null && Regex.IsMatch(text, @"\bFMTONLY\s+ON\b", RegexOptions.IgnoreCase);
            bool browse = text != null && Regex.IsMatch(text, @"\bNO_BROWSETABLE\s+ON\b", RegexOptions.IgnoreCase);
            string table = key.Substring(key.IndexOf('.') + 1);
            // only the statements between SET FMTONLY ON and OFF are asked for their columns alone: SqlBulkCopy
            // sends "select @@trancount; SET FMTONLY ON select * from T SET FMTONLY OFF; exec ..sp_tablecollations_100 ..."
            int from = 0, to = int.MaxValue, k = -1;
            if (fmtOnly)
            {
                Match on = Regex.Match(text, @"\bFMTONLY\s+ON\b", RegexOptions.IgnoreCase), off = Regex.Match(text, @"\bFMTONLY\s+OFF\b", RegexOptions.IgnoreCase);
                from = Regex.Matches(text.Substring(0, on.Index), @"\bselect\b", RegexOptions.IgnoreCase).Count;
                if (off.Success && off.Index > on.Index) to = from + Regex.Matches(text.Substring(on.Index, off.Index - on.Index), @"\bselect\b", RegexOptions.IgnoreCase).Count;
            }
            foreach (var set in reply.Results)
            {
                k++;
                if (set.Names.Count == 0) continue;
                w.Byte(TokColMetadata); w.U16(set.Names.Count);
                for (int i = 0; i < set.Names.Count; i++)
                {
                    w.I32(0); w.U16(0x0009 | (set.Identities[i] ? 0x0010 : 0)); // user type; flags: nullable, updatable unknown, identity
                    set.Types[i].WriteInfo(w);
                    w.BVarChar(set.Names[i]);
                }
                if (browse)
                {
                    w.Byte(TokTabName); w.U16(1 + 2 + 2 * table.Length); w.Byte(1); w.UsVarChar(table);
                    w.Byte(TokColInfo); w.U16(3 * set.Names.Count);
                    for (int i = 0; i < set.Names.Count; i++) { w.Byte(i + 1); w.Byte(1); w.Byte(set.Keys[i] ? 0x08 : 0); }
                }
                if (fmtOnly && k >= from && k < to) { WriteDone(w, done, DoneMore, 0xC1, 0); continue; }
                var rows = set.Rows.FindAll(row => Fits(set, row, text, ps));
                foreach (var row in rows)
                {
                    w.Byte(TokRow);
                    for (int i = 0; i < row.Length; i++) set.Types[i].WriteValue(w, row[i]);
                }
                WriteDone(w, done, DoneMore | DoneCount, 0xC1, rows.Count);
            }
            if (reply.RowsAffected.HasValue) WriteDone(w, done, DoneMore | DoneCount, 0xC5, reply.RowsAffected.Value);
            if (!rpc) return;
            w.Byte(TokReturnStatus); w.I32(reply.Return);
            foreach (var p in ps)
            {
                if (!p.Out) continue;
                var t = p.Type.Nullable();
                w.Byte(TokReturnValue); w.U16(p.Ordinal); w.BVarChar(p.Name); w.Byte(1); w.I32(0); w.U16(0);
                t.WriteInfo(w);
                t.WriteValue(w, reply.OutputValue(p.Name));
            }
        }

        private static readonly Regex Equality = new Regex(@"\[?(\w+)\]?\s*=\s*(@\w+)");

        /// <summary>
        /// Parameterised text keeps only the rows that fit its "column = @param" conditions on the
        /// columns the file gives ("WHERE SystemSettingEntry = @SystemSettingEntry").
        /// </summary>
        private static bool Fits(ResultSet set, object[] row, string text, List<Param> ps)
        {
            if (text == null) return true;
            foreach (Match m in Equality.Matches(text))
            {
                int column = set.Names.FindIndex(n => string.Equals(n, m.Groups[1].Value, StringComparison.OrdinalIgnoreCase));
                Param p = ps.Find(x => string.Equals(x.Name, m.Groups[2].Value, StringComparison.OrdinalIgnoreCase));
                if (column >= 0 && p != null && !string.Equals(Convert.ToString(row[column], CultureInfo.InvariantCulture),
                    Convert.ToString(p.Value, CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase)) return false;
            }
            return true;
        }

        private void Transaction(byte[] msg, Wr w)
        {
            var r = Headers(msg);
            int request = r.U16();
            var entry = new JObject();
            if (_transaction != 0) entry.Add("tran", _transaction);
            switch (request)
            {
                case 5: // TM_BEGIN_XACT
                    r.Byte(); // isolation level
                    entry.AddFirst(new JProperty("type", "begin"));
                    Begin(w, entry);
                    break;
                case 7: case 8: // TM_COMMIT_XACT, TM_ROLLBACK_XACT
                    {
                        string savepoint = r.BVarChar();
                        bool beginAgain = r.More && (r.Byte() & 0x01) != 0;
                        entry.AddFirst(new JProperty("type", request == 7 ? "commit" : "rollback"));
                        if (savepoint.Length > 0) { entry.Add("savepoint", savepoint); Log(entry); break; }
                        Log(entry);
                        if (_transaction != 0) TranEnvChange(w, request == 7 ? 9 : 10, 0, _transaction);
                        _transaction = 0;
                        if (beginAgain) { r.Byte(); Begin(w, new JObject { { "type", "begin" } }); }
                        break;
                    }
                case 9: // TM_SAVE_XACT
                    entry.AddFirst(new JProperty("type", "save"));
                    entry.Add("savepoint", r.BVarChar());
                    Log(entry);
                    break;
                default: throw new NotSupportedException("transaction manager request " + request + " is not supported");
            }
            WriteDone(w, TokDone, 0, 0, 0);
        }

        private void Begin(Wr w, JObject entry)
        {
            _transaction = Interlocked.Increment(ref _lastTransaction);
            entry["tran"] = _transaction;
            Log(entry);
            TranEnvChange(w, 8, _transaction, 0);
        }

        private static void TranEnvChange(Wr w, int type, long newValue, long oldValue)
        {
            w.Byte(TokEnvChange); w.U16(1 + (newValue != 0 ? 9 : 1) + (oldValue != 0 ? 9 : 1)); w.Byte(type);
            foreach (long v in new[] { newValue, oldValue })
                if (v != 0) { w.Byte(8); w.I64(v); } else w.Byte(0);
        }

        private static void EnvChange(Wr w, int type, string newValue, string oldValue)
        {
            w.Byte(TokEnvChange); w.U16(1 + 1 + 2 * newValue.Length + 1 + 2 * oldValue.Length); w.Byte(type);
            w.BVarChar(newValue); w.BVarChar(oldValue);
        }

        private static void WriteError(Wr w, string message)
        {
            const string server = "SqlServerStandIn";
            w.Byte(TokError);
            w.U16(4 + 1 + 1 + 2 + 2 * message.Length + 1 + 2 * server.Length + 1 + 4);
            w.I32(50000); w.Byte(1); w.Byte(16); w.UsVarChar(message); w.BVarChar(server); w.BVarChar(""); w.I32(1);
        }

        private static void WriteDone(Wr w, byte token, int status, int command, long count)
        {
            w.Byte(token); w.U16(status); w.U16(command); w.I64(count);
        }

        /// <summary>
        /// The rows SqlBulkCopy sends after its "insert bulk T" (their columns, then the rows): journaled
        /// as one entry of type bulk, key BULK.T, with the columns and rows; answered with their count.
        /// </summary>
        private void BulkLoad(byte[] msg, Wr w)
        {
            var r = new Rd(msg, 0);
            var names = new JArray();
            var types = new List<TdsType>();
            var rows = new JArray();
            while (r.More)
            {
                byte token = r.Byte();
                if (token == TokColMetadata)
                {
                    int n = r.U16();
                    for (int i = 0; i < n && n != 0xFFFF; i++)
                    {
                        r.I32(); r.U16(); // user type, flags
                        var t = TdsType.Read(r);
                        if (t.Type == TdsType.Text || t.Type == TdsType.NText || t.Type == TdsType.Image)
                            for (int parts = r.Byte(); parts > 0; parts--) r.UsVarChar(); // the table's name
                        types.Add(t);
                        names.Add(r.BVarChar());
                    }
                }
                else if (token == TokRow)
                {
                    var row = new JArray();
                    foreach (var t in types) row.Add(Journal.Value(t.ReadValue(r)));
                    rows.Add(row);
                }
                else break; // DONE
            }
            var entry = new JObject { { "type", "bulk" } };
            if (_transaction != 0) entry.Add("tran", _transaction);
            entry.Add("key", "BULK." + _bulkTable);
            entry.Add("columns", names);
            entry.Add("rows", rows);
            Log(entry);
            WriteDone(w, TokDone, DoneCount, 0xC1, rows.Count);
        }

        private void Log(JObject entry)
        {
            entry.AddFirst(new JProperty("conn", _id));
            _journal.Add(entry);
        }
    }
}
