using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading.Tasks;
using Newtonsoft.Json.Linq;
using Xunit;

namespace CSharp.Tests
{
	/// <summary>
	/// stubs/SqlServerStandIn, the stand-in for the program's SQL Server, run as its own process on
	/// a free loopback port with a temp data folder and reached through System.Data.SqlClient.
	/// </summary>
	public class SqlServerStandInTests : IDisposable
	{
		private readonly string _folder = Path.Combine(Path.GetTempPath(), "SqlServerStandIn-" + Guid.NewGuid().ToString("N"));
		private readonly Process _server;
		private readonly string _cns;

		public SqlServerStandInTests()
		{
			Directory.CreateDirectory(_folder);
			string exe = Path.Combine(Path.GetDirectoryName(new Uri(typeof(SqlServerStandInTests).Assembly.CodeBase).LocalPath), "SqlServerStandIn.exe");
			bool mono = Type.GetType("Mono.Runtime") != null;
			string args = "0 \"" + _folder + "\"";
			_server = Process.Start(new ProcessStartInfo(mono ? "mono" : exe, mono ? "\"" + exe + "\" " + args : args)
			{
				UseShellExecute = false,
				RedirectStandardOutput = true,
			});
			Task<string> line = _server.StandardOutput.ReadLineAsync();
			Assert.True(line.Wait(TimeSpan.FromSeconds(30)), "the stand-in did not start");
			string port = line.Result.Substring(line.Result.LastIndexOf(':') + 1);
			_cns = "Data Source=127.0.0.1," + port + ";Initial Catalog=RETAIL;User ID=sa;Password=x;Connect Timeout=10";
		}

		public void Dispose()
		{
			if (!_server.HasExited) _server.Kill();
			_server.Dispose();
			Directory.Delete(_folder, true);
		}

		private List<JObject> Journal()
		{
			return File.ReadAllLines(Path.Combine(_folder, "journal.jsonl")).Select(JObject.Parse).ToList();
		}

