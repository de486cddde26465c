/*
 * Classifies an inserted SLE4442 or RFID card as virgin, plant, special Callania or invalid, and
 * also writes, re-keys and wipes cards. The overridden insertion handler takes the base event data
 * and may re-check the PSC or re-read the whole Mifare card with the virgin PSC. It then picks a
 * ValidationTypes value and raises SmartCardAdvancedInserted with that value and the card
 * descriptor, marshalled through the dispatcher or ISynchronizeInvoke given at construction. The
 * write methods pad each descriptor field with spaces, join the fields and pass the bytes to the
 * base writers.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using System.Windows.Threading;
using System.ComponentModel;

using PelraLin.Kernel.BE;


namespace NormeNo
{
    /// <summary>
    /// Gestisce la lettura e la scrittura delle schede attraverso l'uso di Dispatcher e SynchronizeInvoke.
    /// Grazie ai parametri di inizializzazione del gestore delle schede possono essere eliminati tutti gli usi
    /// diretti di Dispatcher.Invoke e SyncrhonizeInvoke.Invoke nella gestione del visore.
    /// </summary>
    public class ZenderixCardAdvancedManager : ZenderixCardManager
    {

        #region Events

        /// <summary>
        /// Evento di inserimento di una Smart Card
        /// </summary>
        public event EventHandler<SmartCardAdvancedInsertedEventArgs> SmartCardAdvancedInserted;

        /// <summary>
        /// Marshals the event to the right thread. If a dispatcher is set and this is not its
        /// thread, the method re-enters itself through Dispatcher.Invoke. Otherwise, if the
        /// ISynchronizeInvoke reports InvokeRequired, it re-enters through that. Only then do
        /// handlers run directly, so the thread check must come before the call. Both Invoke calls
        /// block until the handlers finish.
        /// </summary>
        protected virtual void OnSmartCardAdvancedInserted(SmartCardAdvancedInsertedEventArgs e)
        {
            if (SmartCardAdvancedInserted != null)
            {
                if (_dispatcher != null && _dispatcher.Thread != System.Threading.Thread.CurrentThread)
                {
                    _dispatcher.Invoke(DispatcherPriority.Normal, new OnSmartCardAdvancedInsertedInvoker(this.OnSmartCardAdvancedInserted), e);
                }
                else if (_synchronizeInvoke != null && _synchronizeInvoke.InvokeRequired)
                {
                    _synchronizeInvoke.Invoke(new OnSmartCardAdvancedInsertedInvoker(this.OnSmartCardAdvancedInserted), new object[] { e });
                }
                else
                {
                    this.SmartCardAdvancedInserted(this, e);
                }
            }
        }

        #endregion


        #region Events Invokers

        /// <summary>
        /// Has the same signature as OnSmartCardAdvancedInserted, so that method can be handed to
        /// Dispatcher.Invoke and ISynchronizeInvoke.Invoke.
        /// </summary>
        private delegate void OnSmartCardAdvancedInsertedInvoker(SmartCardAdvancedInsertedEventArgs e);

        #endregion


        #region Properties

        public byte[] VirginPsc { get; set; }

        /// <summary>
        /// Used only for the SLE4442 PIN check on cards whose descriptor is medium or large.
        /// </summary>
        private byte[] CallaniaPsc { get; set; }

        #endregion


        #region Constructors

        /// <summary>
        /// The plant PSC goes to the base class. The virgin and Callania PSCs are kept here. When
        /// isMadEnabled is set, MadManager is assigned a manager built from all three PSCs.
        /// </summary>
        public ZenderixCardAdvancedManager(SmartCardType sct, Boolean isMadEnabled, 
            Dispatcher dispatcher, ISynchronizeInvoke synchronizeInvoke,
            byte[] virginPsc, byte[] callaniaPsc, byte[] plantPsc)
            : base(sct, isMadEnabled, dispatcher, synchronizeInvoke, plantPsc)
        {
            VirginPsc = virginPsc;
            CallaniaPsc = callaniaPsc;

            if (isMadEnabled)
            {
                MadManager = new ZenderixCardMadManager(virginPsc, callaniaPsc, plantPsc);
            }
        }

        #endregion


        #region Public Methods

        public enum ValidationTypes { InvalidCard = 0, VirginCard, PlantCard, SpecialCallaniaCard };

        /// <summary>
        /// Does not call the base implementation. It raises only SmartCardAdvancedInserted, built
        /// from locals that the checks below may overwrite.
        /// </summary>
        protected override void OnSmartCardInserted(SmartCardInsertedEventArgs e)
        {
            SmartCardDescriptor cardDescriptor = SmartCardDescriptor.GetCardDescriptor(e.CardContent);
            ValidationTypes validation = ValidationTypes.InvalidCard;
            // Local copies are needed because the RFID path overwrites all four flags and the
            // content through out parameters.
            bool isPelraLinCard = e.IsPelraLinCard, isVirginCard = e.IsVirginCard, isPscValidated = e.IsPscValidated, isMadCard = e.IsMadCard;
            byte[] cardContent = e.CardContent;

            if (_smartCardType == SmartCardType.SLE4442)
            {
                //Nel caso di Tessere Vergini non veniva letto adeguatamente la PSC
                if (isVirginCard)
                {
                    if (!isPscValidated)
                    {
                        // Two checks must both pass: the card must accept the virgin PSC, and
                        // _validatingPsc must equal it.
                        isPscValidated = VerifySLE4442CardPin(VirginPsc);
                        isPscValidated = isPscValidated && ComparePsc(_validatingPsc, VirginPsc);
                    }

                    validation = isPscValidated ? ValidationTypes.VirginCard : ValidationTypes.InvalidCard;
                }
                //Si tratta di uan tessera Callania
                else if (cardDescriptor.CardType == CardTypes.CardMedium || cardDescriptor.CardType == CardTypes.CardLarge)
                {
                    // Medium and large descriptors are checked against the Callania PSC; this
                    // overwrites isPscValidated, so the event reports the Callania check result
                    // rather than the plant one.
                    isPscValidated = VerifySLE4442CardPin(CallaniaPsc);
                    validation = isPscValidated ? ValidationTypes.SpecialCallaniaCard : ValidationTypes.InvalidCard;
                }
                //Una tessera Zenderix normale basta che abbia gli stessi parametri della PSC della posto
                else if (isPelraLinCard)
                {
                    // A plant card has no extra check here; it relies on the PSC result already in
                    // the base event data.
                    validation = isPscValidated ? ValidationTypes.PlantCard : ValidationTypes.InvalidCard;
                }
                else
                {
                    validation = ValidationTypes.InvalidCard;
                }
            }
            else if (_smartCardType == SmartCardType.RFID)
            {
                // Records that the card was re-read with the virgin key, so the classification
                // below accepts only virgin or Callania results.
                bool forceReadingWithVirginPsc = false;
                //Con RFID leggiamo la scheda come virgine
                if (!isPscValidated)
                {
                    // The key array holds the virgin PSC twice in a row. For example, a PSC of
                    // bytes A B C becomes A B C A B C.
                    byte[] updatedPsc = new byte[2 * VirginPsc.Length];

                    Array.Copy(VirginPsc, 0, updatedPsc, 0, VirginPsc.Length);
                    Array.Copy(VirginPsc, 0, updatedPsc, VirginPsc.Length, VirginPsc.Length);

                    forceReadingWithVirginPsc = true;

                    //Proviamo a leggere la scheda con la psc virgine
                    cardContent = ReadWholeMifareCardContent(updatedPsc, out isPelraLinCard, out isVirginCard, out isPscValidated, out isMadCard);
                    // The descriptor is rebuilt because the card content has just been replaced by
                    // the re-read.
                    cardDescriptor = SmartCardDescriptor.GetCardDescriptor(cardContent);
                }

                // A card read with the virgin PSC can only be virgin or special Callania; if
                // neither matches, or the PSC still fails, validation stays InvalidCard.
                if (forceReadingWithVirginPsc)
                {
                    if (isPscValidated)
                    {
                        if (isVirginCard)
                        {
                            validation = ValidationTypes.VirginCard;
                        }
                        //Si tratta di uan tessera Callania
                        else if (cardDescriptor.CardType == CardTypes.CardMedium
                            || cardDescriptor.CardType == CardTypes.CardLarge)
                        {
                            validation = ValidationTypes.SpecialCallaniaCard;
                        }
                    }
                }
                else if (isPscValidated)
                {
                    // This branch runs only when the base data already reported a validated PSC.
                    // Here a virgin flag alone is not enough: IsFactoryPsc(VirginPsc) must also
                    // hold, otherwise the card falls through to the plant or invalid checks.
                    if (isVirginCard && IsFactoryPsc(VirginPsc))
                    {
                        validation = ValidationTypes.VirginCard;
                    }
                    else if (isPelraLinCard)
                    {
                        validation = ValidationTypes.PlantCard;
                    }
                    else
                    {
                        validation = ValidationTypes.InvalidCard;
                    }
                }
            }
            
            // Carries the possibly updated flags, content and descriptor. For any other card type,
            // validation stays InvalidCard.
            SmartCardAdvancedInsertedEventArgs advancedEventArgs =  new SmartCardAdvancedInsertedEventArgs(
                isMadCard, isPelraLinCard, isVirginCard, isPscValidated, cardContent, validation, cardDescriptor);
            OnSmartCardAdvancedInserted(advancedEventArgs);
        }

        #endregion


        /// <summary>
        /// Extends the base insertion data with the chosen classification and the descriptor parsed
        /// from the content.
        /// </summary>
        public class SmartCardAdvancedInsertedEventArgs : SmartCardInsertedEventArgs
        {
            public SmartCardAdvancedInsertedEventArgs
                (bool isMadCard, bool isPelraLinCard, bool isVirginCard, bool isPscValidated, byte[] cardContent,
                    ValidationTypes validation, SmartCardDescriptor descriptor) : base
                    (isMadCard, isPelraLinCard, isVirginCard, isPscValidated, cardContent)
            {
                this.Validation = validation;
                this.Descriptor = descriptor;
            }
            public ValidationTypes Validation { get; private set; }
            public SmartCardDescriptor Descriptor { get; private set; }
        }


        /// <summary>
        /// Returns true unconditionally.
        /// </summary>
        public bool IsSmartCardTerminalEnabled()
        {
            return true;
        }


        /// <summary>
        /// For SLE4442 the PSC changes only when _validatingPsc equals the virgin PSC; otherwise
        /// nothing happens and nothing reports it. Every other card type goes to ChangeMifarePsc
        /// with no such check.
        /// </summary>
        public void ChangePscFromPscVirgin(Byte[] newPsc)
        {
            //Necessario controllare la PSC in chiaro
            if (_smartCardType == SmartCardType.SLE4442)
            {
                if (ComparePsc(_validatingPsc, VirginPsc))
                {
                    ChangeSLE4442Psc(VirginPsc, newPsc);
                }
            }
            else
            {
                ChangeMifarePsc(newPsc);
            }
        }

        /// <summary>
        /// Re-keys a virgin card to the plant PSC held in the base field _psc.
        /// </summary>
        public void ChangePscFromPscVirginToPlant()
        {
            ChangePscFromPscVirgin(this._psc);
        }

        /// <summary>
        /// Scrive l'intero contenuto della scheda secondo il descrittore
        /// </summary>
        /// <param name="isMadCard"></param>
        public byte[] WriteWholeContentOfCard(SmartCardDescriptor smartCardDescriptor, 
            Dictionary<string, string> infos, Boolean isMadCard)
        {
            // Any type other than SLE4442 takes the Mifare path. isMadCard matters only there.
            if (_smartCardType == SmartCardType.SLE4442)
            {
                return WriteWholeContentOfSLE4442Card(smartCardDescriptor, infos);
            }
            else
            {
                return WriteWholeContentOfMifareCard(smartCardDescriptor, infos, isMadCard);
            }
        }

        /// <summary>
        /// Scrive il contenuto del pacchetto SLE4442
        /// </summary>
        private byte[] WriteWholeContentOfSLE4442Card(SmartCardDescriptor smartCardDescriptor, Dictionary<string, string> infos)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                // Each field takes exactly field.Size bytes, in descriptor order. For example,
                // with Size 5, "AB" becomes A B space space space, and "ABCDEFG" is cut to ABCDE.
                // A field name missing from infos throws KeyNotFoundException.
                foreach (SmartCardDescriptor.SmartCardFieldDescriptor field in smartCardDescriptor)
                {
                    byte[] data = new byte[field.Size];
                    byte[] encoded = Encoding.ASCII.GetBytes(infos[field.Name]);
                    Array.Copy(encoded, data, Math.Min(data.Length, encoded.Length));
                    //Riempiamo i dati appezzi in eccesso col carattere vuoto
                    for (int i = encoded.Length; i < data.Length; i++)
                    {
                        data[i] = (byte)' ';
                    }

                    ms.Write(data, 0, data.Length);
                }
                byte[] cardContent = ms.ToArray();
                // The byte-array overload performs the card write. The same bytes are returned to
                // the caller.
                WriteWholeContentOfSLE4442Card(cardContent);

                return cardContent;
            }
        }


        /// <summary>
        /// Scrive il contenuto del pacchetto Mifare
        /// </summary>
        private byte[] WriteWholeContentOfMifareCard(SmartCardDescriptor smartCardDescriptor, 
            Dictionary<string, string> infos, Boolean isMadCard)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                // Uses the same fixed-width, space-padded layout as the SLE4442 path, so both card
                // types get identical content for the same descriptor.
                foreach (SmartCardDescriptor.SmartCardFieldDescriptor field in smartCardDescriptor)
                {
                    byte[] data = new byte[field.Size];
                    byte[] encoded = Encoding.ASCII.GetBytes(infos[field.Name]);
                    Array.Copy(encoded, data, Math.Min(data.Length, encoded.Length));
                    //Riempiamo i dati appezzi in eccesso col carattere vuoto
                    for (int i = encoded.Length; i < data.Length; i++)
                    {
                        data[i] = (byte)' ';
                    }

                    ms.Write(data, 0, data.Length);
                }

                byte[] cardContent = ms.ToArray();
                // Writes the bytes through the base Mifare writer, passing isMadCard along, and
                // returns the same bytes.
                WriteWholeContentOfMifareCard(cardContent, isMadCard);

                return cardContent;
            }
        }

        public void AdvancedWriteCardIdentificationFor3rdPart(Dictionary<string, string> infos)
        {
            // Exceptions are passed to OnSmartCardError instead of reaching the caller. SLE4442
            // cards are skipped with no error.
            try
            {
                if (_smartCardType != SmartCardType.SLE4442)
                {
                    AdvancedMifareWriteCardIdentificationFor3rdPart(infos);
                }
            }
            catch (Exception ex)
            {
                OnSmartCardError(new ErrorEventArgs(ex));
            }
        }

        private void AdvancedMifareWriteCardIdentificationFor3rdPart(Dictionary<string, string> infos)
        {
            // When infos is null, the card gets the identification "0000" with card number 0.
            if (infos == null)
            {
                WriteMifareCardIdentificationFor3rdPart("0000", 0);
                return;
            }
                        
            // Both keys are required. A missing key or a non-numeric CardNumber throws here, and
            // the caller reports it as a card error.
            int cardNumber = int.Parse(infos["CardNumber"], CultureInfo.InvariantCulture);
            string plantFinal = infos["PlantFinal"];

            WriteMifareCardIdentificationFor3rdPart(plantFinal, cardNumber);
        }
          

        /// <summary>
        /// Clears the content first. Only afterwards, and only if changeAlsoPsc is set, does it
        /// switch the PSC back to the virgin one.
        /// </summary>
        public void RemakeCardLikeVirgin(bool changeAlsoPsc, bool isMadCard)
        {
            CleanWholeContentOfCard(isMadCard);
            if (changeAlsoPsc)
            {
                ChangePsc(VirginPsc);
            }            
        }
    }
}
