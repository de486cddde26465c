// SqlServerStandIn: the data folder that answers each call, the key that names a call's file,
// and the journal of every call (see Program.cs for the format of both).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace SqlServerStandIn
{
    internal sealed class ResultSet
    {
        public readonly List<string> Names = new List<string>();
        public readonly List<TdsType> Types = new List<TdsType>();
        public readonly List<object[]> Rows = new List<object[]>();
        /// <summary>Columns marked "key" or "identity" after their type ("ID:int identity key").</summary>
        public readonly List<bool> Keys = new List<bool>(), Identities = new List<bool>();
    }

    /// <summary>What one data file says a call answers.</summary>
    internal sealed class Reply
    {
        public readonly List<ResultSet> Results = new List<ResultSet>();
        public JObject Output = new JObject();
        public int Return;
        public long? RowsAffected;
        public string Error;

        public object OutputValue(string paramName)
        {
            string n = paramName.TrimStart('@');
            foreach (var p in Output.Properties())
                if (string.Equals(p.Name.TrimStart('@'), n, StringComparison.OrdinalIgnoreCase)) return Plain(p.Value);
            return null;
        }

        public static object Plain(JToken t)
        {
            var v = t as JValue;
            if (v == null) throw new FormatException("a value must be a number, text, true/false or null, not " + t.Type);
            return v.Value;
        }
    }

    internal sealed class DataFolder
    {
        private static readonly string[] Keys = { "results", "output", "return", "rowsAffected", "error" };
        private static readonly HashSet<string> Statements = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "SELECT", "INSERT", "UPDATE", "DELETE", "MERGE", "WITH", "SET", "DECLARE", "IF", "BEGIN", "COMMIT", "ROLLBACK",
            "SAVE", "CREATE", "ALTER", "DROP", "TRUNCATE", "USE", "PRINT", "RAISERROR", "THROW", "WHILE", "RETURN", "GRANT",
            "REVOKE", "DENY", "BULK", "DBCC", "WAITFOR", "OPEN", "FETCH", "CLOSE", "DEALLOCATE", "GOTO", "KILL", "BACKUP",
            "RESTORE", "CHECKPOINT", "RECONFIGURE", "SHUTDOWN",
        };
        private static readonly Regex LeadingSetOptions = new Regex(@"^\s*(SET\s+[A-Z_]\w*\s+[^;\s]+\s*;?\s*)+", RegexOptions.IgnoreCase);
        private static readonly Regex FirstName = new Regex(@"^\s*([\w\.\[\]""#]+)");
        private static readonly Regex TableName = new Regex(@"\b(?:FROM|INTO|UPDATE|TABLE|JOIN|DELETE(?!\s+FROM\b))\s+([\w\.\[\]""#]+)", RegexOptions.IgnoreCase);

        public readonly string Folder;
        public DataFolder(string folder) { Folder = folder; }

        /// <summary>A procedure name without brackets, quotes, schema or ;number: [dbo].[SP_X] gives SP_X.</summary>
        public static string ProcKey(string name)
        {
            string s = name.Trim().Replace("[", "").Replace("]", "").Replace("\"", "");
            int semi = s.IndexOf(';');
            if (semi >= 0) s = s.Substring(0, semi);
            return s.Substring(s.LastIndexOf('.') + 1);
        }

        /// <summary>
        /// The key of a text batch: a bare or EXEC'd procedure name gives that name; else the first
        /// statement's verb and the first table after FROM/INTO/UPDATE/DELETE/TABLE/JOIN
        /// ("SELECT.ANACLIENTI"), or the verb alone. Leading SET options are skipped.
        /// </summary>
        public static string BatchKey(string text)
        {
            string s = LeadingSetOptions.Replace(text, "");
            Match m = FirstName.Match(s);
            if (!m.Success) return "";
            string verb = m.Groups[1].Value;
            if (verb.Equals("EXEC", StringComparison.OrdinalIgnoreCase) || verb.Equals("EXECUTE", StringComparison.OrdinalIgnoreCase))
                return ProcKey(FirstName.Match(s.Substring(m.Length)).Groups[1].Value);
            if (!Statements.Contains(verb)) return ProcKey(verb);
            Match t = TableName.Match(s);
            // The key is built from the text by pattern matching alone, and the SQL is never
            // parsed or checked, so text that SQL Server would reject still gets a key here.
            return verb.ToUpperInvariant() + (t.Success ? "." + ProcKey(t.Groups[1].Value) : "");
        }

        /// <summary>The file named key.json (any case), or null.</summary>
        public string Find(string key)
        {
            if (!Directory.Exists(Folder)) return null;
            return Directory.GetFiles(Folder, "*.json").FirstOrDefault(
                f => string.Equals(Path.GetFileNameWithoutExtension(f), key, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>Whether a file answers the key for some input value (key@PARAM=value.json).</summary>
        public bool HasVariants(string key)
        {
            return Directory.Exists(Folder) && Directory.GetFiles(Folder, "*.json").Any(
                f => Path.GetFileNameWithoutExtension(f).StartsWith(key + "@", StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>
        /// The whole answer to a call comes from this JSON file, read again on every call. Unlike
        /// SQL Server, nothing is executed or stored, so an insert or update here changes no later
        /// answer.
        /// </summary>
        public static Reply Load(string path)
        {
            JObject o;
            using (var reader = new JsonTextReader(new StreamReader(path, Encoding.UTF8))
            { DateParseHandling = DateParseHandling.None, FloatParseHandling = FloatParseHandling.Decimal })
                o = JObject.Load(reader, new JsonLoadSettings { CommentHandling = CommentHandling.Ignore });
            var reply = new Reply();
            foreach (var p in o.Properties())
                if (!Keys.Contains(p.Name)) throw new FormatException("unknown key '" + p.Name + "' (known: " + string.Join(", ", Keys) + ")");
            foreach (JObject set in (JArray)o["results"] ?? new JArray()) reply.Results.Add(LoadSet(set));
            if (o["output"] is JObject) reply.Output = (JObject)o["output"];
            if (o["return"] != null) reply.Return = o["return"].Value<int>();
            if (o["rowsAffected"] != null) reply.RowsAffected = o["rowsAffected"].Value<long>();
            if (o["error"] != null && o["error"].Type != JTokenType.Null) reply.Error = o["error"].Value<string>();
            return reply;
        }

        private static ResultSet LoadSet(JObject set)
        {
            var rs = new ResultSet();
            var specs = new List<string>();
            foreach (JToken c in (JArray)set["columns"])
            {
                string s = c.Value<string>();
                int colon = s.LastIndexOf(':');
                rs.Names.Add(colon < 0 ? s : s.Substring(0, colon));
                string spec = colon < 0 ? null : s.Substring(colon + 1);
                rs.Keys.Add(spec != null && Regex.IsMatch(spec, @"\bkey\b", RegexOptions.IgnoreCase));
                rs.Identities.Add(spec != null && Regex.IsMatch(spec, @"\bidentity\b", RegexOptions.IgnoreCase));
                if (spec != null) spec = Regex.Replace(spec, @"\s+(key|identity)\b", "", RegexOptions.IgnoreCase).Trim();
                specs.Add(string.IsNullOrEmpty(spec) ? null : spec);
            }
            foreach (JArray row in (JArray)set["rows"] ?? new JArray())
            {
                if (row.Count != rs.Names.Count)
                    throw new FormatException("a row has " + row.Count + " values for " + rs.Names.Count + " columns: " + row.ToString(Formatting.None));
                rs.Rows.Add(row.Select(Reply.Plain).ToArray());
            }
            for (int i = 0; i < specs.Count; i++)
            {
                object first = rs.Rows.Select(r => r[i]).FirstOrDefault(v => v != null);
                // A column with no type in the file takes its type from its first non-null value,
                // whereas SQL Server reports the type declared by the table or the expression.
                rs.Types.Add(specs[i] != null ? TdsType.Parse(specs[i]) : TdsType.Infer(first));
            }
            return rs;
        }
    }

    /// <summary>Appends one JSON line per call to the journal file.</summary>
    internal sealed class Journal
    {
        private readonly string _path;
        private readonly object _lock = new object();
        public Journal(string path) { _path = path; }

        public void Add(JObject entry)
        {
            entry.AddFirst(new JProperty("time", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)));
            lock (_lock) File.AppendAllText(_path, entry.ToString(Formatting.None) + "\n", new UTF8Encoding(false));
        }

        public static JToken Value(object v)
        {
            if (v == null) return JValue.CreateNull();
            if (v is byte[]) return "0x" + BitConverter.ToString((byte[])v).Replace("-", "");
            if (v is DateTime) return ((DateTime)v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
            if (v is DateTimeOffset || v is TimeSpan || v is Guid) return Convert.ToString(v, CultureInfo.InvariantCulture);
            return new JValue(v);
        }
    }
}
