/*
 * Watches one PC/SC card reader for either contact memory cards (Chip) or contactless cards
 * (RFID), and raises inserted, removed and error events with the card's content already read and
 * classified. Start opens the PC/SC context, picks the first reader whose name matches the card
 * type, prepares the type-specific context and arms a one-shot timer. Each timer callback polls
 * SCardGetStatusChange, connects or disconnects _hCard, and re-arms itself. Events are raised on a
 * worker thread and, when a Dispatcher or ISynchronizeInvoke was given, moved onto its thread.
 * Chip writes and PSC changes pause polling through two ManualResetEvents, and Stop waits on the
 * same events before it releases the handles.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.ComponentModel;
using System.Windows.Threading;
using System.Threading;
using System.Runtime.InteropServices;

namespace NormeNo
{
    /// <summary>
    /// A manager serves one card type, fixed at construction, and Start must succeed before any
    /// card operation. The public write, clean and PSC calls use the card handle _hCard, which the
    /// poll opened for the last insertion it detected.
    /// </summary>
    public class ZenderixCardManager
    {
        #region Inner classes
        /// <summary>
        /// Base of every exception type declared here, so one catch covers reader, sharing and
        /// internal failures. Argument checks in the constructor and in the write and PSC methods
        /// throw ArgumentException instead.
        /// </summary>
        public class ZenderixCardManagerException : Exception
        {
            public ZenderixCardManagerException(string message)
                : this(message, null)
            { 
                
            }

            public ZenderixCardManagerException(string message, Exception innerException)
                : base(message, innerException)
            {

            }
        }

        /// <summary>
        /// Exception raised when no supported card reader is available
        /// </summary>
        public class ZenderixCardManagerNoReaderAvailableException : ZenderixCardManagerException
        {
            public ZenderixCardManagerNoReaderAvailableException()
                : this("No reader available exception", null)
            {

            }
            public ZenderixCardManagerNoReaderAvailableException(string message)
                : this(message, null)
            {

            }

            public ZenderixCardManagerNoReaderAvailableException(string message, Exception innerException)
                : base(message, innerException)
            {

            }
        }

        /// <summary>
        /// Exception wrapper for SCARD_E_SHARING_VIOLATION error
        /// </summary>
        public class ZenderixCardManagerReaderAlreadyInUseException : ZenderixCardManagerException
        {
            public ZenderixCardManagerReaderAlreadyInUseException()
                : this("Reader already in use exception", null)
            {

            }
            public ZenderixCardManagerReaderAlreadyInUseException(string message)
                : this(message, null)
            {

            }

            public ZenderixCardManagerReaderAlreadyInUseException(string message, Exception innerException)
                : base(message, innerException)
            {

            }
        }

        /// <summary>
        /// Thrown only by InitializeSLE4442Context, for one MCardInitialize result code. Any other
        /// failure code there becomes the base exception, carrying the code and its message.
        /// </summary>
        public class ZenderixCardManagerInternalErrorException:ZenderixCardManagerException
        {
            public ZenderixCardManagerInternalErrorException()
                : this("Reader internal error", null)
            {

            }
            public ZenderixCardManagerInternalErrorException(string message)
                : this(message, null)
            {

            }

            public ZenderixCardManagerInternalErrorException(string message, Exception innerException)
                : base(message, innerException)
            {

            }
        }

        /// <summary>
        /// Built once per detected insertion. The chip path always passes false for IsMadCard. The
        /// constructor stores the content array reference, so CardContent is the very buffer the
        /// read filled, which is 224 bytes long on both the chip path and the non-MAD RFID path.
        /// </summary>
        public class SmartCardInsertedEventArgs : EventArgs
        {
            public bool IsMadCard
            {
                get;
                private set;
            }

            public bool IsPelraLinCard
            {
                get;
                private set;
            }

            public bool IsVirginCard
            {
                get;
                private set;
            }

            /// <summary>
            /// For chip cards, true when MCardVerifyPIN accepted the configured PSC. For non-MAD
            /// RFID cards, true when every data block read returned exactly 18 bytes. For MAD
            /// cards, whatever MadManager.ReadCard reports.
            /// </summary>
            public bool IsPscValidated
            {
                get;
                private set;
            }

            public byte[] CardContent
            {
                get;
                private set;
            }

            public SmartCardInsertedEventArgs(bool isMadCard,bool isPelraLinCard,bool isVirginCard,bool isPscValidated, byte[] cardContent)
            {
                IsMadCard = isMadCard;
                IsPelraLinCard = isPelraLinCard;
                IsVirginCard = isVirginCard;
                IsPscValidated = isPscValidated;
                CardContent = cardContent;
            }
        }

        /// <summary>
        /// Carries no data; a removal is reported only by the event itself, raised after the card
        /// connection has been closed.
        /// </summary>
        public class SmartCardRemovedEventArgs : EventArgs
        {
            public SmartCardRemovedEventArgs()
            {
                
            }
        }

        /// <summary>
        /// Selects the reader-name list, the presence check and the read and write routines.
        /// SLE4442 has the same value as Chip, so code that switches on this type sees only two
        /// cases.
        /// </summary>
        public enum SmartCardType
        {
            Chip = 0,
            RFID = 1,
            // The chip cards are SLE4442 memory cards; the advanced manager names them so.
            SLE4442 = Chip
        }
        #endregion

        #region Inner delegates
        /// <summary>
        /// These delegate types serve twice: BeginInvoke on them runs a raiser on a pool thread,
        /// and they wrap the raiser again when it must be re-invoked on a Dispatcher or
        /// ISynchronizeInvoke thread.
        /// </summary>
        private delegate void OnSmartCardErrorInvoker(System.IO.ErrorEventArgs e);
        private delegate void OnSmartCardInsertedInvoker(SmartCardInsertedEventArgs e);
        private delegate void OnSmartCardRemovedInvoker(SmartCardRemovedEventArgs e);
        #endregion

        #region Fields
        /// <summary>
        /// Milliseconds from the end of one presence check to the start of the next. The timer is
        /// one-shot and re-armed after each check, so a slow check delays the next one rather than
        /// overlapping it.
        /// </summary>
        private const int CheckCardPeriod = 200;
        /// <summary>
        /// Six 0xFF bytes. It seeds _lastMifareLoadedKey, it is the key loaded to reach block 1 for
        /// the third-party identification, and IsFactoryPsc compares against it.
        /// </summary>
        private static readonly byte[] FactoryPsc=new byte[]{ 0xFF,0xFF,0xFF,0xFF,0xFF,0xFF};
        /// <summary>
        /// Signalled while no presence check runs: the timer callback resets it on entry and sets
        /// it again in its finally. EnterIntoUsageCardSection and Stop wait on it so they do not
        /// run beside a check.
        /// </summary>
        private ManualResetEvent _outOfCheckForCardPresence = new ManualResetEvent(true);
        /// <summary>
        /// Signalled while no card operation holds _hCard. The timer callback waits on it before
        /// checking, so a check that fires during a chip write or PSC change blocks until
        /// ExitFromUsageCardSection.
        /// </summary>
        private ManualResetEvent _outOfUsageCardSection = new ManualResetEvent(true);
        /// <summary>
        /// Guards the read-and-null of _timerCheckForCardPresence in Stop against the re-arming in
        /// the callback and in ExitFromUsageCardSection. Once Stop has taken the timer under this
        /// lock, neither of them re-arms it.
        /// </summary>
        private readonly object _timerLock = new object();
        /// <summary>
        /// Chip memory address where card content begins. InterpretSLE4442CardContent and
        /// WriteWholeContentOfSLE4442Card both start there, so content byte 0 lives at card address
        /// 32.
        /// </summary>
        protected const int offsetStartCardData = 32;
        protected const byte totalBlockLength = 127;
        /// <summary>
        /// Size of the content buffer for both card types. On RFID cards 224 bytes are 14 blocks of
        /// 16, so only data blocks 4, 5, 6, 8 … 21 carry content.
        /// </summary>
        protected const byte totalContentLength = 224;

        /// <summary>
        /// Optional targets for raising events on another thread, checked in this order by the
        /// raisers. When both are given, the Dispatcher is used whenever the raising thread differs
        /// from its thread.
        /// </summary>
        protected Dispatcher _dispatcher;
        protected ISynchronizeInvoke _synchronizeInvoke;
        protected Timer _timerCheckForCardPresence;
        protected SmartCardType _smartCardType;
        /// <summary>
        /// Configured key: 3 bytes for Chip; for RFID, the 3 given bytes written twice to form a
        /// 6-byte key.
        /// </summary>
        protected byte[] _psc;
        /// <summary>
        /// Set by VerifySLE4442CardPin to the PSC array that passed verification, or to null after
        /// a failed one. It holds the caller's array itself, not a copy.
        /// </summary>
        protected byte[] _validatingPsc;
        /// <summary>
        /// Protocol chosen by SCardConnect; every command sender copies it into its
        /// SCARD_IO_REQUEST.
        /// </summary>
        private int _activeProtocol;
        private bool _isMadEnabled;
        /// <summary>
        /// The 65536 bit of the reader event state seen by the previous chip check. Start resets it
        /// to null so that the first check takes a baseline instead of comparing.
        /// </summary>
        private int? _oldReaderEventState;
        /// <summary>
        /// Whether the manager holds an open card connection; each check weighs the reader state
        /// against it to decide between an insertion, a removal or nothing.
        /// </summary>
        private bool _cardStatus;
        /// <summary>
        /// Set by Start for Chip so that the first check reports a card already present at startup
        /// as an insertion, even though the masked state has not changed.
        /// </summary>
        private bool _firstTime;
        /// <summary>
        /// True after an error event has been raised, until a check succeeds. A run of checks
        /// failing every 200 ms therefore raises one error event, not one per check.
        /// </summary>
        private bool _raisedRecurrentError;

        /// <summary>
        /// PC/SC context, zero while stopped; CardManagerWorking and Start's double-start test both
        /// read it.
        /// </summary>
        IntPtr _hSContext = IntPtr.Zero;
        /// <summary>
        /// Context from MCardInitialize, used by the chip path only.
        /// </summary>
        IntPtr _hMContext = IntPtr.Zero;
        /// <summary>
        /// Card handle: opened by MCardConnect for Chip and by SCardConnect for RFID.
        /// </summary>
        IntPtr _hCard = IntPtr.Zero;

        /// <summary>
        /// A one-element array because SCardGetStatusChange takes an array of reader states.
        /// SearchForReader fills RdrName, and every check reads RdrEventState from it.
        /// </summary>
        SmartCardStuff.SCARD_READERSTATE[] _readerState = new SmartCardStuff.SCARD_READERSTATE[1];

        /// <summary>
        /// A copy of the key most recently loaded into the reader. The third-party identification
        /// routines reload it after temporarily using FactoryPsc.
        /// </summary>
        byte[] _lastMifareLoadedKey = (byte[])FactoryPsc.Clone();
        #endregion

        #region Events
        public event EventHandler<SmartCardInsertedEventArgs> SmartCardInserted;
        public event EventHandler<SmartCardRemovedEventArgs> SmartCardRemoved;
        public event EventHandler<System.IO.ErrorEventArgs> SmartCardError;
        #endregion

        #region Properties
        /// <summary>
        /// Created only by the constructor for RFID with MAD enabled, so it is null otherwise; each
        /// RFID use checks _isMadEnabled first.
        /// </summary>
        public ZenderixCardMadManager MadManager
        {
            get; protected set;
        }

        /// <summary>
        /// True from a successful Start until Stop. A failed Start leaves it false because the
        /// context is released and zeroed.
        /// </summary>
        public bool CardManagerWorking
        {
            get { return _hSContext != IntPtr.Zero; }
        }
        #endregion

        #region Protected members
        /// <summary>
        /// Runs OnSmartCardInserted on a pool thread through delegate BeginInvoke, so the timer
        /// callback moves on without waiting for handlers; the removed and error raisers below work
        /// the same way.
        /// </summary>
        protected virtual void OnSmartCardInsertedAsync(SmartCardInsertedEventArgs e)
        {
            OnSmartCardInsertedInvoker i = new OnSmartCardInsertedInvoker(OnSmartCardInserted);
            i.BeginInvoke(e, null, this);
        }

        /// <summary>
        /// Re-routing works by re-entry. Off the Dispatcher's thread, the method invokes itself
        /// there synchronously and returns. Inside that call the thread test fails, and control
        /// falls through to the ISynchronizeInvoke test and then to the handlers. With neither
        /// target, handlers run on the calling thread.
        /// </summary>
        protected virtual void OnSmartCardInserted(SmartCardInsertedEventArgs e)
        {
            if (SmartCardInserted != null)
            {
                if (_dispatcher != null && _dispatcher.Thread != Thread.CurrentThread)
                {
                    _dispatcher.Invoke(DispatcherPriority.Normal, new OnSmartCardInsertedInvoker(OnSmartCardInserted), new object[] { e });
                    return;
                }

                if(_synchronizeInvoke!=null && _synchronizeInvoke.InvokeRequired)
                {
                    _synchronizeInvoke.Invoke(new OnSmartCardInsertedInvoker(OnSmartCardInserted), new object[]{e});
                    return;
                }
                SmartCardInserted(this, e);
            }
        }

        /// <summary>
        /// Same pool-thread hop as OnSmartCardInsertedAsync, for removals.
        /// </summary>
        protected virtual void OnSmartCardRemovedAsync(SmartCardRemovedEventArgs e)
        {
            OnSmartCardRemovedInvoker i = new OnSmartCardRemovedInvoker(OnSmartCardRemoved);
            i.BeginInvoke(e, null, this);
        }

        /// <summary>
        /// Same re-entrant routing to the Dispatcher or ISynchronizeInvoke thread as
        /// OnSmartCardInserted.
        /// </summary>
        protected virtual void OnSmartCardRemoved(SmartCardRemovedEventArgs e)
        {
            if (SmartCardRemoved != null)
            {
                if (_dispatcher != null && _dispatcher.Thread != Thread.CurrentThread)
                {
                    _dispatcher.Invoke(DispatcherPriority.Normal, new OnSmartCardRemovedInvoker(OnSmartCardRemoved), new object[]{e});
                    return;
                }
                if(_synchronizeInvoke!=null && _synchronizeInvoke.InvokeRequired)
                {
                    _synchronizeInvoke.Invoke(new OnSmartCardRemovedInvoker(OnSmartCardRemoved),new object[]{e});
                    return;
                }
                SmartCardRemoved(this, e);
            }
        }

        /// <summary>
        /// Used by the timer callback. The public identification methods call OnSmartCardError
        /// directly instead, so their error event is raised before they return.
        /// </summary>
        protected virtual void OnSmartCardErrorAsync(System.IO.ErrorEventArgs e)
        {
            OnSmartCardErrorInvoker i = new OnSmartCardErrorInvoker(OnSmartCardError);
            i.BeginInvoke(e, null, this);
        }

        /// <summary>
        /// Same re-entrant routing as OnSmartCardInserted; handlers receive the caught exception
        /// inside System.IO.ErrorEventArgs.
        /// </summary>
        protected virtual void OnSmartCardError(System.IO.ErrorEventArgs e)
        {
            if (SmartCardError != null)
            {
                if (_dispatcher != null && _dispatcher.Thread != Thread.CurrentThread)
                {
                    _dispatcher.Invoke(DispatcherPriority.Normal, new OnSmartCardErrorInvoker(OnSmartCardError), new object[] { e });
                    return;
                }
                if (_synchronizeInvoke != null && _synchronizeInvoke.InvokeRequired)
                {
                    _synchronizeInvoke.Invoke(new OnSmartCardErrorInvoker(OnSmartCardError), new object[] { e });
                    return;
                }
                SmartCardError(this, e);
            }
        }
        #endregion

        #region constructor,destructor,related members
        /// <summary>
        /// The PSC must be exactly 3 bytes. It is copied, so later changes to the caller's array do
        /// not reach the manager. MAD support takes effect only for RFID, the only case that
        /// creates MadManager.
        /// </summary>
        public ZenderixCardManager(SmartCardType sct,
            bool isMadEnabled,
            Dispatcher dispatcher, 
            ISynchronizeInvoke synchronizeInvoke,
            byte[] psc)
        {
            if (psc.Length != 3)
            {
                throw new ArgumentException("PSC length is invalid. It must be 3");
            }
            _isMadEnabled = isMadEnabled; 
            _dispatcher = dispatcher;
            _synchronizeInvoke = synchronizeInvoke;
            _smartCardType = sct;

            // Example: psc {0x12, 0x34, 0x56} gives _psc {0x12, 0x34, 0x56} for Chip, and {0x12,
            // 0x34, 0x56, 0x12, 0x34, 0x56} for RFID, the same array MadManager receives.
            switch(sct)
            {
                case SmartCardType.Chip:
                    _psc = new byte[3];
                    Array.Copy(psc, _psc, 3);
                    break;
                case SmartCardType.RFID:
                    _psc = new byte[6];
                    Array.Copy(psc, _psc, 3);
                    Array.Copy(psc, 0, _psc, 3, 3);
                    if (_isMadEnabled)
                    {
                        MadManager = new ZenderixCardMadManager(_psc);
                    }
                    break;
            }
        }

        /// <summary>
        /// The context comes first because SearchForReader and the chip initialisation both use
        /// _hSContext. The timer is created last, so no check runs against a half-built state.
        /// </summary>
        public void Start()
        {
            _oldReaderEventState = null;
            _raisedRecurrentError = false;
            _outOfUsageCardSection.Set();
            _outOfCheckForCardPresence.Set();

            if (_hSContext != IntPtr.Zero)
            {
                throw new ZenderixCardManagerException("Manager already started");
            }
            //step1: establish context
            int sCardRes = SmartCardStuff.SCardEstablishContext(
                0, 0, 0, ref _hSContext);
            if (sCardRes != 0)
            {
                throw new ZenderixCardManagerException(string.Format(
                    CultureInfo.InvariantCulture,
                    "Cannot establish context with error code {0}: {1}", sCardRes,
                    SmartCardStuff.GetSCardErrMsg(sCardRes)));
            }
            // Any failure after the context exists releases it and zeroes the handle, leaving
            // CardManagerWorking false, and then rethrows the original exception, so Start may be
            // called again.
            try
            {
                //step 2: searching for card reader
                SearchForReader(_smartCardType);

                //step 3: startup mcardfile
                if (_smartCardType == SmartCardType.Chip)
                {
                    _firstTime = true;//SLE4442 always reads chip at startup
                    InitializeSLE4442Context();
                }
                else
                {
                    InitializeMifareContext();
                }
            }
            catch
            {
                SmartCardStuff.SCardReleaseContext(_hSContext);
                _hSContext = IntPtr.Zero;
                throw;
            }
            // Due time 200 ms with an infinite period gives a single shot, which the callback's
            // finally re-arms.
            _timerCheckForCardPresence = new Timer(CheckForCardPresenceTimerCallback, null, CheckCardPeriod, Timeout.Infinite);
        }
        
        /// <summary>
        /// Taking the timer out of the field under _timerLock prevents any re-arm. The timer is
        /// then stopped, both sections are awaited, and Dispose(WaitHandle) lets Stop wait for a
        /// callback still in flight. Only then are the card-type context and the PC/SC context
        /// released, so no check uses a closed handle. Without a prior Start, the timer and context
        /// steps are skipped.
        /// </summary>
        public void Stop()
        {
            if (_timerCheckForCardPresence != null)
            {
                Timer timer;
                lock (_timerLock)
                {
                    timer = _timerCheckForCardPresence;
                    _timerCheckForCardPresence = null;
                }
                timer.Change(Timeout.Infinite, Timeout.Infinite);
                _outOfUsageCardSection.WaitOne();
                _outOfCheckForCardPresence.WaitOne();
                using (ManualResetEvent callbacksDone = new ManualResetEvent(false))
                {
                    // Dispose returns true when it will signal the handle after pending callbacks
                    // finish; waiting on it means no callback is still running afterwards.
                    if (timer.Dispose(callbacksDone))
                    {
                        callbacksDone.WaitOne();
                    }
                }
            }
            // Cleared so that, after a restart, an RFID card still in the reader is connected
            // again and reported as inserted by the first check.
            _cardStatus = false;
            if (_smartCardType == SmartCardType.Chip)
            {
                SLE4442Cleanup();
            }
            else
            {
                MifareCleanup();
            }

            if (_hSContext != IntPtr.Zero)
            {
                SmartCardStuff.SCardReleaseContext(_hSContext);
                _hSContext = IntPtr.Zero;
            }
        }

        /// <summary>
        /// SCardListReaders fills a 255-byte buffer with NUL-separated names and sets listLength to
        /// the bytes used. The text is split on NUL and empty pieces are skipped; for example,
        /// "A\0B\0\0" gives "A", "B", "", "". The first name that starts with one of the card
        /// type's prefixes is stored in _readerState. If none matches,
        /// ZenderixCardManagerNoReaderAvailableException is thrown.
        /// </summary>
        private void SearchForReader(SmartCardType sct)
        {
            // first, obtain a list of available readers
            int listLength = 255;
            byte[] reader_list = new byte[listLength];

            // since we are ommitting this argument, SCard will actually return a
            // multi string instead of setting the parameter to null.
            string groups = string.Empty;

            int sCardRes = SmartCardStuff.SCardListReaders(_hSContext, groups, reader_list, ref listLength);
            if (sCardRes != 0)
            {
                throw new ZenderixCardManagerException(String.Format(
                    CultureInfo.InvariantCulture,
                    "Cannot get list of card readers with error code {0} : {1}",
                    sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes)));
            }

            // convert the buffer into a managed String and make sure skip
            // the last string which is a double NULL term
            string all_readers = System.Text.Encoding.ASCII.GetString(reader_list, 0, listLength);
            string[] readers = all_readers.Split(new char[] { '\0' });
            string selected_reader = null;
            for (int x = 0; x < readers.Length; ++x)
            {
                // The test runs before each name is examined, so with several matching readers the
                // first one listed is used and later ones are ignored.
                if (selected_reader != null)
                {
                    break;//this is fundamental in multi-reader systems
                }
                if (readers[x] != string.Empty)
                {
                    switch (sct)
                    {
                        case SmartCardType.Chip:
                            // Prefix matching lets a reader name with extra trailing text, such as
                            // an instance number, still match.
                            if (readers[x].StartsWith("SCM Microsystems Inc. SCR33x USB Smart Card Reader")
                               || readers[x].StartsWith("SCM Microsystems Inc. SDI010 Smart Card Reader")
                               || readers[x].StartsWith("SCM Microsystems Inc. SDI011G Smart Card Reader")
                               || readers[x].StartsWith("Identive CLOUD 4700 F Contact Reader")
                               || readers[x].StartsWith("Identive CLOUD 2700 R Smart Card Reader"))
                            {
                                selected_reader = readers[x];
                            }
                            break;
                        case SmartCardType.RFID:
                            if (readers[x].StartsWith("SCM Microsystems Inc. SDI010 Contactless Reader")
                                ||readers[x].StartsWith("SCM Microsystems Inc. SDI011G Contactless Reader")
                                || readers[x].StartsWith("Identive CLOUD 4700 F Contactless Reader"))
                            {
                                selected_reader = readers[x];
                            }
                            break;
                    }
                }
            }
            if (selected_reader == null)
            {
                throw new ZenderixCardManagerNoReaderAvailableException();
            }
            _readerState[0].RdrName = selected_reader;
        }

        /// <summary>
        /// Each shot waits until no card operation holds _hCard, marks a check as running, then
        /// runs the type-specific check. A success clears _raisedRecurrentError; a failure raises
        /// an error event only if none is pending. Example: three failing checks in a row followed
        /// by a success raise one error event, and a later failure raises another. The finally
        /// re-arms the timer unless Stop has taken it.
        /// </summary>
        private void CheckForCardPresenceTimerCallback(object state)
        {
            // A check that fires while a usage section is open waits here until that section ends.
            _outOfUsageCardSection.WaitOne();
            _outOfCheckForCardPresence.Reset();
            try
            {
                if (_smartCardType == SmartCardType.Chip)
                {
                    CheckForSLE4442CardPresence();
                }
                else
                {
                    CheckForMifareCardPresence();
                }
                if (_raisedRecurrentError)
                {
                    _raisedRecurrentError = false;
                }
            }
            catch (Exception ex)
            {
                if (!_raisedRecurrentError)
                {
                    _raisedRecurrentError = true;
                    OnSmartCardErrorAsync(new System.IO.ErrorEventArgs(ex));
                }
            }
            finally
            {
                // Re-arms the one-shot timer after every check, including failed ones. Stop sets
                // the field to null before disposing the timer, so no new check is scheduled once
                // Stop has run.
                lock (_timerLock)
                {
                    if (_timerCheckForCardPresence != null)
                    {
                        _timerCheckForCardPresence.Change(CheckCardPeriod, Timeout.Infinite);
                    }
                }
                _outOfCheckForCardPresence.Set();
            }
        }

        /// <summary>
        /// this method enters into usage card section
        /// </summary>
        protected void EnterIntoUsageCardSection()
        {
            // Disables the timer, waits for any check already running, then marks a card operation
            // as active, so a shot already queued blocks in the callback. Callers pair it with
            // ExitFromUsageCardSection in a finally. It uses the timer field directly, so the
            // manager must have been started.
            _timerCheckForCardPresence.Change(Timeout.Infinite, Timeout.Infinite);
            _outOfCheckForCardPresence.WaitOne();
            _outOfUsageCardSection.Reset();
        }

        /// <summary>
        /// this method exits from usage card section
        /// </summary>
        protected void ExitFromUsageCardSection()
        {
            // Signals first so that a blocked callback can proceed, then re-arms under _timerLock.
            // The re-arm does nothing once Stop has nulled the timer.
            _outOfUsageCardSection.Set();
            lock (_timerLock)
            {
                if (_timerCheckForCardPresence != null)
                {
                    _timerCheckForCardPresence.Change(CheckCardPeriod, Timeout.Infinite);
                }
            }
        }

        #endregion
        #region SLE4442 members
        /// <summary>
        /// Opens the chip context on the reader SearchForReader chose; the returned version is not
        /// used. Failure codes become exceptions carrying the code and its text, except one code
        /// that maps to ZenderixCardManagerInternalErrorException.
        /// </summary>
        private void InitializeSLE4442Context()
        {
            uint ver;
            int mCardRes = SmartCardStuff.MCardInitialize(_hSContext, _readerState[0].RdrName, out _hMContext, out ver);
            if (mCardRes != 0)
            {
                switch (mCardRes)
                {
                    case -1609562111:
                        throw new ZenderixCardManagerInternalErrorException();
                    default:
                        throw new ZenderixCardManagerException(
                            String.Format(CultureInfo.InvariantCulture,
                            "Cannot establish SLE4442 context with error code {0}: {1}",
                            mCardRes, SmartCardStuff.GetMCardErrMsg(mCardRes)));
                }
            }
        }

        /// <summary>
        /// Presence is tracked by change, not by level. Timeout 0 makes SCardGetStatusChange return
        /// at once, and only a change of the 65536 event-state bit since the last check flips
        /// _cardStatus. The first check after Start stores a baseline and probes with a test
        /// connect; if a card answered, the _firstTime branch reports it as inserted. Each later
        /// flip either connects, reads and raises an insertion when no card was held, or
        /// disconnects and raises a removal when one was.
        /// </summary>
        private void CheckForSLE4442CardPresence()
        {
            int sCardRes = SmartCardStuff.SCardGetStatusChange(_hSContext, 0, _readerState, 1);
            if (sCardRes != 0)
            {
                switch (sCardRes)
                {
                    case -2146435061://SCARD_E_SHARING_VIOLATION
                        throw new ZenderixCardManagerReaderAlreadyInUseException();
                    default:
                        throw new ZenderixCardManagerException(
                            String.Format(CultureInfo.InvariantCulture,
                            "SCardGetStatusChange call has failed with error code {0}: {1}",
                            sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes)));
                }
            }
            // Runs on the first check only. The test connect shows whether a card is already
            // present and is closed again at once, so the insertion path below opens its own
            // connection.
            if (_oldReaderEventState == null)
            {
                _oldReaderEventState = _readerState[0].RdrEventState & 65536;
                sCardRes = SmartCardStuff.MCardConnect(_hMContext, 0, 6, out _hCard);
                if (sCardRes == 0)
                {
                    _cardStatus = true;
                    SmartCardStuff.MCardDisconnect(_hCard, 0);
                    _hCard = IntPtr.Zero;
                }
            }
            var rdrEventState = _readerState[0].RdrEventState & 65536;
            // Example, card present at Start: the test connect succeeded, so _cardStatus is true;
            // here it is cleared, and control falls through to connect, read and raise an
            // insertion. Card absent: nothing is raised, and the baseline waits for the bit to
            // change.
            if (_firstTime)
            {
                _firstTime = false;
                if (!_cardStatus)
                {
                    return;
                }
                _cardStatus = false;
            }
            else  if (_oldReaderEventState == rdrEventState)
            {
                return;
            }
            // Stored before acting, so the next check compares against this state whatever happens
            // below.
            _oldReaderEventState = rdrEventState;
            if (!_cardStatus)
            {
                sCardRes = SmartCardStuff.MCardConnect(_hMContext, 0, 6, out _hCard);
                if (sCardRes != 0)
                {
                    throw new ZenderixCardManagerException(
                         String.Format(CultureInfo.InvariantCulture,
                         "MCardConnect call has failed with error code {0}: {1}",
                         sCardRes, SmartCardStuff.GetMCardErrMsg(sCardRes)));
                }
                _cardStatus = true;
                //raise CardInserted Event
                var ea = InterpretSLE4442CardContent();
                OnSmartCardInsertedAsync(ea);
            }
            else
            {
                // Removal path: the flag is cleared and the connection closed before the event is
                // raised.
                _cardStatus = false;
                SmartCardStuff.MCardDisconnect(_hCard, 0);
                //raise CardRemoved Event
                OnSmartCardRemovedAsync(new SmartCardRemovedEventArgs());
            }
        }

        /// <summary>
        /// Reads 224 bytes from address 32 into a fresh buffer; cardContentLength goes in as the
        /// buffer size. The marker and virgin tests look at its first seven bytes. The configured
        /// PSC is verified on every insertion, which also sets _validatingPsc.
        /// </summary>
        private SmartCardInsertedEventArgs InterpretSLE4442CardContent()
        {
            byte[] cardContent = new byte[totalContentLength];
            int cardContentLength = cardContent.Length;
            int mCardRes = SmartCardStuff.MCardReadMemory(_hCard, 0,
                offsetStartCardData, cardContent, ref cardContentLength);

            if (mCardRes != 0)
            {
                throw new ZenderixCardManagerException(
                    String.Format(CultureInfo.InvariantCulture,
                    "MCardReadMemory call has failed with error code {0}: {1}",
                    mCardRes, SmartCardStuff.GetMCardErrMsg(mCardRes)));
            }
            bool isPelraLinCard = IsPelraLinCard(cardContent);
            //cosa dice del vergine
            bool isVirginCard = IsVirginSLE4442Card(cardContent);
            //psc validation (serve a desprotejere la card per modificarla
            bool isPscValidated = VerifySLE4442CardPin();

            SmartCardInsertedEventArgs args = new SmartCardInsertedEventArgs(
                false, isPelraLinCard, isVirginCard, isPscValidated, cardContent);

            return args;
        }

        private bool VerifySLE4442CardPin()
        {
            return VerifySLE4442CardPin(_psc);
        }

        /// <summary>
        /// Sends the array, with its length as one byte, to MCardVerifyPIN; a result of 0 means the
        /// PSC was accepted.
        /// </summary>
        protected bool VerifySLE4442CardPin(byte[] anypsc)
        {
            int ret = SmartCardStuff.MCardVerifyPIN(_hCard, 0, anypsc, (byte)anypsc.Length);
            if (ret == 0)
            {
                _validatingPsc = anypsc;//here note the validating pin for next operations
                return true;
            }
            _validatingPsc = null;
            return false;
        }

        /// <summary>
        /// This method changes the old PIN with the brand new PIN.
        /// </summary>
        /// <param name="newpsc">The new PIN of the card.</param>
        private void ChangeSLE4442Psc(byte[] newpsc)
        {
            ChangeSLE4442Psc(_psc, newpsc);
        }

        /// <summary>
        /// Runs inside a usage section so no presence check can disconnect _hCard during the
        /// change. The finally reopens polling even when the call fails.
        /// </summary>
        protected void ChangeSLE4442Psc(byte[] oldpsc, byte[] newpsc)
        {
            EnterIntoUsageCardSection();
            try
            {
                int ret = SmartCardStuff.MCardChangePIN(_hCard, 0, oldpsc, (byte)oldpsc.Length, newpsc, (byte)newpsc.Length);
                if (ret != 0)
                {
                    throw new ZenderixCardManagerException(
                        String.Format(CultureInfo.InvariantCulture,
                        "MCardChangePIN call has failed with error code: {0} : {1}",
                        ret, SmartCardStuff.GetMCardErrMsg(ret)));
                }
            }
            finally
            {
                ExitFromUsageCardSection();
            }
        }

        /// <summary>
        /// Content is copied to the front of a 224-byte buffer and the rest is filled with 0xFF.
        /// Example: 10 bytes leave bytes 10 to 223 at 0xFF. An empty array, as
        /// CleanWholeContentOfCard passes, writes 224 bytes of 0xFF, which IsVirginSLE4442Card then
        /// accepts. Content longer than 224 bytes makes CopyTo throw before anything is written.
        /// </summary>
        protected void WriteWholeContentOfSLE4442Card(byte[] content)
        {
            EnterIntoUsageCardSection();
            try
            {
                byte[] cardContent = new byte[totalContentLength];
                content.CopyTo(cardContent, 0);
                for (int i = content.Length; i < cardContent.Length; i++)
                {
                    cardContent[i] = 0xFF;
                }
                int cardContentLength = cardContent.Length;
                int mCardRes = SmartCardStuff.MCardWriteMemory(_hCard, 0, offsetStartCardData, cardContent, ref cardContentLength);

                if (mCardRes != 0)
                {
                    throw new ZenderixCardManagerException(
                        String.Format(CultureInfo.InvariantCulture,
                        "MCardWriteMemory call has failed with error code: {0} : {1}",
                        mCardRes, SmartCardStuff.GetMCardErrMsg(mCardRes)));
                }
            }
            finally
            {
                ExitFromUsageCardSection();
            }
        }
                
        /// <summary>
        /// Shuts down the chip context only if one was opened, so it does nothing when
        /// initialisation never ran.
        /// </summary>
        private void SLE4442Cleanup()
        {
            if (_hMContext != IntPtr.Zero)
            {
                SmartCardStuff.MCardShutdown(_hMContext);
                _hMContext = IntPtr.Zero;
            }
        }

        /// <summary>
        /// A card counts as virgin when its first seven content bytes are all 0xFF, the pattern a
        /// chip clean writes. Arrays shorter than seven bytes are never virgin.
        /// </summary>
        private static bool IsVirginSLE4442Card(byte[] cardDataBlock)
        {
            if (cardDataBlock.Length < 7)
            {
                return false;
            }
            for (int i = 0; i < 7; ++i)
            {
                if (cardDataBlock[i] != 0xFF)
                {
                    return false;
                }
            }
            return true;
        }
        #endregion
        #region RFIDcards

        /// <summary>
        /// Three patterns count as virgin: the first six bytes spelling "Z9vZ9v", six bytes of
        /// 0xFF, or seven zero bytes. A non-MAD clean writes zeros, so a cleaned card matches the
        /// third pattern.
        /// </summary>
        private static bool IsVirginMifareCard(byte[] cardDataBlock)
        {
            if (cardDataBlock.Length < 7)
            {
                return false;
            }
            if(cardDataBlock[0] == 'Z' &&
                cardDataBlock[1] == '9' &&
                cardDataBlock[2] == 'v' &&
                cardDataBlock[3] == 'Z' &&
                cardDataBlock[4] == '9' &&
                cardDataBlock[5] == 'v' )
            {
                return true;
            }
            if (cardDataBlock[0] == 255 &&
                cardDataBlock[1] == 255 &&
                cardDataBlock[2] == 255 &&
                cardDataBlock[3] == 255 &&
                cardDataBlock[4] == 255 &&
                cardDataBlock[5] == 255)
            {
                return true;
            }
            for (int i = 0; i < 7; ++i)
            {
                if (cardDataBlock[i] != 0)
                {
                    return false;
                }
            }
            return true;
        }

        private void InitializeMifareContext()
        {
            //does nothing, because everything is done in mifare modality
        }        

        private void MifareCleanup()
        {
            //does nothing, because everything is done in mifare modality
        }

        /// <summary>
        /// Presence is tracked by level. Bit 32 of the event state set with no open connection
        /// means a new card; bit 32 clear with an open connection means a removal; the other two
        /// combinations do nothing.
        /// </summary>
        private void CheckForMifareCardPresence()
        {
            int sCardRes = SmartCardStuff.SCardGetStatusChange(_hSContext, 0, _readerState, 1);
            if (sCardRes != 0)
            {
                throw new ZenderixCardManagerException(
                    String.Format(CultureInfo.InvariantCulture,
                    "SCardGetStatusChange call has failed with error code {0}: {1}",
                    sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes)));
            }
            if ((_readerState[0].RdrEventState & 32) != 0)
            {//all'inserimento carta
                if (!_cardStatus)
                {
                    bool retryNeeded;
                    // On a sharing violation the connect is retried. retryCount starts at 7 and is
                    // decremented after each failure, giving up to 8 attempts, each followed by a
                    // 100 ms sleep, about 800 ms in all, before
                    // ZenderixCardManagerReaderAlreadyInUseException.
                    int retryCount = 7;
                    do
                    {
                        retryNeeded = false;
                        sCardRes = SmartCardStuff.SCardConnect(
                            _hSContext,
                            _readerState[0].RdrName,
                            1,
                            3,
                            ref _hCard,
                            ref _activeProtocol);
                        if (sCardRes == -2146435061)//SCARD_E_SHARING_VIOLATION
                        {
                            Thread.Sleep(100);
                            retryNeeded = true;
                        }
                    }
                    while (retryNeeded && (--retryCount >= 0));
                    if (sCardRes != 0)
                    {
                        switch (sCardRes)
                        {
                            case -2146435061://SCARD_E_SHARING_VIOLATION
                                throw new ZenderixCardManagerReaderAlreadyInUseException();
                            default:
                                throw new ZenderixCardManagerException(
                                    String.Format(CultureInfo.InvariantCulture,
                                    "SCardConnect call has failed with error code {0}: {1}",
                                    sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes)));
                        }
                    }
                    // MadManager needs the protocol and handle of this connection before the read
                    // below uses it.
                    if (_isMadEnabled)
                    {
                        MadManager.SetCardIOParameters(_activeProtocol, _hCard);
                    }
                    _cardStatus = true; 
                    //raise CardInserted Event
                    var ea = InterpretInsertedMifareCard();
                    OnSmartCardInsertedAsync(ea);
                }
            }
            else
            {
                if (_cardStatus)
                {
                    _cardStatus = false;
                    // Removal closes the connection first, then raises the event.
                    SmartCardStuff.SCardDisconnect(_hCard, 0);
                    //raise CardRemoved Event
                    OnSmartCardRemovedAsync(new SmartCardRemovedEventArgs());
                }
            }
        }

        /// <summary>
        /// Reads with the configured 6-byte key; the four flags come back as out parameters and go
        /// straight into the event arguments.
        /// </summary>
        private SmartCardInsertedEventArgs InterpretInsertedMifareCard()
        {
            bool isPscValidated;
            bool isPelraLinCard;
            bool isVirginCard;
            bool isMadCard;
            var cardContent=ReadWholeMifareCardContent(_psc, out isPelraLinCard, out isVirginCard, out isPscValidated, out isMadCard);
            return new SmartCardInsertedEventArgs(isMadCard, isPelraLinCard, isVirginCard, isPscValidated, cardContent);
        }
        
        /// <summary>
        /// For a 6-byte key, builds an 11-byte command: five header bytes, then the key. Only the
        /// SCardTransmit result is tested. On success a copy of the key is kept in
        /// _lastMifareLoadedKey, so the caller may reuse its array.
        /// </summary>
        protected void MifareLoadKey(byte[] psc)
        {
            const byte loadKeyDataSubPointer = 5;
            byte[] sendBuff = new byte[loadKeyDataSubPointer + psc.Length];
            sendBuff[0] = 255;//class
            sendBuff[1] = 0x82;//instruction byte: LOAD KEY
            sendBuff[2] = 0;//0x00, key structure is Plain Key Loading. If P2=0x01, then Secured Key Loading
            sendBuff[3] = 0x60;//key location 0x60 volatile memory  //0x20 non volativle
            sendBuff[4] = (byte)psc.Length;//if the P2=0x00, Lc should be 6 bytes length key type A or B.
            //if P2=0x01, the key PDU should be 16 bytes length AES-128 key
            Array.Copy(psc, 0, sendBuff, loadKeyDataSubPointer, psc.Length);

            byte[] recvBuff = new byte[16];
            int recvBuffLen = recvBuff.Length;

            SmartCardStuff.SCARD_IO_REQUEST ioRequest = new SmartCardStuff.SCARD_IO_REQUEST();
            ioRequest.dwProtocol = _activeProtocol;
            ioRequest.cbPciLength = Marshal.SizeOf(typeof(SmartCardStuff.SCARD_IO_REQUEST));

            int sCardRes = SmartCardStuff.SCardTransmit(
                _hCard, ref ioRequest, sendBuff,
                sendBuff.Length,
                ref  ioRequest, ref recvBuff[0], ref recvBuffLen);

            if (sCardRes != 0)
            {
                throw new ZenderixCardManagerException(
                    String.Format(CultureInfo.InvariantCulture,
                    "SCardTransmit(FF820060) call has failed with error code {0}: {1}",
                    sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes)));
            }
            _lastMifareLoadedKey = (byte[])psc.Clone();
        }

        /// <summary>
        /// Convenience overload for callers that ignore the card's status bytes; failures still
        /// throw.
        /// </summary>
        protected void MifareAuthenticate(int block)
        {
            byte[] statusBytes = new byte[2];
            MifareAuthenticate(block, ref statusBytes);
        }

        /// <summary>
        /// Authenticates the sector holding the given block with the key last loaded by
        /// MifareLoadKey. Only a failing SCardTransmit throws. The first two reply bytes are copied
        /// into statusBytes when at least two arrived; otherwise the caller's array keeps its
        /// values. statusBytes needs at least two elements.
        /// </summary>
        protected void MifareAuthenticate(int block, ref byte[] statusBytes)
        {
            const byte AuthenticateDataSubPointer = 5;

            byte[] sendBuff = new byte[10];
            sendBuff[0] = 255;                  //AUTHENTICATION instruction class
            sendBuff[1] = 0x86;                 //AUTHENTICATION: 16 BYTE
            sendBuff[2] = 0;                    // High byte MBS of version
            sendBuff[3] = 0;                    // Low byte LSB of version
            sendBuff[4] = 5;
            sendBuff[AuthenticateDataSubPointer + 0] = 0x01;
            sendBuff[AuthenticateDataSubPointer + 1] = 0x00;
            sendBuff[AuthenticateDataSubPointer + 2] = (byte)block;
            sendBuff[AuthenticateDataSubPointer + 3] = 0x60;    // 0x60 = volatile key in pos 0x00
            sendBuff[AuthenticateDataSubPointer + 4] = 0; //0x00;  //00h: Key A ; 01h: Key B 

            byte[] recvBuff = new byte[16];
            int recvBuffLen = recvBuff.Length;

            SmartCardStuff.SCARD_IO_REQUEST ioRequest = new SmartCardStuff.SCARD_IO_REQUEST();
            ioRequest.dwProtocol = _activeProtocol;
            ioRequest.cbPciLength = Marshal.SizeOf(typeof(SmartCardStuff.SCARD_IO_REQUEST));

            int sCardRes = SmartCardStuff.SCardTransmit(
                _hCard, ref ioRequest, sendBuff, sendBuff.Length,
                ref  ioRequest, ref recvBuff[0], ref recvBuffLen);

            if (sCardRes != 0)
            {
                throw new ZenderixCardManagerException(
                    String.Format(CultureInfo.InvariantCulture,
                    "SCardTransmit(FF86) call has failed with error code {0}: {1}",
                    sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes)));
            }

            if (recvBuffLen > 1)
            {
                statusBytes[0] = recvBuff[0];
                statusBytes[1] = recvBuff[1];
            }
        }

        /// <summary>
        /// Unlike the block overload, this one checks the card's reply. Success needs a zero
        /// transmit result, exactly two reply bytes and a first byte of 0x90. s1 and s2 default to
        /// 0xFF for the message when the reply is short; for example, a reply 63 00 is reported
        /// with s1=99 s2=0.
        /// </summary>
        protected void MifareAuthenticate()
        {
            byte[] sendBuff = new byte[6];

            sendBuff[0] = 255;                 /* Class              */
            sendBuff[1] = 0x88;                /* Ins                */
            sendBuff[2] = 0x00;                /* P1                 */
            sendBuff[3] = 0x06;                /*(Old MIFARE1K: 0x00) Key Number                                                                */
            sendBuff[4] = 0x60;                /* location in reader */
            sendBuff[5] = 0x00;/* or 0x01 Key B*/

            byte[] recvBuff = new byte[16];
            int recvBuffLen = recvBuff.Length;

            SmartCardStuff.SCARD_IO_REQUEST ioRequest = new SmartCardStuff.SCARD_IO_REQUEST();
            ioRequest.dwProtocol = _activeProtocol;
            ioRequest.cbPciLength = Marshal.SizeOf(typeof(SmartCardStuff.SCARD_IO_REQUEST));

            int sCardRes = SmartCardStuff.SCardTransmit(
                _hCard, ref ioRequest, sendBuff, sendBuff.Length,
                ref  ioRequest, ref recvBuff[0], ref recvBuffLen);
            byte s1 = recvBuffLen > 0 ? recvBuff[0] : (byte)0xFF;
            byte s2 = recvBuffLen > 1 ? recvBuff[1] : (byte)0xFF;

            if (sCardRes != 0 || recvBuffLen!=2 || recvBuff[0]!=0x90)
            {
                throw new ZenderixCardManagerException(
                    String.Format(CultureInfo.InvariantCulture,
                    "SCardTransmit(FF88) call has failed with error code {0}: {1}, s1={2} s2={3}",
                    sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes), s1, s2));
            }
        }
               
        /// <summary>
        /// recvBuff must have at least one element, since its first element is passed by reference,
        /// and its length is passed as the space available. Returns the byte count SCardTransmit
        /// reported. Callers accept 18: 16 data bytes plus two trailing bytes that are not copied.
        /// </summary>
        protected int MifareReadBlock(int blockNumber, byte[] recvBuff)
        {
            byte[] sendBuff = new byte[5];

            sendBuff[0] = 255;  //Class for MIFARE 1K
            sendBuff[1] = 0xB0; // Ins Read Binary Block
            sendBuff[2] = 0x00;
            sendBuff[3] = (byte)blockNumber;
            sendBuff[4] = 0x00; //(length)

            int recvBuffLen = recvBuff.Length;

            SmartCardStuff.SCARD_IO_REQUEST ioRequest = new SmartCardStuff.SCARD_IO_REQUEST();
            ioRequest.dwProtocol = _activeProtocol;
            ioRequest.cbPciLength = Marshal.SizeOf(typeof(SmartCardStuff.SCARD_IO_REQUEST));

            int sCardRes = SmartCardStuff.SCardTransmit(
                _hCard, ref ioRequest, sendBuff, sendBuff.Length,
                ref  ioRequest, ref recvBuff[0], ref recvBuffLen);

            if (sCardRes != 0)
            {
                throw new ZenderixCardManagerException(
                    String.Format(CultureInfo.InvariantCulture,
                    "SCardTransmit(FFB0) call has failed with error code {0}: {1}",
                    sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes)));
            }
            return recvBuffLen;
        }

        /// <summary>
        /// content needs at least 16 bytes, and only its first 16 are sent; the 21-byte command
        /// holds five header bytes and the block. Success is judged only by the SCardTransmit
        /// result.
        /// </summary>
        protected void MifareWriteBlock(int blockNumber, byte[] content)
        {
            byte[] sendBuff = new byte[21];
            sendBuff[0] = 255; //Class
            sendBuff[1] = 0xD6; // Ins Write Binary Block
            sendBuff[2] = 0x00;//block MSB
            sendBuff[3] = (byte)blockNumber;// blk number (0~255)
            sendBuff[4] = 0x10;//block length
            Array.Copy(content, 0, sendBuff, 5, 16);
            byte[] recvBuff = new byte[16];
            int recvBuffLen = recvBuff.Length;

            SmartCardStuff.SCARD_IO_REQUEST ioRequest = new SmartCardStuff.SCARD_IO_REQUEST();
            ioRequest.dwProtocol = _activeProtocol;
            ioRequest.cbPciLength = Marshal.SizeOf(typeof(SmartCardStuff.SCARD_IO_REQUEST));

            int sCardRes = SmartCardStuff.SCardTransmit(_hCard, ref ioRequest,
                sendBuff, sendBuff.Length,
                ref ioRequest, ref recvBuff[0], ref recvBuffLen);

            if (sCardRes != 0)
            {
                throw new ZenderixCardManagerException(
                    String.Format(CultureInfo.InvariantCulture,
                    "SCardTransmit(FCD6) call has failed with error code {0}: {1}",
                    sCardRes, SmartCardStuff.GetSCardErrMsg(sCardRes)));
            }
        }

        /// <summary>
        /// MadManager gets the key before it is asked whether the card is MAD, and a MAD card is
        /// then read entirely through it. Otherwise the key is loaded and the data blocks are read
        /// into a zeroed 224-byte buffer. Classification always runs on the returned buffer. If the
        /// very first block read fails, the buffer stays all zero and IsVirginMifareCard accepts
        /// it, with isPscValidated false.
        /// </summary>
        protected byte[] ReadWholeMifareCardContent(byte[] psc, out bool isPelraLinCard, out bool isVirginCard, out bool isPscValidated, out bool isMadCard)
        {
            isMadCard = false;
            if (_isMadEnabled)
            {
                MadManager.Psc = psc;
                isMadCard = MadManager.IsMadCard();
            }
            
            byte[] cardContent;
            if (isMadCard)
            {
                cardContent = MadManager.ReadCard(out isPscValidated);
            }
            else
            {
                // The key goes into the reader before the walk below, which authenticates with it.
                MifareLoadKey(psc);
                cardContent = new byte[totalContentLength];
                ReadMifareSectors(cardContent, out isPscValidated);
            }            
            
            isPelraLinCard = IsPelraLinCard(cardContent);
            isVirginCard = IsVirginMifareCard(cardContent);            
            return cardContent;
        }

        /// <summary>
        /// Walks blocks 4 to 63, skipping each block where (i + 1) % 4 == 0 (7, 11, …, 63), and
        /// authenticates at the first block of each group of four. Each good reply adds 16 bytes at
        /// index * 16, but only indexes 0 to 13 fit. Example: block 21 has index 13 and fills bytes
        /// 208 to 223; from block 22 on, data is read and dropped. The first reply that is not 18
        /// bytes long stops the walk and clears isPscVerified.
        /// </summary>
        private void ReadMifareSectors(byte[] cardContent, out bool isPscVerified)
        {
            isPscVerified = true;
            int index=0;
            for (int i = 4; i < 64; i++)
            {
                if ((i + 1) % 4 != 0)//trailing sector skip
                {
                    if (i % 4 == 0)
                    {
                        MifareAuthenticate(i);
                    }
                    byte[] recvBuff = new byte[24];//danno spazio ad eventuali byte extra
                    int recvBuffLenRead = MifareReadBlock(i, recvBuff);
                    // 18 is the 16 block bytes plus two trailing bytes; any other length ends the
                    // read.
                    if (recvBuffLenRead != 18)
                    {
                        isPscVerified = false;
                        return;
                    }
                    for (int j = 0; j < recvBuffLenRead - 2; j++)
                    {
                        int indexCardData=index*16 + j;
                        if (indexCardData < cardContent.Length)
                        {
                            cardContent[indexCardData] = recvBuff[j];
                        }
                    }
                    index++;
                }
            }
        }
        
        /// <summary>
        /// A MAD card is refused when MAD is disabled. With MAD enabled, a card not yet MAD first
        /// gets MAD info created and is then written as MAD, so every write on such a manager goes
        /// through MadManager. Only with MAD disabled does the plain path authenticate with the
        /// loaded key and write blocks directly.
        /// </summary>
        protected void WriteWholeContentOfMifareCard(byte[] content, bool isMadCard)
        {
            if (isMadCard && !_isMadEnabled)
            {
                throw new ArgumentException("MAD not enabled: cannot write MAD card");
            }

            if (_isMadEnabled && !isMadCard)
            {
                //we are requesting createMad as a first operation
                MadManager.CreateMadInfo();
                isMadCard = true;
            }

            if (_isMadEnabled && isMadCard)
            {
                //mad card writing operation
                MadManager.WriteCard(content);
            }
            else
            {
                MifareAuthenticate();
                WriteMifareSectors(content);
            }
        }

        /// <summary>
        /// Pads content with zeros to 224 bytes; longer content makes CopyTo throw. It then writes
        /// 16-byte slices to data blocks 4, 5, 6, 8 … 21, authenticating at blocks 4, 8, 12, 16 and
        /// 20. At block 22 offs is already 224, so the walk returns without writing more.
        /// </summary>
        private void WriteMifareSectors(byte[] content)
        {
            byte[] fullContent = new byte[totalContentLength];
            content.CopyTo(fullContent, 0);

            //finally writing
            int offs = 0;
            for (int sector = 4; sector < 64; ++sector)
            {
                //trailing sector skip
                if ((sector + 1) % 4 != 0)
                {
                    if (sector % 4 == 0)
                    {
                        MifareAuthenticate(sector);
                    }
                    if (offs + 16 > fullContent.Length)
                    {
                        return;
                    }
                    byte[] content16 = new byte[16];
                    Array.Copy(fullContent, offs, content16, 0, 16);
                    offs += 16;
                    MifareWriteBlock(sector, content16);
                }
            }
        }
        /// <summary>
        /// Builds a 16-byte trailer. Bytes 0 to 5 hold the key (a 3-byte PSC written twice), bytes
        /// 6 to 9 are fixed, and each following byte is 0xFF minus the matching key byte. Example:
        /// key {1,2,3,1,2,3} gives bytes 10 to 15 of FE FD FC FE FD FC; a 3-byte PSC sets only
        /// bytes 10 to 12 and leaves 13 to 15 at zero.
        /// </summary>
        protected byte[] GetMifareSectorTrailer(byte[] newPsc)
        {
            byte[] blockToWrite = new byte[16];
            if (newPsc.Length == 3)
            {
                Array.Copy(newPsc, 0, blockToWrite, 0, 3);
                Array.Copy(newPsc, 0, blockToWrite, 3, 3);
            }
            else
            {
                Array.Copy(newPsc, 0, blockToWrite, 0, 6);
            }
            blockToWrite[6] = 0xFF;
            blockToWrite[7] = 0x07;
            blockToWrite[8] = 0x80;
            blockToWrite[9] = 0xFF;
            for (int i = 0; i < newPsc.Length; i++)
            {
                blockToWrite[10 + i] = (byte)(0xFF - newPsc[i]);
            }
            return blockToWrite;
        }
        /// <summary>
        /// A MAD card is handled by MadManager. Otherwise the trailer built from newPsc is written
        /// to blocks 7, 11, …, 63, each after authenticating that block with the key still loaded,
        /// so all 15 sectors from block 4 upward change. The new key, taken from the trailer's
        /// first six bytes, is then loaded and used to authenticate, so later operations on this
        /// card use it.
        /// </summary>
        protected void ChangeMifarePsc(byte[] newPsc)
        {
            if(_isMadEnabled && MadManager.IsMadCard())
            {
                MadManager.ChangePsc(newPsc);
                return;
            }

            MifareAuthenticate();
            byte[] blockToWrite = GetMifareSectorTrailer(newPsc);
            for (int i = 4; i < 64; i++)
            {
                if ((i + 1) % 4 == 0)
                {
                    MifareAuthenticate(i);
                    MifareWriteBlock(i, blockToWrite);
                }
            }
            byte[] newKey = new byte[6];
            Array.Copy(blockToWrite, newKey, 6);
            MifareLoadKey(newKey);
            MifareAuthenticate();
        }
        #endregion
        #region exported
        /// <summary>
        /// Routes by card type. A chip card can never be MAD, so that combination is rejected
        /// before any write.
        /// </summary>
        public void WriteWholeContentOfCard(byte[] content, bool isMadCard)
        {
            if (_smartCardType == SmartCardType.Chip)
            {
                if (isMadCard)
                {
                    throw new ArgumentException("Chip card cannot be MAD");
                }
                WriteWholeContentOfSLE4442Card(content);
                return;
            }
            WriteWholeContentOfMifareCard(content, isMadCard);
        }

        /// <summary>
        /// The public PSC is always 3 bytes. Chip cards change it from the configured _psc. RFID
        /// cards take the 3 bytes written twice, as the constructor does; for example, {7,8,9}
        /// becomes {7,8,9,7,8,9}.
        /// </summary>
        public void ChangePsc(byte[] newPsc)
        {
            if (newPsc.Length != 3)
            {
                throw new ArgumentException("PSC length is invalid. It must be 3");
            }
            if (_smartCardType == SmartCardType.Chip)
            {
                ChangeSLE4442Psc(newPsc);
                return;
            }
            byte[] fullPsc = new byte[2 * newPsc.Length];
            Array.Copy(newPsc, 0, fullPsc, 0, newPsc.Length);
            Array.Copy(newPsc, 0, fullPsc, newPsc.Length, newPsc.Length);
            ChangeMifarePsc(fullPsc);
        }

        /// <summary>
        /// Cleaning is a write of an empty array: chip memory becomes all 0xFF, plain RFID blocks
        /// become all zero, and a MAD manager receives the empty content.
        /// </summary>
        public void CleanWholeContentOfCard(bool isMadCard)
        {
            if (_smartCardType == SmartCardType.Chip)
            {
                WriteWholeContentOfSLE4442Card(new byte[0]);
                return;
            }
            WriteWholeContentOfMifareCard(new byte[0], isMadCard);
        }

        /// <summary>
        /// Chip cards have no identification and give an empty string. Any exception is raised
        /// through OnSmartCardError on the calling thread's path and then swallowed, so an empty
        /// result may mean either no identification or a failure.
        /// </summary>
        public string ReadCardIdentificationFor3rdPart()
        {
            try
            {
                if (_smartCardType == SmartCardType.Chip)
                {
                    return string.Empty;
                }
                return ReadMifareCardIdentificationFor3rdPart();
            }
            catch (Exception ex)
            {
                OnSmartCardError(new System.IO.ErrorEventArgs(ex));
                return string.Empty;
            }
        }

        /// <summary>
        /// Does nothing for chip cards; failures are reported through OnSmartCardError instead of
        /// being thrown.
        /// </summary>
        public void WriteCardIdentificationFor3rdPart(string plantFinal,int cardNumber)
        {
            try
            {
                if (_smartCardType == SmartCardType.Chip)
                {
                    return;
                }
                WriteMifareCardIdentificationFor3rdPart(plantFinal, cardNumber);
            }
            catch (Exception ex)
            {
                OnSmartCardError(new System.IO.ErrorEventArgs(ex));
            }
        }

        /// <summary>
        /// Skipped for MAD cards. Block 1 is written with the factory key, and the previously
        /// loaded key is restored in the finally, even on failure. The text is the plant padded
        /// with '0' to 4 characters, the number padded to 8, then spaces up to 16. Example: plant
        /// "7" and number 42 give "000700000042" plus four spaces. Longer text is cut to 16 bytes
        /// by MifareWriteBlock.
        /// </summary>
        protected void WriteMifareCardIdentificationFor3rdPart(string plantFinal,int cardNumber)
        {
            if (_isMadEnabled && MadManager.IsMadCard())
            {
                //unuseful feature for mad cards
                return;
            }
            byte[] lastLoadedKey = (byte[])_lastMifareLoadedKey.Clone();
            try
            {
                MifareLoadKey(FactoryPsc);
                MifareAuthenticate(0);
                plantFinal = plantFinal.PadLeft(4, '0');
                string cardNumberFull = cardNumber.ToString(CultureInfo.InvariantCulture).PadLeft(8, '0');
                string final = (plantFinal + cardNumberFull).PadRight(16);
                ASCIIEncoding asEncoding = new ASCIIEncoding();
                byte[] blockToWrite = asEncoding.GetBytes(final);
                MifareWriteBlock(1, blockToWrite);
            }
            finally
            {
                MifareLoadKey(lastLoadedKey);
                MifareAuthenticate();
            }
        }

        /// <summary>
        /// Reads block 1 with the factory key, then restores the earlier key in the finally, which
        /// also runs on the early returns. The first 16 bytes are decoded as ASCII, trimmed, and
        /// returned only if every character is a digit. Example: "000700000042    " gives
        /// "000700000042", while any letter gives an empty string.
        /// </summary>
        private string ReadMifareCardIdentificationFor3rdPart()
        {
            if (_isMadEnabled && MadManager.IsMadCard())
            {
                //unuseful feature for mad cards
                return string.Empty;
            }
            byte[] lastLoadedKey = (byte[])_lastMifareLoadedKey.Clone();
            string ret;
            try
            {
                MifareLoadKey(FactoryPsc);
                MifareAuthenticate(0);
                byte[] recvBuf = new byte[24];
                int recvBuffLenRead;
                recvBuffLenRead = MifareReadBlock(1, recvBuf);
                if (recvBuffLenRead != 18)
                {
                    return string.Empty;
                }
                // GetString decodes all 24 buffer bytes; Substring then keeps the 16 block bytes.
                string s = System.Text.Encoding.ASCII.GetString(recvBuf).Substring(0, 16).Trim();
                foreach (char c in s)
                {
                    if (!char.IsDigit(c))
                    {
                        return string.Empty;
                    }
                }
                ret = s;
            }
            finally
            {
                MifareLoadKey(lastLoadedKey);
                MifareAuthenticate();
            }
            return ret;
        }
        #endregion
        #region helpers

        /// <summary>
        /// Compares the ASCII text of the first 7 content bytes with the marker as a card holds
        /// it: the 7-byte marker field keeps "PelraLi" of "PelraLin". Arrays shorter than 7 bytes
        /// are never accepted.
        /// </summary>
        private static bool IsPelraLinCard(byte[] cardDataBlock)
        {
            if (cardDataBlock.Length < 7)
            {
                return false;
            }
            string stringReceived = System.Text.Encoding.ASCII.GetString(cardDataBlock, 0, 7);
            return stringReceived == "PelraLin".Substring(0, 7);
        }

        /// <summary>
        /// Compares two psc
        /// </summary>
        /// <param name="psc1">the 1st psc</param>
        /// <param name="psc2">the 2nd psc</param>
        /// <returns>true if the 2 psc are equal, false otherwise</returns>
        internal static bool ComparePsc(byte[] psc1, byte[] psc2)
        {
            if (psc1 == null || psc2 == null)
            {
                return false;
            }
            for (int i = 0; i < 3; ++i)
            {
                if (psc1[i] != psc2[i])
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// True when the first three bytes of psc are 0xFF; a null psc gives false.
        /// </summary>
        protected static bool IsFactoryPsc(byte[] psc)
        {
            return ComparePsc(psc, FactoryPsc);
        }
        #endregion
    }
}
