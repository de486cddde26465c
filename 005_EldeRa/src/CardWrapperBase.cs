using System;
using System.Collections.Generic;
using NormeNo;
using System.ComponentModel;
using System.Windows.Threading;
using System.IO;

namespace EldeRa
{
    /// <summary>
    /// Provides a wrapper around the common functionality.
    /// </summary>
    internal class CardWrapperBase
    {
        /// <summary>
        /// Every card operation and event goes through this single manager, created once in the
        /// constructor.
        /// </summary>
        private ZenderixCardAdvancedManager _zenderixCardAdvancedManager;

        /// <summary>
        /// Initializes a new instance of the <see cref="CardWrapperBase"/> class.
        /// </summary>
        /// <param name="sct">The sct.</param>
        /// <param name="isMadEnabled">if set to <c>true</c> [is mad enabled].</param>
        /// <param name="dispatcher">The dispatcher.</param>
        /// <param name="synchronizeInvoke">The synchronize invoke.</param>
        /// <param name="plantCode">The plant code.</param>
        /// <param name="isFactory">if set to <c>true</c> [is factory].</param>
        public CardWrapperBase(SmartCardType sct, bool isMadEnabled, 
            Dispatcher dispatcher, ISynchronizeInvoke synchronizeInvoke, 
            string plantCode, bool isFactory)
        {
            // Maps our SmartCardType to the library enum by member name, so both enums must keep
            // the same member names or Enum.Parse throws.
            NormeNo.ZenderixCardManager.SmartCardType zenderixSCT =
                (NormeNo.ZenderixCardManager.SmartCardType)Enum.Parse(typeof(NormeNo.ZenderixCardManager.SmartCardType), sct.ToString());

            // The first PSC depends on isFactory, the second is always CallaniaPsc, and the third
            // is derived from the plant code.
            _zenderixCardAdvancedManager = new ZenderixCardAdvancedManager(zenderixSCT, isMadEnabled, dispatcher, synchronizeInvoke,
                isFactory ? FactoryPsc : CallaniaPsc, CallaniaPsc, 
                ComputePsc(plantCode));
            // The handlers are attached in the constructor, so events fire only after Start is
            // called, with no subscription step in between.
            _zenderixCardAdvancedManager.SmartCardAdvancedInserted += new EventHandler<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs>(_zenderixCardAdvancedManager_SmartCardAdvancedInserted);
            _zenderixCardAdvancedManager.SmartCardError += new EventHandler<ErrorEventArgs>(_zenderixCardAdvancedManager_SmartCardError);
            _zenderixCardAdvancedManager.SmartCardInserted += new EventHandler<ZenderixCardManager.SmartCardInsertedEventArgs>(_zenderixCardAdvancedManager_SmartCardInserted);
            _zenderixCardAdvancedManager.SmartCardRemoved += new EventHandler<ZenderixCardManager.SmartCardRemovedEventArgs>(_zenderixCardAdvancedManager_SmartCardRemoved);
        }

        /// <summary>
        /// Occurs when [smart card advanced inserted].
        /// </summary>
        [field:NonSerialized]
        public event EventHandler<ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs> SmartCardAdvancedInserted;

        /// <summary>
        /// Raises the <see cref="E:SmartCardAdvancedInserted"/> event.
        /// </summary>
        /// <param name="e">The <see cref="NormeNo.ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs"/> instance containing the event data.</param>
        protected virtual void OnSmartCardAdvancedInserted(ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs e)
        {
            // With no subscribers the event is null and is simply not raised.
            if (SmartCardAdvancedInserted != null)
            {
                SmartCardAdvancedInserted(this, e);
            }
        }

        /// <summary>
        /// Handles the SmartCardAdvancedInserted event of the _zenderixCardAdvancedManager control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="NormeNo.ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs"/> instance containing the event data.</param>
        protected virtual void _zenderixCardAdvancedManager_SmartCardAdvancedInserted(object sender, ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs e)
        {
            OnSmartCardAdvancedInserted(e);
        }

        /// <summary>
        /// Occurs when [smart card error].
        /// </summary>
        [field: NonSerialized]
        public event EventHandler<ErrorEventArgs> SmartCardError;

