/*
 * Exercises the NormeNo card managers against StandInReader, a process-wide static reader whose
 * card the tests insert, remove and inspect directly. Each test resets the reader in the
 * constructor and starts a manager through Start, which queues the manager's events before it
 * runs. It then takes the expected events in order with Events.Next. Writes go through the manager
 * while the card stays in the reader. Reinsert then removes and reinserts the same card object, so
 * the manager reads it afresh and raises a new inserted event carrying what was written. Dispose
 * stops every started manager before clearing the reader.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Linq;
using NormeNo;
using PelraLin.Kernel.BE;
using Xunit;
using ValidationTypes = NormeNo.ZenderixCardAdvancedManager.ValidationTypes;

namespace CSharp.Tests
{
	/// <summary>
	/// 002_NormeNo's card managers on the stand-in reader (stubs/SmartCardReader). The reader is one
	/// for the whole process, so every test class that uses it joins this collection.
	/// </summary>
	[CollectionDefinition(Name, DisableParallelization = true)]
	public class SmartCardReaderCollection
	{
		/// <summary>
		/// xUnit runs the tests of every class naming this collection one at a time, which they
		/// need because they all drive the same static reader.
		/// </summary>
		public const string Name = "SmartCardReader";
	}

	[Collection(SmartCardReaderCollection.Name)]
	public class CardsTests : IDisposable
	{
		/// <summary>
		/// Access codes passed to Advanced in the order Virgin, Callania, Plant; tests compare
		/// StandInCard.Code with them to tell which one a call left on the card.
		/// </summary>
		private static readonly byte[] Virgin = { 0xFF, 0xFF, 0xFF };
		private static readonly byte[] Plant = { 0x12, 0x34, 0x56 };
		private static readonly byte[] Callania = { 0x65, 0x43, 0x21 };

		/// <summary>
		/// Every manager started through Start is kept here, so Dispose stops it even when an
		/// assertion failed halfway through a test.
		/// </summary>
		private readonly List<ZenderixCardManager> _managers = new List<ZenderixCardManager>();

		public CardsTests()
		{
			// Undoes whatever an earlier test left on the shared reader: CardFile null, reader
			// attached, no card present.
			StandInReader.CardFile = null;
			StandInReader.Attached = true;
			StandInReader.Remove();
		}

		public void Dispose()
		{
			// Managers are stopped before the final Remove;
			// StartAndStop_ReportCardInsertedAndRemoved shows a stopped manager reports nothing,
			// so this removal raises no event.
			foreach (ZenderixCardManager m in _managers)
				m.Stop();
			StandInReader.Remove();
		}

		/// <summary>The manager's events, in the order they come, for the test to take one by one.</summary>
		private class Events
		{
			/// <summary>
			/// BlockingCollection lets the manager's event threads add while the test thread waits
			/// in Next.
			/// </summary>
			private readonly BlockingCollection<EventArgs> _queue = new BlockingCollection<EventArgs>();

			public Events(ZenderixCardManager m)
			{
				m.SmartCardInserted += (s, e) => _queue.Add(e);
				m.SmartCardRemoved += (s, e) => _queue.Add(e);
				m.SmartCardError += (s, e) => _queue.Add(e);
				// Only the advanced manager has SmartCardAdvancedInserted; a plain manager gets
				// the three base events only.
				ZenderixCardAdvancedManager a = m as ZenderixCardAdvancedManager;
				if (a != null)
					a.SmartCardAdvancedInserted += (s, e) => _queue.Add(e);
			}

			/// <summary>
			/// Waits up to 10 seconds for the next event. An ErrorEventArgs fails with its
			/// exception text rather than a bare type mismatch, and any other wrong type fails in
			/// Assert.IsType.
			/// </summary>
			public T Next<T>() where T : EventArgs
			{
				EventArgs e;
				Assert.True(_queue.TryTake(out e, TimeSpan.FromSeconds(10)), "no " + typeof(T).Name + " event");
				System.IO.ErrorEventArgs error = e as System.IO.ErrorEventArgs;
				Assert.True(error == null, error == null ? null : error.GetException().ToString());
				return Assert.IsType<T>(e);
			}

			public bool Any()
			{
				// Count only sees events already queued; callers that check for the absence of
				// events wait first.
				return _queue.Count > 0;
			}
		}

		private Events Start(ZenderixCardManager m)
		{
			// Registered before Start so Dispose stops it even if Start throws.
			_managers.Add(m);
			// Handlers are attached before Start, so the inserted event for a card already in the
			// reader is queued whenever the manager raises it.
			Events events = new Events(m);
			m.Start();
			return events;
		}

		private static ZenderixCardAdvancedManager Advanced(ZenderixCardManager.SmartCardType type, bool mad)
		{
			// mad chooses whether the manager uses its MadManager; the two nulls are passed
			// through unchanged by every test.
			return new ZenderixCardAdvancedManager(type, mad, null, null, Virgin, Callania, Plant);
		}

		/// <summary>A user card written field by field after its layout, with an amount of 12.50.</summary>
		private static Dictionary<string, string> UserCard(SmartCardDescriptor d)
		{
			Dictionary<string, string> infos = d.CreateInfoContainer();
			infos[SmartCardDescriptor.PlantCodeFieldName] = "0001234";
			infos[SmartCardDescriptor.PlantFinalFieldName] = "0007";
			infos[SmartCardDescriptor.CardNumberFieldName] = "00000042";
			// NeverExpiresDateValue keeps the card valid regardless of the date the test runs.
			infos[SmartCardDescriptor.ExpirationDateFieldName] = SmartCardDescriptor.SmartCardFieldDescriptor.NeverExpiresDateValue();
			infos[SmartCardDescriptor.AvailableAmountFieldName1] = "12.50";
			return infos;
		}

		private static void Reinsert(Events events)
		{
			// The same StandInCard object goes back in, so the memory and code the manager just
			// wrote are what it reads next.
			StandInCard card = StandInReader.Card;
			StandInReader.Remove();
			// Waiting for the removal first guarantees the next event taken is the inserted event
			// for the reinserted card, not a stale one.
			events.Next<ZenderixCardManager.SmartCardRemovedEventArgs>();
			StandInReader.Insert(card);
		}

		[Fact]
		public void StartAndStop_ReportCardInsertedAndRemoved()
		{
			StandInReader.InsertBlankCard(StandInCardKind.SLE4442);
			ZenderixCardManager m = new ZenderixCardManager(ZenderixCardManager.SmartCardType.Chip, false, null, null, Virgin);
			Events events = Start(m);
			Assert.True(m.CardManagerWorking);

			ZenderixCardManager.SmartCardInsertedEventArgs first = events.Next<ZenderixCardManager.SmartCardInsertedEventArgs>();
			// A blank SLE4442 opened with the Virgin code reports both virgin and validated.
			Assert.True(first.IsVirginCard && first.IsPscValidated);
			// The whole content read from the blank SLE4442 is 224 bytes long.
			Assert.Equal(224, first.CardContent.Length);

			StandInReader.Remove();
			events.Next<ZenderixCardManager.SmartCardRemovedEventArgs>();
			StandInReader.InsertBlankCard(StandInCardKind.SLE4442);
			Assert.True(events.Next<ZenderixCardManager.SmartCardInsertedEventArgs>().IsVirginCard);

			m.Stop();
			Assert.False(m.CardManagerWorking);
			StandInReader.Remove();
			// Gives a manager that still watched the reader time to report this removal; with none
			// in the queue afterwards, Stop is shown to have ended reporting.
			System.Threading.Thread.Sleep(600);
			Assert.False(events.Any());
		}

		[Fact]
		public void Start_WithoutReader_Throws()
		{
			StandInReader.Attached = false;
			// With the reader detached, Start throws for the RFID type as well as for chip cards.
			ZenderixCardManager m = new ZenderixCardManager(ZenderixCardManager.SmartCardType.RFID, false, null, null, Virgin);
			Assert.ThrowsAny<ZenderixCardManager.ZenderixCardManagerException>(() => m.Start());
		}

		[Fact]
		public void Start_AfterAStartWithoutReader_StartsOnceTheReaderIsThere()
		{
			StandInReader.Attached = false;
			ZenderixCardManager m = new ZenderixCardManager(ZenderixCardManager.SmartCardType.Chip, false, null, null, Virgin);
			// A failed Start must leave CardManagerWorking false, so the later Start is not
			// refused as a second start.
			Assert.ThrowsAny<ZenderixCardManager.ZenderixCardManagerException>(() => m.Start());
			Assert.False(m.CardManagerWorking);

			StandInReader.Attached = true;
			StandInReader.InsertBlankCard(StandInCardKind.SLE4442);
			Events events = Start(m);
			Assert.True(events.Next<ZenderixCardManager.SmartCardInsertedEventArgs>().IsVirginCard);
		}

		[Fact]
		public void WriteByLayout_ReadsBackAsPlantCardOfThatType()
		{
			StandInReader.InsertBlankCard(StandInCardKind.SLE4442);
			ZenderixCardAdvancedManager m = Advanced(ZenderixCardManager.SmartCardType.SLE4442, false);
			Events events = Start(m);
			Assert.Equal(ValidationTypes.VirginCard, events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>().Validation);

			// The card's code changes to Plant before the write; the reread then validates it as a
			// plant card.
			m.ChangePscFromPscVirginToPlant();
			// EldeRa's name for the user card: the same kind, so the same full layout.
			SmartCardDescriptor layout = SmartCardDescriptor.GetCardDescriptor(CardTypes.AnonymousUser);
			// The returned bytes are the full image written, one run of each field at its layout
			// size, so their length is the sum of the field sizes.
			byte[] written = m.WriteWholeContentOfCard(layout, UserCard(layout), false);
			Assert.Equal(layout.Sum(f => f.Size), written.Length);

			Reinsert(events);
			ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs e = events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>();
			Assert.True(e.IsPelraLinCard);
			Assert.Equal(ValidationTypes.PlantCard, e.Validation);
			// Written with the AnonymousUser layout yet read back as ForUser, with the same number
			// of fields.
			Assert.Equal(CardTypes.ForUser, e.Descriptor.CardType);
			Assert.Equal(layout.Count, e.Descriptor.Count);
			Assert.Equal(12.50m, e.Descriptor.GetFieldDescriptor(SmartCardDescriptor.AvailableAmountFieldName1).ExtractDecimalFieldValue(e.CardContent));
			Assert.Equal(42, e.Descriptor.GetFieldDescriptor(SmartCardDescriptor.CardNumberFieldName).ExtractIntegerFieldValue(e.CardContent));
		}

		[Fact]
		public void WriteByLayout_TowelConfigCard_ReadsBackAsThatTypeWithItsContent()
		{
			StandInReader.InsertBlankCard(StandInCardKind.SLE4442);
			ZenderixCardAdvancedManager m = Advanced(ZenderixCardManager.SmartCardType.SLE4442, false);
			Events events = Start(m);
			events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>();

			m.ChangePscFromPscVirginToPlant();
			SmartCardDescriptor layout = SmartCardDescriptor.GetCardDescriptor(CardTypes.ForTowelConfig);
			Dictionary<string, string> infos = layout.CreateInfoContainer();
			infos[SmartCardDescriptor.PlantCodeFieldName] = "0001234";
			infos[SmartCardDescriptor.PlantFinalFieldName] = "0007";
			infos[SmartCardDescriptor.CardNumberFieldName] = "00000043";
			infos[SmartCardDescriptor.ExpirationDateFieldName] = SmartCardDescriptor.SmartCardFieldDescriptor.NeverExpiresDateValue();
			// BlobLen "05" matches the five characters of "TOWEL", which ExtractTextFieldValue
			// returns unchanged.
			infos[SmartCardDescriptor.BlobLenFieldName] = "05";
			infos[SmartCardDescriptor.BlobContentFieldName] = "TOWEL";
			m.WriteWholeContentOfCard(layout, infos, false);

			Reinsert(events);
			ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs e = events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>();
			Assert.Equal(ValidationTypes.PlantCard, e.Validation);
			Assert.Equal(CardTypes.ForTowelConfig, e.Descriptor.CardType);
			Assert.Equal("TOWEL", e.Descriptor.GetFieldDescriptor(SmartCardDescriptor.BlobContentFieldName).ExtractTextFieldValue(e.CardContent));
		}

		[Fact]
		public void Wipe_LeavesAVirginCard()
		{
			// Starts as a plant card: the Plant code plus an ASCII marker at byte 32, enough for
			// the manager to validate it as PlantCard.
			StandInCard card = new StandInCard(StandInCardKind.SLE4442) { Code = (byte[])Plant.Clone() };
			System.Text.Encoding.ASCII.GetBytes("PelraLi000").CopyTo(card.Memory, 32);
			StandInReader.Insert(card);
			ZenderixCardAdvancedManager m = Advanced(ZenderixCardManager.SmartCardType.SLE4442, false);
			Events events = Start(m);
			Assert.Equal(ValidationTypes.PlantCard, events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>().Validation);

			// With first argument false the wipe fills the memory from byte 32 onwards with 0xFF
			// but keeps the Plant code.
			m.RemakeCardLikeVirgin(false, false);
			Assert.True(card.Memory.Skip(32).All(b => b == 0xFF));
			Assert.Equal(Plant, card.Code);

			Reinsert(events);
			ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs e = events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>();
			Assert.True(e.IsVirginCard);
			Assert.False(e.IsPelraLinCard);
		}

		[Fact]
		public void ChangeAccessCode_FromVirginToPlantAndBack()
		{
			StandInCard card = StandInReader.InsertBlankCard(StandInCardKind.SLE4442);
			ZenderixCardAdvancedManager m = Advanced(ZenderixCardManager.SmartCardType.SLE4442, false);
			Events events = Start(m);
			Assert.Equal(ValidationTypes.VirginCard, events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>().Validation);

			m.ChangePscFromPscVirginToPlant();
			Assert.Equal(Plant, card.Code);

			// With first argument true the code is set back to Virgin and the error counter ends
			// at 3.
			m.RemakeCardLikeVirgin(true, false);
			Assert.Equal(Virgin, card.Code);
			Assert.Equal(3, card.ErrorCounter);

			Reinsert(events);
			Assert.Equal(ValidationTypes.VirginCard, events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>().Validation);
		}

		[Fact]
		public void ChangeAccessCode_FromVirgin_IsRefusedOnAPlantCard()
		{
			StandInCard card = new StandInCard(StandInCardKind.SLE4442) { Code = (byte[])Plant.Clone() };
			StandInReader.Insert(card);
			ZenderixCardAdvancedManager m = Advanced(ZenderixCardManager.SmartCardType.SLE4442, false);
			Events events = Start(m);
			events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>();

			// The card is not opened with the Virgin code, so the call must leave the code as
			// Plant; it must also return without throwing, or the test fails.
			m.ChangePscFromPscVirgin(Callania);
			Assert.Equal(Plant, card.Code);
		}

		[Fact]
		public void ThirdPartyIdentification_WrittenAndReadBack()
		{
			StandInCard card = StandInReader.InsertBlankCard(StandInCardKind.Mifare1K);
			ZenderixCardManager m = new ZenderixCardManager(ZenderixCardManager.SmartCardType.RFID, false, null, null, Virgin);
			Events events = Start(m);
			ZenderixCardManager.SmartCardInsertedEventArgs e = events.Next<ZenderixCardManager.SmartCardInsertedEventArgs>();
			Assert.True(e.IsVirginCard && e.IsPscValidated);

			// A blank Mifare card has no identification, read as an empty string.
			Assert.Equal(string.Empty, m.ReadCardIdentificationFor3rdPart());
			m.WriteCardIdentificationFor3rdPart("7", 42);
			// Worked example: plant final "7" is padded to four digits ("0007") and card number 42
			// to eight ("00000042"), giving "000700000042".
			Assert.Equal("000700000042", m.ReadCardIdentificationFor3rdPart());
			// Block 1 holds the 12 digits and four trailing spaces, 16 bytes in all.
			Assert.Equal("000700000042    ", System.Text.Encoding.ASCII.GetString(card.ReadBlock(1)));
			// Writing the identification raises no event.
			Assert.False(events.Any());
		}

		[Fact]
		public void Mad_CreatedWrittenReadAndCodeChecked()
		{
			StandInCard card = StandInReader.InsertBlankCard(StandInCardKind.Mifare1K);
			ZenderixCardAdvancedManager m = Advanced(ZenderixCardManager.SmartCardType.RFID, true);
			Events events = Start(m);
			ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs e = events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>();
			Assert.Equal(ValidationTypes.VirginCard, e.Validation);
			Assert.False(e.IsMadCard);

			SmartCardDescriptor layout = SmartCardDescriptor.GetCardDescriptor(CardTypes.ForUser);
			// IsMadCard is false on the blank card, and the write itself leaves a MAD on it, as
			// IsMadCard then confirms.
			m.WriteWholeContentOfCard(layout, UserCard(layout), e.IsMadCard);
			Assert.True(m.MadManager.IsMadCard());
			// The test checks two bytes of block 1, at offsets 2 and 3, after the MAD is written.
			Assert.Equal(new byte[] { 0x01, 0x60 }, card.ReadBlock(1).Skip(2).Take(2).ToArray());

			m.ChangePscFromPscVirginToPlant();
			// After the code change, MadManager accepts Plant and no longer Virgin.
			Assert.True(m.MadManager.CheckPsc(Plant));
			Assert.False(m.MadManager.CheckPsc(Virgin));

			Reinsert(events);
			e = events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>();
			Assert.True(e.IsMadCard && e.IsPscValidated && e.IsPelraLinCard);
			Assert.Equal(ValidationTypes.PlantCard, e.Validation);
			Assert.Equal(12.50m, e.Descriptor.GetFieldDescriptor(SmartCardDescriptor.AvailableAmountFieldName1).ExtractDecimalFieldValue(e.CardContent));
		}

		[Fact]
		public void Mad_AccessCodeOfThreeBytes_BecomesTheKeyTheCardIsReadWith()
		{
			StandInReader.InsertBlankCard(StandInCardKind.Mifare1K);
			ZenderixCardAdvancedManager m = Advanced(ZenderixCardManager.SmartCardType.RFID, true);
			Events events = Start(m);
			ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs e = events.Next<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>();
			SmartCardDescriptor layout = SmartCardDescriptor.GetCardDescriptor(CardTypes.ForUser);
			m.WriteWholeContentOfCard(layout, UserCard(layout), e.IsMadCard);

			// ChangePscFromPscVirgin takes any three-byte code; MadManager then reads the card
			// with it and validates.
			m.ChangePscFromPscVirgin(Callania);
			bool validated;
			m.MadManager.ReadCard(out validated);
			Assert.True(validated);
			Assert.True(m.MadManager.CheckPsc(Callania));
		}
	}
}
