/*
 * Runs MoneyCardManager and the MasterBLL, MovementsBLL and security data-adapter classes over
 * System.Data.SqlClient against SqlServerStandIn.exe, a separate process. That process is started
 * per test with a fresh temp folder and its port is read from its first output line. The process
 * answers each statement from a JSON file in that folder named after the statement's verb and
 * table, such as SELECT.CARDS.json, and it records every call it receives in journal.jsonl. Tests
 * write those answer files with Data or BrowseModeData before the code under test queries them.
 * They then check what was sent with Calls and Inserted. Card events go into one queue that Next
 * drains while pumping window messages, and Dispose stops the managers, kills the process and
 * deletes the folder.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using EldeRa;
using EldeRa.BusinessLayer.Master;
using EldeRa.BusinessLayer.Movements;
using EldeRa.DataLayer;
using EldeRa.DataLayer.Security;
using NormeNo;
using Newtonsoft.Json.Linq;
using PelraLin.Kernel.BE;
using Xunit;

namespace CSharp.Tests
{
	/// <summary>
	/// 005_EldeRa's MoneyCardManager as Retail's DISPOSITIVO_CALLANIACardManager drives it: the
	/// SqlClient provider against the SQL Server stand-in (its own process, answering from a temp
	/// data folder) and the stand-in card reader. Its form marshals the card events to the test
	/// thread, which pumps messages while it waits (run under Xvfb).
	/// </summary>
	[Collection(SmartCardReaderCollection.Name)]
	public class EldeRaTests : IDisposable
	{
		/// <summary>
		/// Writes go through SqlCommandBuilder, which needs the base table and key columns of its
		/// schema query (browse mode: TABNAME and COLINFO); the SQL Server stand-in does not send
		/// them yet. null runs the tests that write.
		/// </summary>

		private const string PlantCode = "1234567";
		/// <summary>
		/// Used as both plant final arguments of every create and update call, and read back as the
		/// card's PlantFinal.
		/// </summary>
		private const string PlantFinal = "0001";
		private static readonly DateTime Expiry = new DateTime(2030, 6, 30);
		/// <summary>
		/// Start of the daily time window; Midnight.AddMinutes(1439) is 23:59 the same day, the end
		/// of the window passed with it.
		/// </summary>
		private static readonly DateTime Midnight = DateTime.Today;

		/// <summary>
		/// A new folder per test instance, so answer files and the journal never mix between tests.
		/// </summary>
		private readonly string _folder = Path.Combine(Path.GetTempPath(), "EldeRa-" + Guid.NewGuid().ToString("N"));
		private readonly Process _server;
		private readonly string _cns;
		private readonly BlockingCollection<EventArgs> _events = new BlockingCollection<EventArgs>();
		private readonly List<MoneyCardManager> _managers = new List<MoneyCardManager>();

		public EldeRaTests()
		{
			StandInReader.CardFile = null;
			StandInReader.Attached = true;
			StandInReader.Remove();

			Directory.CreateDirectory(_folder);
			// The executable is looked for next to the test assembly, resolved from its CodeBase
			// URI to a local path.
			string exe = Path.Combine(Path.GetDirectoryName(new Uri(typeof(EldeRaTests).Assembly.CodeBase).LocalPath), "SqlServerStandIn.exe");
			// Under Mono the executable is launched through the mono command with its path as the
			// first argument.
			bool mono = Type.GetType("Mono.Runtime") != null;
			string args = "0 \"" + _folder + "\"";
			_server = Process.Start(new ProcessStartInfo(mono ? "mono" : exe, mono ? "\"" + exe + "\" " + args : args)
			{
				UseShellExecute = false,
				RedirectStandardOutput = true,
			});
			// The server writes one line once it is listening; the port is taken from it, not
			// fixed.
			Task<string> line = _server.StandardOutput.ReadLineAsync();
			Assert.True(line.Wait(TimeSpan.FromSeconds(30)), "the stand-in did not start");
			_cns = "Data Source=127.0.0.1," + line.Result.Substring(line.Result.LastIndexOf(':') + 1) + ";Initial Catalog=PELRALIN;User ID=sa;Password=x";

			// Default customer answer, with only name and type per column, for tests that never
			// call BrowseModeData; BrowseModeData overwrites this file.
			Data("SELECT.CUSTOMERS", @"{ ""results"": [ { ""columns"": [""CustomerID:int"", ""CustomerCode:nvarchar(20)"", ""Surname:nvarchar(50)"", ""FirstName:nvarchar(50)"", ""Enabled:bit""],
				""rows"": [ [7, ""C007"", ""Rossi"", ""Anna"", true] ] } ] }");
		}

		public void Dispose()
		{
			// The managers are stopped and the card removed before the server is killed, and the
			// folder is deleted last.
			foreach (MoneyCardManager m in _managers)
				m.Stop();
			StandInReader.Remove();
			if (!_server.HasExited) _server.Kill();
			_server.Dispose();
			Directory.Delete(_folder, true);
		}

		/// <summary>
		/// The tables EldeRa writes, with the key and identity columns SqlCommandBuilder asks for:
		/// the card counter 41, customer 7 (C007), no cards, no movements, and 501 as the identity
		/// of each insert (select @@IDENTITY).
		/// </summary>
		private void BrowseModeData()
		{
			// CardsCounter at 41 is why each created card gets ID 42 and the counter is updated to
			// "42". The file never changes, so a second card created in the same test gets 42 as
			// well.
			Data("SELECT.SYSTEMSETTINGS", @"{ ""results"": [ { ""columns"": [""SystemSettingEntry:nvarchar(50) key"", ""SystemSettingValue:nvarchar(255)""],
				""rows"": [ [""CardsCounter"", ""41""] ] } ] }");
			Data("SELECT.CUSTOMERS", @"{ ""results"": [ { ""columns"": [""CustomerID:int identity key"", ""CustomerCode:nvarchar(20)"", ""Surname:nvarchar(50)"", ""FirstName:nvarchar(50)"", ""Enabled:bit""],
				""rows"": [ [7, ""C007"", ""Rossi"", ""Anna"", true] ] } ] }");
			// Columns but no rows: no card exists until the tests create one.
			Data("SELECT.CARDS", @"{ ""results"": [ { ""columns"": [""CardID:int key"", ""CardTypology:int"", ""Enabled:bit"", ""Blacklisted:bit"", ""ExpireDate:datetime"",
				""CustomerID:int"", ""UserID:int"", ""PreloadedAmount:decimal(18,2)"", ""MaxMontlyAmount:decimal(18,2)"", ""MaxAmountAvailable:decimal(18,2)"", ""Amount:decimal(18,2)"",
				""Caution:decimal(18,2)"", ""TableNumber:nvarchar(20)"", ""PlantFinal:nvarchar(4) key""] } ] }");
			Data("SELECT.AMOUNTSMOVEMENTS", @"{ ""results"": [ { ""columns"": [""AmountsMovementID:int identity key"", ""MovementDate:datetime"", ""DispenserCode:smallint"",
				""PlantFinal:nvarchar(4)"", ""TapPosition:smallint"", ""CardID:int"", ""CardTypology:int"", ""CardPlantFinal:nvarchar(4)"", ""Amount:decimal(18,2)"", ""Volume:int"",
				""Reason:int"", ""WineID:int"", ""Note:nvarchar(255)"", ""BottleTransactionID:int"", ""Cost:decimal(18,2)""] } ] }");
			// select @@IDENTITY after an insert
			Data("SELECT", @"{ ""results"": [ { ""columns"": [""ID:numeric(38,0)""], ""rows"": [ [501] ] } ] }");
		}

		private void Data(string key, string json)
		{
			// Answers are read from the file when a call arrives, so writing or deleting a file
			// between calls changes later answers.
			File.WriteAllText(Path.Combine(_folder, key + ".json"), json);
		}

		/// <summary>The calls the stand-in received with this key, oldest first.</summary>
		private List<JObject> Calls(string key)
		{
			// Each journal line is one JSON object with the call's key, text and params. Keys are
			// compared ignoring case, so "SELECT.SystemSettings" finds calls logged under any
			// casing.
			return File.ReadAllLines(Path.Combine(_folder, "journal.jsonl")).Select(JObject.Parse)
				.Where(e => string.Equals((string)e["key"], key, StringComparison.OrdinalIgnoreCase)).ToList();
		}

		/// <summary>Column and value of each INSERT that SqlCommandBuilder sent for the table.</summary>
		private List<Dictionary<string, JToken>> Inserted(string table)
		{
			return Calls("INSERT." + table).Select(call =>
			{
				// Takes the column list between the parentheses before VALUES and strips the
				// brackets. With "([CardTypology], [Enabled]) VALUES (@p1, @p2)", CardTypology
				// pairs with the first parameter value and Enabled with the second.
				string[] columns = Regex.Match((string)call["text"], @"\(([^)]*)\) VALUES").Groups[1].Value.Split(',')
					.Select(c => c.Trim().Trim('[', ']')).ToArray();
				JToken[] values = call["params"].Select(p => p["value"]).ToArray();
				return columns.Select((c, i) => new { c, v = values[i] }).ToDictionary(x => x.c, x => x.v);
			}).ToList();
		}

		/// <summary>A blank card as Callania hands them out: access code 00 00 00.</summary>
		private static StandInCard InsertBlankCard()
		{
			// ClearCard is expected to leave exactly this code on the card.
			StandInCard card = new StandInCard(StandInCardKind.SLE4442) { Code = new byte[3] };
			StandInReader.Insert(card);
			return card;
		}

		/// <summary>Initialize and Start as Retail's Inizializza does: chip card (0), no MAD.</summary>
		private MoneyCardManager Start(string plantCode)
		{
			MoneyCardManager m = new MoneyCardManager();
			// Handlers go on before Initialize and Start, so the first inserted event is queued.
			m.SmartCardAdvancedInserted += e => _events.Add(e);
			m.SmartCardRemoved += e => _events.Add(e);
			m.SmartCardError += e => _events.Add(e);
			// With plantCode null, the first SystemSettings query asks for PlantCode, which
			// InitializeAndStart_ReadThePlantCodeAndReportABlankCard checks.
			m.Initialize("System.Data.SqlClient", _cns, (SmartCardType)0, false, plantCode);
			m.Start();
			_managers.Add(m);
			return m;
		}

		/// <summary>Retail's reset after each write: Stop and Start, which reads the card again.</summary>
		private SmartCardAdvancedInsertedEventArgs Restart(MoneyCardManager m)
		{
			m.Stop();
			// Start reads the card again and raises a fresh inserted event with what the last
			// write left.
			m.Start();
			return Next<SmartCardAdvancedInsertedEventArgs>();
		}

		private T Next<T>() where T : EventArgs
		{
			EventArgs e;
			Stopwatch watch = Stopwatch.StartNew();
			// TryTake without a timeout never blocks. Application.DoEvents lets the manager's form
			// deliver events it marshals to this thread, and the 15-second check ends the wait.
			while (!_events.TryTake(out e))
			{
				Assert.True(watch.Elapsed < TimeSpan.FromSeconds(15), "no " + typeof(T).Name + " event");
				Application.DoEvents();
				Thread.Sleep(20);
			}
			SmartCardErrorEventArgs error = e as SmartCardErrorEventArgs;
			// An error event fails the test with its type and message instead of a type mismatch.
			Assert.True(error == null, error == null ? null : error.ExceptionTypeName + ": " + error.ExceptionMessage);
			return Assert.IsType<T>(e);
		}

		/// <summary>A blank card made into a card of the customer with code C007, read back.</summary>
		private SmartCardAdvancedInsertedEventArgs CreateCard(MoneyCardManager m, bool vip, double amount)
		{
			// A card left by an earlier CreateCard is removed, and its removal event taken, so the
			// next inserted event is the blank card's.
			if (StandInReader.Card != null)
			{
				StandInReader.Remove();
				Next<SmartCardRemovedEventArgs>();
			}
			InsertBlankCard();
			Assert.Equal(ValidationTypes.BlankCardInserted, Next<SmartCardAdvancedInsertedEventArgs>().Validation);
			// The VIP path adds 250, read back as MaxAmountAvailable; both paths tie the card to
			// customer code C007.
			int cardID = vip
				? m.CreateVipCardWithCustomerCode(PlantFinal, PlantFinal, Expiry, amount, "", "", 250, "C007", false, Midnight, Midnight.AddMinutes(1439))
				: m.CreateFidelityCardWithCustomerCode(PlantFinal, PlantFinal, Expiry, amount, "", "", "C007", false, Midnight, Midnight.AddMinutes(1439));
			// 42 is the counter 41 from BrowseModeData plus one.
			Assert.Equal(42, cardID);
			return Restart(m);
		}

		[Fact]
		public void InitializeAndStart_ReadThePlantCodeAndReportABlankCard()
		{
			Data("SELECT.SYSTEMSETTINGS", @"{ ""results"": [ { ""columns"": [""SystemSettingEntry"", ""SystemSettingValue""], ""rows"": [ [""PlantCode"", """ + PlantCode + @"""] ] } ] }");
			InsertBlankCard();
			MoneyCardManager m = Start(null);

			SmartCardAdvancedInsertedEventArgs e = Next<SmartCardAdvancedInsertedEventArgs>();
			Assert.Equal(ValidationTypes.BlankCardInserted, e.Validation);
			Assert.True(e.IsVirginCard);
			Assert.Equal(CardType.None, e.CardType);
			Assert.Equal("PlantCode", (string)Calls("SELECT.SystemSettings").First()["params"][0]["value"]);

			StandInReader.Remove();
			Next<SmartCardRemovedEventArgs>();
		}

		[Fact]
		public void UpdateOnABlankCard_ThrowsPlantCardRequired()
		{
			InsertBlankCard();
			MoneyCardManager m = Start(PlantCode);
			Next<SmartCardAdvancedInsertedEventArgs>();

			// The inserted card is blank, so the update is refused before anything is written.
			Assert.Throws<PlantCardRequiredException>(() => m.UpdateVipCard(PlantFinal, PlantFinal, Expiry, 10, "", "", 250, 7, false, Midnight, Midnight));
			StandInReader.Remove();
			Next<SmartCardRemovedEventArgs>();
			// With no card present ClearCard throws NoCardInsertedException.
			Assert.Throws<NoCardInsertedException>(() => m.ClearCard());
		}

		[Fact]
		public void CreateFidelityAndVipCards_ReadBackAsThoseCardsOfTheCustomer()
		{
			BrowseModeData();
			MoneyCardManager m = Start(PlantCode);

			SmartCardAdvancedInsertedEventArgs fidelity = CreateCard(m, false, 20);
			Assert.Equal(ValidationTypes.CardDataReaded, fidelity.Validation);
			Assert.Equal(CardType.FidelityCard, fidelity.CardType);
			Assert.Equal(42, fidelity.CardID);
			Assert.Equal(7, fidelity.CustomerID);
			Assert.Equal(20.0, fidelity.Amount);
			Assert.Equal(Expiry, fidelity.ExpirationDate);
			Assert.Equal(PlantFinal, fidelity.PlantFinal);
			// GetCustomerCode maps customer ID 7 back to C007 from the customers answer.
			Assert.Equal("C007", m.GetCustomerCode(fidelity.CustomerID));

			SmartCardAdvancedInsertedEventArgs vip = CreateCard(m, true, 0);
			Assert.Equal(ValidationTypes.CardDataReaded, vip.Validation);
			Assert.Equal(CardType.VipBox, vip.CardType);
			Assert.Equal(250.0, vip.MaxAmountAvailable);
			Assert.Equal(0.0, vip.Amount);

			List<Dictionary<string, JToken>> cards = Inserted("Cards");
			// The Cards inserts arrive in creation order, fidelity first and then VIP.
			Assert.Equal(new[] { (int)CardTypes.Fidelity, (int)CardTypes.VIP }, cards.Select(c => (int)c["CardTypology"]));
			Assert.All(cards, c => Assert.Equal(7, (int)c["CustomerID"]));
			// The first movement is the fidelity card's load of 20 under WriteCard.
			Dictionary<string, JToken> load = Inserted("AmountsMovements").First();
			Assert.Equal((int)AmountMovementReason.WriteCard, (int)load["Reason"]);
			Assert.Equal(20m, (decimal)load["Amount"]);
			// The counter is written back as "42" after the card ID is taken.
			Assert.Equal("42", (string)Calls("UPDATE.SystemSettings").First()["params"][0]["value"]);
		}

		[Fact]
		public void ServiceCardOfAUserNoLongerThere_ReadsBackWithTheUserCodeAndNoUser()
		{
			BrowseModeData();
			Data("SELECT.USERS", @"{ ""results"": [ { ""columns"": [""UserID:int"", ""UserCode:nvarchar(20)"", ""UserPassword:nvarchar(100)"", ""SystemUser:bit""],
				""rows"": [ [5, ""U005"", """", false] ] } ] }");
			MoneyCardManager m = Start(PlantCode);
			InsertBlankCard();
			Assert.Equal(ValidationTypes.BlankCardInserted, Next<SmartCardAdvancedInsertedEventArgs>().Validation);
			Assert.Equal(42, m.CreateServiceCard(PlantFinal, Expiry, 5));

			// With the USERS answer removed, the reread still yields code U005 from the card while
			// UserID comes back 0.
			File.Delete(Path.Combine(_folder, "SELECT.USERS.json"));
			SmartCardAdvancedInsertedEventArgs e = Restart(m);
			Assert.Equal(CardType.Service, e.CardType);
			Assert.Equal("U005", e.UserCode);
			Assert.Equal(0, e.UserID);
		}

		[Fact]
		public void UpdateVipCard_WritesTheNewBalance_AsPagacartaDoes()
		{
			BrowseModeData();
			MoneyCardManager m = Start(PlantCode);
			SmartCardAdvancedInsertedEventArgs vip = CreateCard(m, true, 0);

			m.UpdateVipCard(PlantFinal, PlantFinal, Expiry, 35.5, "", "", 250, vip.CustomerID, false, Midnight, Midnight.AddMinutes(1439));
			SmartCardAdvancedInsertedEventArgs e = Restart(m);
			Assert.Equal(CardType.VipBox, e.CardType);
			Assert.Equal(35.5, e.Amount);
			Assert.Equal(42, e.CardID);

			Dictionary<string, JToken> paid = Inserted("AmountsMovements").Last();
			Assert.Equal((int)CardTypes.VIP, (int)paid["CardTypology"]);
			// The balance of 35.5 is recorded as a movement of -35.5 with the VIP typology.
			Assert.Equal(-35.5m, (decimal)paid["Amount"]);
		}

		[Fact]
		public void ClearCard_LeavesABlankCardWithTheCallaniaCode()
		{
			BrowseModeData();
			MoneyCardManager m = Start(PlantCode);
			CreateCard(m, false, 20);

			m.ClearCard();
			// ClearCard leaves the same code InsertBlankCard gave the card, and the reread reports
			// a blank card.
			Assert.Equal(new byte[3], StandInReader.Card.Code);
			SmartCardAdvancedInsertedEventArgs e = Restart(m);
			Assert.Equal(ValidationTypes.BlankCardInserted, e.Validation);
			Assert.Equal(CardType.None, e.CardType);
		}

		[Fact]
		public void RefundCard_RecordsTheBalanceAndClearsTheCard()
		{
			BrowseModeData();
			MoneyCardManager m = Start(PlantCode);
			CreateCard(m, false, 20);

			m.RefundCard(PlantFinal);
			Dictionary<string, JToken> refund = Inserted("AmountsMovements").Last();
			Assert.Equal((int)AmountMovementReason.CardRefund, (int)refund["Reason"]);
			// The refund movement carries the full balance of 20 and card ID 42, and the card is
			// left blank.
			Assert.Equal(20m, (decimal)refund["Amount"]);
			Assert.Equal(42, (int)refund["CardID"]);
			Assert.Equal(ValidationTypes.BlankCardInserted, Restart(m).Validation);
		}

		[Fact]
		public void RefundCard_OfAVipCardWithABalance_IsRefused()
		{
			BrowseModeData();
			MoneyCardManager m = Start(PlantCode);
			CreateCard(m, true, 12);

			// The VIP card holding 12 is refused, no refund movement is written, and the reread
			// still shows 12.
			Assert.Throws<WrongCardTypeException>(() => m.RefundCard(PlantFinal));
			Assert.DoesNotContain(Inserted("AmountsMovements"), mv => (int)mv["Reason"] == (int)AmountMovementReason.CardRefund);
			Assert.Equal(12.0, Restart(m).Amount);
		}

		[Fact]
		public void MasterAndMovements_FillThroughSqlClient()
		{
			// No DispenserCode column in this answer, so the filled row holds null there.
			Data("SELECT.AMOUNTSMOVEMENTS", @"{ ""results"": [ { ""columns"": [""AmountsMovementID:int"", ""MovementDate:datetime"", ""CardID:int"", ""CardTypology:int"",
				""CardPlantFinal:nvarchar(4)"", ""Amount:decimal(18,2)"", ""Reason:int"", ""WineID:int"", ""Volume:int""],
				""rows"": [ [3, ""2025-01-02 10:00:00"", 42, 3, ""0001"", -4.50, 1, 9, 150] ] } ] }");
			using (MasterBLL master = new MasterBLL("System.Data.SqlClient", _cns))
			using (MasterDS ds = new MasterDS())
			{
				master.FillAllCustomers(ds);
				MasterDS.CustomersRow customer = ds.Customers.Single();
				Assert.Equal("C007", customer.CustomerCode);
				Assert.Equal("Anna Rossi", customer.FirstNameAndSurname);
			}
			using (MovementsBLL movements = new MovementsBLL("System.Data.SqlClient", _cns))
			using (MovementsDS ds = new MovementsDS())
			{
				movements.FillAmountsMovementsByCardID(ds, 42);
				MovementsDS.AmountsMovementsRow row = ds.AmountsMovements.Single();
				Assert.Equal(-4.50m, row.Amount);
				Assert.Equal(150, row.Volume);
				Assert.True(row.IsDispenserCodeNull());
			}
			// The card ID 42 reaches the server as the first parameter of the movements query.
			Assert.Equal(42, (int)Calls("SELECT.AmountsMovements").Single()["params"][0]["value"]);
		}

		[Fact]
		public void MasterAndMovements_UpdateThroughSqlClient_TakeTheNewIdentity()
		{
			BrowseModeData();
			using (MasterBLL master = new MasterBLL("System.Data.SqlClient", _cns))
			using (MasterDS ds = new MasterDS())
			{
				MasterDS.CustomersRow customer = ds.Customers.NewCustomersRow();
				customer.CustomerCode = "C008";
				customer.Surname = "Bianchi";
				customer.FirstName = "Luca";
				customer.Enabled = true;
				ds.Customers.AddCustomersRow(customer);
				master.UpdateCustomers(ds);
				// The identity 501 from the bare SELECT answer replaces the new row's key, and the
				// row ends Unchanged.
				Assert.Equal(501, customer.CustomerID);
				Assert.Equal(System.Data.DataRowState.Unchanged, customer.RowState);
			}
			Assert.Equal("C008", (string)Inserted("Customers").Single()["CustomerCode"]);
			JObject replicate = Calls("UPDATE.Customers").Single();
			// An UPDATE of Customers follows the insert, with 501 as its last parameter.
			Assert.Equal(501, (int)replicate["params"].Last()["value"]);

			using (MovementsBLL movements = new MovementsBLL("System.Data.SqlClient", _cns))
				movements.AddAmountMovement(new DateTime(2025, 1, 2), 42, (int)CardTypes.Fidelity, PlantFinal, 5m, AmountMovementReason.Caution);
			Dictionary<string, JToken> caution = Inserted("AmountsMovements").Single();
			Assert.Equal((int)AmountMovementReason.Deposit, (int)caution["Reason"]);
			Assert.Equal(JTokenType.Null, caution["Note"].Type);
		}

		[Fact]
		public void UpdateUsersThroughSqlClient_AnInsertTheServerRefuses_IsReported()
		{
			BrowseModeData();
			Data("SELECT.USERS", @"{ ""results"": [ { ""columns"": [""UserID:int identity key"", ""UserCode:nvarchar(20)"", ""UserPassword:nvarchar(100)"", ""SystemUser:bit"", ""SWAccessLevelID:int""] } ] }");
			// The server answers this insert with an error naming the constraint.
			Data("INSERT.USERS", @"{ ""error"": ""Violation of UNIQUE KEY constraint 'UQ_Users_UserCode'."" }");
			using (SqlConnection connection = new SqlConnection(_cns))
			using (SecurityDS ds = new SecurityDS())
			{
				connection.Open();
				SecurityDS.UsersRow user = (SecurityDS.UsersRow)ds.Users.NewRow();
				user.UserCode = "U005";
				user.UserPassword = "";
				user.SystemUser = false;
				ds.Users.Rows.Add(user);
				// The failure surfaces as ExceptionDAL with the server's message, and the row
				// keeps its Added state.
				ExceptionDAL error = Assert.Throws<ExceptionDAL>(() => SecurityDataAdapter.Create(connection, null).UpdateUsers(ds));
				Assert.Contains("UQ_Users_UserCode", error.Message);
				Assert.Equal(System.Data.DataRowState.Added, user.RowState);
			}
		}
	}
}