        /// <summary>
        /// Raises the <see cref="E:SmartCardError"/> event.
        /// </summary>
        /// <param name="e">The <see cref="System.IO.ErrorEventArgs"/> instance containing the event data.</param>
        protected virtual void OnSmartCardError(ErrorEventArgs e)
        {
            if (SmartCardError != null)
            {
                SmartCardError(this, e);
            }
        }

        /// <summary>
        /// Handles the SmartCardError event of the _zenderixCardAdvancedManager control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.IO.ErrorEventArgs"/> instance containing the event data.</param>
        protected virtual void _zenderixCardAdvancedManager_SmartCardError(object sender, ErrorEventArgs e)
        {
            OnSmartCardError(e);
        }

        /// <summary>
        /// Occurs when [smart card inserted].
        /// </summary>
        [field:NonSerialized]
        public event EventHandler<ZenderixCardManager.SmartCardInsertedEventArgs> SmartCardInserted;

        /// <summary>
        /// Raises the <see cref="E:SmartCardInserted" /> event.
        /// </summary>
        /// <param name="e">The <see cref="ZenderixCardManager.SmartCardInsertedEventArgs" /> instance containing the event data.</param>
        protected virtual void OnSmartCardInserted(ZenderixCardManager.SmartCardInsertedEventArgs e)
        {
            if (SmartCardInserted != null)
            {
                SmartCardInserted(this, e);
            }
        }

        /// <summary>
        /// Handles the SmartCardInserted event of the _zenderixCardAdvancedManager control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="NormeNo.ZenderixCardManager.SmartCardInsertedEventArgs"/> instance containing the event data.</param>
        protected virtual void _zenderixCardAdvancedManager_SmartCardInserted(object sender, ZenderixCardManager.SmartCardInsertedEventArgs e)
        {
            OnSmartCardInserted(e);
        }

        /// <summary>
        /// Occurs when [smart card removed].
        /// </summary>
        [field: NonSerialized]
        public event EventHandler<ZenderixCardManager.SmartCardRemovedEventArgs> SmartCardRemoved;

        /// <summary>
        /// Raises the <see cref="E:SmartCardRemoved"/> event.
        /// </summary>
        /// <param name="e">The <see cref="NormeNo.ZenderixCardManager.SmartCardRemovedEventArgs"/> instance containing the event data.</param>
        protected virtual void OnSmartCardRemoved(ZenderixCardManager.SmartCardRemovedEventArgs e)
        {
            if (SmartCardRemoved != null)
            {
                SmartCardRemoved(this, e);
            }
        }

        /// <summary>
        /// Handles the SmartCardRemoved event of the _zenderixCardAdvancedManager control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="NormeNo.ZenderixCardManager.SmartCardRemovedEventArgs"/> instance containing the event data.</param>
        protected virtual void _zenderixCardAdvancedManager_SmartCardRemoved(object sender, ZenderixCardManager.SmartCardRemovedEventArgs e)
        {
            OnSmartCardRemoved(e);
        }

        /// <summary>
        /// Gets the callania PSC.
        /// </summary>
        /// <value>The callania PSC.</value>
        internal byte[] CallaniaPsc {
            // A new array is returned on each get, so a caller changing it cannot alter the value
            // later callers see.
            get {
                return new byte[] {0x00, 0x00, 0x00};
            }
        }

        /// <summary>
        /// Gets the factory PSC.
        /// </summary>
        /// <value>The factory PSC.</value>
        internal byte[] FactoryPsc {
            get {
                return new byte[] {0xFF, 0xFF, 0xFF};
            }
        }

        /// <summary>
        /// Initializes the wrappers.
        /// </summary>
        public void Start()
        {
            _zenderixCardAdvancedManager.Start();
        }

        /// <summary>
        /// Detachs the wrappers.
        /// </summary>
        public void Stop()
        {
            _zenderixCardAdvancedManager.Stop();
        }

        /// <summary>
        /// Writes the whole content of card.
        /// </summary>
        public void WriteWholeContentOfCard(byte[] content, bool isMadCard)
        {
            _zenderixCardAdvancedManager.WriteWholeContentOfCard(content, isMadCard);
        }