		[Fact]
		public void StoredProcedureInATransaction_GetsRowsOutputsAndReturnFromItsFile_AndIsJournaled()
		{
			File.WriteAllText(Path.Combine(_folder, "SP_CASSA_TOTALI.json"), @"{
				""results"": [ { ""columns"": [""ID:int"", ""NOME:nvarchar(40)"", ""PREZZO:decimal(10,2)"", ""DATA:datetime""],
				                 ""rows"": [ [1, ""Caffè"", 1.20, ""2024-05-31 18:30:00""], [2, null, 0.5, null] ] } ],
				""output"": { ""@TOTALE"": 1.70, ""@MSG"": ""ok"" },
				""return"": 3 }");
			var rows = new List<object[]>();
			SqlCommand cmd;
			using (var cn = new SqlConnection(_cns))
			{
				cn.Open();
				SqlTransaction tr = cn.BeginTransaction();
				cmd = new SqlCommand("[dbo].[SP_CASSA_TOTALI]", cn, tr) { CommandType = CommandType.StoredProcedure };
				cmd.Parameters.Add("@ID", SqlDbType.Int).Value = 5;
				cmd.Parameters.Add("@NOME", SqlDbType.NVarChar, 40).Value = "Bar Già";
				cmd.Parameters.Add("@DATA", SqlDbType.DateTime).Value = new DateTime(2024, 2, 29, 13, 14, 15);
				cmd.Parameters.Add("@NOTE", SqlDbType.VarChar, 10).Value = DBNull.Value;
				cmd.Parameters.Add(new SqlParameter("@TOTALE", SqlDbType.Decimal) { Precision = 10, Scale = 2, Direction = ParameterDirection.Output });
				cmd.Parameters.Add("@MSG", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Output;
				cmd.Parameters.Add("@ESITO", SqlDbType.Int).Direction = ParameterDirection.Output;
				cmd.Parameters.Add("@RET", SqlDbType.Int).Direction = ParameterDirection.ReturnValue;
				using (SqlDataReader rd = cmd.ExecuteReader())
					while (rd.Read())
					{
						var row = new object[rd.FieldCount];
						rd.GetValues(row);
						rows.Add(row);
					}
				tr.Commit();
			}

			Assert.Equal(new object[] { 1, "Caffè", 1.20m, new DateTime(2024, 5, 31, 18, 30, 0) }, rows[0]);
			Assert.Equal(new object[] { 2, DBNull.Value, 0.50m, DBNull.Value }, rows[1]);
			Assert.Equal(2, rows.Count);
			Assert.Equal(1.70m, cmd.Parameters["@TOTALE"].Value);
			Assert.Equal("ok", cmd.Parameters["@MSG"].Value);
			Assert.Equal(DBNull.Value, cmd.Parameters["@ESITO"].Value);
			Assert.Equal(3, cmd.Parameters["@RET"].Value);

			List<JObject> journal = Journal();
			Assert.Equal(new[] { "login", "begin", "rpc", "commit" }, journal.Select(e => (string)e["type"]));
			JObject call = journal[2];
			Assert.Equal("SP_CASSA_TOTALI.json", (string)call["file"]);
			Assert.Equal((long)journal[1]["tran"], (long)call["tran"]);
			Assert.Equal((long)journal[1]["tran"], (long)journal[3]["tran"]);
			Assert.Equal(
				"@ID int 5|@NOME nvarchar(40) Bar Già|@DATA datetime 2024-02-29 13:14:15.000|@NOTE varchar(10) |@TOTALE decimal(10,2) out |@MSG nvarchar(50) out |@ESITO int out ",
				string.Join("|", call["params"].Select(p => p["name"] + " " + p["type"] + ((bool)p["out"] ? " out " : " ") + p["value"])));
		}

		[Fact]
		public void CallsWithoutAFile_GetNothing_AndTextQueriesAreAnsweredByVerbAndTable()
		{
			File.WriteAllText(Path.Combine(_folder, "SELECT.CONTISCONTRINO.json"),
				@"{ ""results"": [ { ""columns"": [""IDCONTO""], ""rows"": [ [12] ] } ] }");
			for (int i = 0; i < 2; i++)
				using (var cn = new SqlConnection(_cns))
				{
					cn.Open();
					var cmd = new SqlCommand("SP_NON_SCRITTA", cn) { CommandType = CommandType.StoredProcedure };
					cmd.Parameters.Add("@ESITO", SqlDbType.NVarChar, 10).Direction = ParameterDirection.Output;
					cmd.Parameters.Add("@RET", SqlDbType.Int).Direction = ParameterDirection.ReturnValue;
					using (SqlDataReader rd = cmd.ExecuteReader())
						Assert.False(rd.Read());
					Assert.Equal(DBNull.Value, cmd.Parameters["@ESITO"].Value);
					Assert.Equal(0, cmd.Parameters["@RET"].Value);

					var query = new SqlCommand("SELECT IDCONTO FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @CODPOSTAZIONE", cn);
					query.Parameters.AddWithValue("@CODPOSTAZIONE", "COMM000012");
					Assert.Equal(12, query.ExecuteScalar());
					Assert.Equal(-1, new SqlCommand("DELETE PRECONTIEMESSI_CONTI WHERE ID = 12", cn).ExecuteNonQuery());
				}

			List<JObject> journal = Journal().Where(e => (string)e["type"] != "login").ToList();
			Assert.Equal(new[] { "rpc", "rpc", "batch", "rpc", "rpc", "batch" }, journal.Select(e => (string)e["type"]));
			JObject text = journal[1];
			Assert.Equal("SELECT.CONTISCONTRINO", (string)text["key"]);
			Assert.Equal("COMM000012", (string)text["params"].Single()["value"]);
			Assert.Equal("DELETE.PRECONTIEMESSI_CONTI", (string)journal[2]["key"]);
			Assert.Equal(JTokenType.Null, journal[2]["file"].Type);
		}
	}
}
