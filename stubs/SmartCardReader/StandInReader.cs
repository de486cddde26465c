// Stand-in for the card reader device: one SCM SDI010 dual reader with a contact slot (for SLE4442
// chip cards) and a contactless slot (for Mifare cards), holding at most one card (StandInCard).
// A test inserts, removes or loads the card with Insert/Remove; a run of the program can point the
// environment variable SMARTCARD_STANDIN_CARD (or CardFile) at a card file: the card is in the
// reader while that file exists, and what is written to the card goes back to the file.
namespace NormeNo
{
    using System;
    using System.IO;

    public static class StandInReader
    {
        public const string ContactReaderName = "SCM Microsystems Inc. SDI010 Smart Card Reader 0";
        public const string ContactlessReaderName = "SCM Microsystems Inc. SDI010 Contactless Reader 0";

        internal static readonly object Sync = new object();
        private static StandInCard _card;
        private static int _insertion;
        private static int _contactEvents;
        private static int _contactlessEvents;

        static StandInReader()
        {
            Attached = true;
            CardFile = Environment.GetEnvironmentVariable("SMARTCARD_STANDIN_CARD");
        }

        /// <summary>False makes the reader absent from the list of readers.</summary>
        public static bool Attached { get; set; }

        /// <summary>File that holds the card of a run (see the top of this file); null for none.</summary>
        public static string CardFile { get; set; }

        /// <summary>The card in the reader, or null.</summary>
        public static StandInCard Card
        {
            get { lock (Sync) { SyncWithCardFile(); return _card; } }
        }

        /// <summary>Count of insertions so far; a connection holds the one it was made on.</summary>
        internal static int Insertion
        {
            get { return _insertion; }
        }

        public static StandInCard InsertBlankCard(StandInCardKind kind)
        {
            StandInCard card = new StandInCard(kind);
            Insert(card);
            return card;
        }

        /// <summary>Puts the card in the reader, taking out the one there first.</summary>
        public static void Insert(StandInCard card)
        {
            lock (Sync)
            {
                Remove();
                _card = card;
                _insertion++;
                CountEvent(card);
            }
        }

        public static void Remove()
        {
            lock (Sync)
            {
                if (_card != null)
                {
                    CountEvent(_card);
                    _card = null;
                }
            }
        }

        /// <summary>The card in the named slot, or null when that slot is empty.</summary>
        internal static StandInCard CardIn(string readerName)
        {
            SyncWithCardFile();
            if (_card == null)
            {
                return null;
            }
            bool contact = _card.Kind == StandInCardKind.SLE4442;
            return (contact ? ContactReaderName : ContactlessReaderName) == readerName ? _card : null;
        }

        internal static bool IsReader(string readerName)
        {
            return Attached && (readerName == ContactReaderName || readerName == ContactlessReaderName);
        }

        /// <summary>Insertions and removals seen by the named slot.</summary>
        internal static int EventCount(string readerName)
        {
            return readerName == ContactReaderName ? _contactEvents : _contactlessEvents;
        }

        /// <summary>Keeps the card file up to date after the card was written.</summary>
        internal static void CardChanged(StandInCard card)
        {
            if (CardFile != null && card == _card)
            {
                card.Save(CardFile);
            }
        }

        private static void CountEvent(StandInCard card)
        {
            if (card.Kind == StandInCardKind.SLE4442)
            {
                _contactEvents++;
            }
            else
            {
                _contactlessEvents++;
            }
        }

        private static void SyncWithCardFile()
        {
            if (CardFile == null)
            {
                return;
            }
            bool present = File.Exists(CardFile);
            if (present && _card == null)
            {
                Insert(StandInCard.Load(CardFile));
            }
            else if (!present && _card != null)
            {
                Remove();
            }
        }
    }
}