        /// <summary>
        /// Changes the PSC.
        /// </summary>
        /// <param name="newPsc">The new PSC.</param>
        public void ChangePsc(byte[] newPsc)
        {
            _zenderixCardAdvancedManager.ChangePsc(newPsc);
        }

        /// <summary>
        /// Cleans the whole content of card.
        /// </summary>
        public void CleanWholeContentOfCard(bool isMadCard)
        {
            _zenderixCardAdvancedManager.CleanWholeContentOfCard(isMadCard);
        }

        /// <summary>
        /// Determines whether [is smart card terminal enabled].
        /// </summary>
        /// <returns>
		/// 	<c>true</c> if [is smart card terminal enabled]; otherwise, <c>false</c>.
        /// </returns>
        public bool IsSmartCardTerminalEnabled()
        {
            return _zenderixCardAdvancedManager.IsSmartCardTerminalEnabled();
        }

        /// <summary>
        /// Changes the PSC from callania.
        /// </summary>
        /// <param name="newPsc">The new PSC.</param>
        public void ChangePscFromCallania(byte[] newPsc)
        {
            // The wrapper name says Callania while the library method says PscVirgin; both names
            // refer to the same operation.
            _zenderixCardAdvancedManager.ChangePscFromPscVirgin(newPsc);
        }

        /// <summary>
        /// Changes the PSC from callania to plant.
        /// </summary>
        public void ChangePscFromCallaniaToPlant()
        {
            _zenderixCardAdvancedManager.ChangePscFromPscVirginToPlant();
        }

        /// <summary>
        /// Writes the whole content of card described by the descriptor.
        /// </summary>
        /// <param name="smartCardDescriptor">The smart card descriptor.</param>
        /// <param name="infos">The infos to write.</param>
        /// <param name="isMadCard">if set to <c>true</c> [is mad card].</param>
        /// <returns></returns>
        public byte[] WriteWholeContentOfCard(SmartCardDescriptor smartCardDescriptor, 
            Dictionary<string, String> infos, bool isMadCard)
        {
            return _zenderixCardAdvancedManager.WriteWholeContentOfCard(smartCardDescriptor, infos, isMadCard);
        }

        /// <summary>
        /// Remakes the card like virgin.
        /// </summary>
        /// <param name="isMadCard">if set to <c>true</c> [is mad card].</param>
        public void RemakeCardLikeVirgin(bool isMadCard)
        {
            // The first argument passed to the library is always true.
            _zenderixCardAdvancedManager.RemakeCardLikeVirgin(true, isMadCard);
        }

        /// <summary>
        /// Computes the PSC.
        /// </summary>
        /// <param name="plantCode">The plant code.</param>
        /// <returns></returns>
        protected byte[] ComputePsc(string plantCode) 
        {
            // Derives a 3-byte PSC from the plant code: the first 6 characters give the laboratory
            // code and the 7th gives the virgin card category, and together they seed the
            // generator.
            EldeRa.PcsAlgorithm pcsAlgorithm = new PcsAlgorithm();
            int laboratoryCode = 0;
            // plantCode must be at least 7 characters or Substring throws; a non-numeric part is
            // left at 0 because TryParse's failure result is ignored.
            Int32.TryParse(plantCode.Substring(0, 6), out laboratoryCode);
            byte virginCardCategoryCode = 0;
            // For example, "1234567" gives a laboratory code of 123456 and a category of 7. A
            // category above 255 cannot occur, since it is a single character.
            byte.TryParse(plantCode.Substring(6, 1), out virginCardCategoryCode);
            pcsAlgorithm.Rand2Seed(laboratoryCode, virginCardCategoryCode);
            // Each Rand2 result is cut down to its low byte. The same plant code always gives the
            // same PSC, because the generator is reseeded on every call.
            return new byte[] {(byte)pcsAlgorithm.Rand2(),
                                (byte)pcsAlgorithm.Rand2(),
                                (byte)pcsAlgorithm.Rand2()};
        }
    }

}
