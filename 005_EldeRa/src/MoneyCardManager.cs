/*
 * Exposes a COM-visible smart card manager that listens to a CardWrapperBase reader, keeps the
 * content of the inserted card and republishes insertion, removal and error events, decoding the
 * card fields for insertions. Its public methods create, update, convert, recharge, refund and
 * clear cards of several types. Each Write method builds a full field dictionary from the type's
 * SmartCardDescriptor, writes the whole card through the wrapper and upserts the matching Cards
 * row; for amount-bearing types it also records a movement measured against the balance read at
 * insertion. Card state lives in fields set only by the wrapper's events, so the card operations
 * depend on an insertion event having arrived. Initialize or Initialize2 must run before Start,
 * which builds the wrapper, and Stop releases it.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using NormeNo;
using static NormeNo.ZenderixCardAdvancedManager;
using static NormeNo.ZenderixCardManager;
using EldeRa.BusinessLayer.Cards;
using EldeRa.BusinessLayer.Master;
using EldeRa.BusinessLayer.Movements;
using EldeRa.BusinessLayer.Security;
using EldeRa.BusinessLayer.Settings;
using PelraLin.Kernel.BE;
using System.Globalization;
using System.Xml;
using System.Windows.Forms;

namespace EldeRa
{
    /// <summary>
    /// ClassInterfaceType.None stops COM interop from generating a class interface, so COM clients
    /// reach the members only through IMoneyCardManager. ComSourceInterfaces names
    /// IMoneyCardManagerEvents as the source interface through which the three public events below
    /// reach COM sinks. The fixed Guid keeps the class identifier the same for registered clients.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("C63CF442-C45C-4746-AE89-DF46CF9F7290")]
    [ComSourceInterfaces(typeof(IMoneyCardManagerEvents))]
    public class MoneyCardManager : IMoneyCardManager
    {
        #region Private fields

        // Parameters used to read DB
        private string _providerName;
        /// <summary>
        /// Provider name and connection string are stored once and passed unchanged to every
        /// MovementsBLL, MasterBLL, CardsBLL, SettingsBLL and SecurityBLL created below. Each call
        /// builds its own BLL inside a using block, so no BLL instance is kept on this object.
        /// </summary>
        private string _connectionString;

        // Smart card settings
        private SmartCardType _smartCardType;
        /// <summary>
        /// Only handed to the CardWrapperBase constructor in Start; the isMadCard arguments of the
        /// write, refund and clear methods are separate values and do not read this field.
        /// </summary>
        private Boolean _isMadEnabled;
        /// <summary>
        /// Written into the PlantCode field of every card the Write methods produce. When it is
        /// still null at Start it is filled from the PlantCode system setting, which yields an
        /// empty string, not null, if no such setting row exists.
        /// </summary>
        private String _plantCode;

        // Object used to interact with smart card
        private CardWrapperBase _cardWrapperBase;
        /// <summary>
        /// Created, shown hidden and handed to CardWrapperBase in Start, then closed, disposed and
        /// cleared in Stop.
        /// </summary>
        private Form _formSTAInvoker;

        // Smart card information container
        private byte[] _cardContent;
        /// <summary>
        /// Set together with _cardContent and cleared together with it: both hold the card read at
        /// insertion when it validated as a plant card, and both are null otherwise. Every Write
        /// method reads the old balance from this pair, so the pair still describes the card as it
        /// was before the current write.
        /// </summary>
        private SmartCardDescriptor _smartCardDescriptor;

        // Smart card current state
        private Boolean _isCardInserted;
        /// <summary>
        /// True when the wrapper reported a blank card at insertion; every Create method requires
        /// it and throws BlankCardRequiredException otherwise. Only a removal or a new insertion
        /// changes it, not a successful Create or a ClearCard, so a further Create on the same card
        /// needs the card to be reported again.
        /// </summary>
        private Boolean _isVirginCard;
        /// <summary>
        /// Together with a non-null _cardContent this gates every Update, Convert, AddSale,
        /// GetVipCardMovements, Refund and Clear method, which throw PlantCardRequiredException
        /// when either is missing.
        /// </summary>
        private Boolean _isPscValidated;

        // Work with PSC = CALLANIA (FACTORY MODE)
        private Boolean _isFactory;

        #endregion

        #region Public events

        /// <summary>
        /// Raised once per insertion event from the wrapper, carrying the validation flags and
        /// every decoded field; the fields of a card that is not a plant card arrive as their
        /// defaults.
        /// </summary>
        public event SmartCardAdvancedInsertedHandler SmartCardAdvancedInserted;
        /// <summary>
        /// Forwards each wrapper error, wrapping the wrapper's ErrorEventArgs in a
        /// SmartCardErrorEventArgs.
        /// </summary>
        public event SmartCardErrorHandler SmartCardError;
        /// <summary>
        /// Raised only after the local card state has been cleared, so a handler that calls back
        /// into this object already sees no card inserted.
        /// </summary>
        public event SmartCardRemovedHandler SmartCardRemoved;

        #endregion

        #region Protected methods

        /// <summary>
        /// Each On method checks for subscribers before invoking, because invoking a null delegate
        /// throws NullReferenceException. Being virtual, a subclass can override it to act on the
        /// event before, or instead of, the subscribers.
        /// </summary>
        protected virtual void OnSmartCardAdvancedInserted(SmartCardAdvancedInsertedEventArgs e)
        {
            if (SmartCardAdvancedInserted != null)
                SmartCardAdvancedInserted(e);
        }

        /// <summary>
        /// Subscribers receive this library's own SmartCardErrorEventArgs built from the wrapper's
        /// arguments, not the wrapper's type.
        /// </summary>
        protected virtual void OnSmartCardError(ErrorEventArgs e)
        {
            if (SmartCardError != null)
                SmartCardError(new SmartCardErrorEventArgs(e));
        }

        protected virtual void OnSmartCardRemoved(SmartCardRemovedEventArgs e)
        {
            if (SmartCardRemoved != null)
                SmartCardRemoved(e);
        }

        #endregion

        #region Public methods

        /// <summary>
        /// Leaves every field at its default. A public parameterless constructor lets COM clients
        /// create the object, and Initialize or Initialize2 must then be called before Start.
        /// </summary>
        public MoneyCardManager()
        {
        }

        /// <summary>
        /// Same as Initialize2 with factory mode off, so ClearCardEx resets the PSC to CallaniaPsc
        /// after cleaning a card.
        /// </summary>
        public void Initialize(string providerName, string connectionString, SmartCardType sct, Boolean isMadEnabled, String plantCode)
        {
            this.Initialize2(providerName, connectionString, sct, isMadEnabled, plantCode, false);
        }

        /// <summary>
        /// Only stores the settings; nothing touches the reader or the database until Start. A null
        /// plantCode defers the plant code to the PlantCode system setting read in Start. isFactory
        /// is handed to CardWrapperBase and also decides whether ClearCardEx resets the PSC.
        /// </summary>
        public void Initialize2(string providerName, string connectionString, SmartCardType sct, Boolean isMadEnabled, String plantCode, Boolean isFactory)
        {
            this._providerName = providerName;
            this._connectionString = connectionString;

            this._smartCardType = sct;
            this._isMadEnabled = isMadEnabled;
            this._plantCode = plantCode;

            this._isFactory = isFactory;
        }

        /// <summary>
        /// Starts smart card writer object
        /// </summary>
        public void Start()
        {
            // The plant code is settled before the wrapper is built because it is a constructor
            // argument of CardWrapperBase; changing it after Start reaches the Write methods but
            // not the wrapper.
            if (this._plantCode == null)
            {
                this._plantCode = GetSystemSetting("PlantCode");
            }

            // The form is kept out of the taskbar, hidden and minimized, then shown, and passed to
            // CardWrapperBase as a constructor argument; Stop is the only place that closes it.
            this._formSTAInvoker = new Form();

            this._formSTAInvoker.ShowInTaskbar = false;
            this._formSTAInvoker.Visible = false;
            this._formSTAInvoker.WindowState = FormWindowState.Minimized;

            this._formSTAInvoker.Show();

            this._cardWrapperBase = new CardWrapperBase(this._smartCardType, this._isMadEnabled, null, this._formSTAInvoker, this._plantCode, this._isFactory);
            // The three handlers are attached before the wrapper's Start so that any event the
            // wrapper raises from Start onwards reaches them.
            this._cardWrapperBase.SmartCardAdvancedInserted += _cardWrapperBase_SmartCardAdvancedInserted;
            this._cardWrapperBase.SmartCardError += _cardWrapperBase_SmartCardError;
            this._cardWrapperBase.SmartCardRemoved += _cardWrapperBase_SmartCardRemoved;
            this._cardWrapperBase.Start();
        }

        /// <summary>
        /// Stops smart card writer object
        /// </summary>
        public void Stop()
        {
            // Stop requires an earlier Start, since _cardWrapperBase is only assigned there. The
            // card state fields are not reset here, so _isCardInserted and the stored content keep
            // the values of the last event until a new insertion or removal event arrives.
            this._cardWrapperBase.Stop();
            this._cardWrapperBase.SmartCardAdvancedInserted -= _cardWrapperBase_SmartCardAdvancedInserted;
            this._cardWrapperBase.SmartCardError -= _cardWrapperBase_SmartCardError;
            this._cardWrapperBase.SmartCardRemoved -= _cardWrapperBase_SmartCardRemoved;

            // Close then Dispose releases the hidden form; clearing the field makes this block a
            // no-op if it is reached again.
            if (this._formSTAInvoker != null)
            {
                this._formSTAInvoker.Close();
                this._formSTAInvoker.Dispose();
                this._formSTAInvoker = null;
            }
        }

        /// <summary>
        /// Shared pattern of the five field getters: with no stored content, or when the descriptor
        /// has no field of that name, a default comes back instead of an exception, so a card that
        /// is not a plant card still yields a full set of event values. Unlike the other four, this
        /// text getter does not catch extraction errors.
        /// </summary>
        private String GetCardStringFieldValue(String fieldName)
        {
            if (this._cardContent != null)
            {
                SmartCardDescriptor.SmartCardFieldDescriptor descr = this._smartCardDescriptor.GetFieldDescriptor(fieldName);
                if (descr != null)
                {
                    return descr.ExtractTextFieldValue(this._cardContent);
                }
            }

            return String.Empty;
        }

        /// <summary>
        /// Rounds to two decimals with Decimal.Round's default banker's rounding, so 12.345 becomes
        /// 12.34 and 12.355 becomes 12.36. Any extraction error is swallowed and gives 0.
        /// </summary>
        private Decimal GetCardDecimalFieldValue(String fieldName)
        {
            if (this._cardContent != null)
            {
                SmartCardDescriptor.SmartCardFieldDescriptor descr = this._smartCardDescriptor.GetFieldDescriptor(fieldName);
                if (descr != null)
                {
                    try
                    {
                        return Decimal.Round(descr.ExtractDecimalFieldValue(this._cardContent), 2);
                    }
                    catch { }
                }
            }

            return 0M;
        }

        /// <summary>
        /// Returns 0 for missing content, a missing field or a failed extraction, so the caller
        /// cannot tell any of these from a stored zero.
        /// </summary>
        private int GetCardIntFieldValue(String fieldName)
        {
            if (this._cardContent != null)
            {
                SmartCardDescriptor.SmartCardFieldDescriptor descr = this._smartCardDescriptor.GetFieldDescriptor(fieldName);
                if (descr != null)
                {
                    try
                    {
                        return descr.ExtractIntegerFieldValue(this._cardContent);
                    }
                    catch { }
                }
            }

            return 0;
        }

        /// <summary>
        /// DateTime.MinValue marks a missing or unreadable date, and the insertion handler passes
        /// it on unchanged in its event.
        /// </summary>
        private DateTime GetCardDateFieldValue(String fieldName)
        {
            if (this._cardContent != null)
            {
                SmartCardDescriptor.SmartCardFieldDescriptor descr = this._smartCardDescriptor.GetFieldDescriptor(fieldName);
                if (descr != null)
                {
                    try
                    {
                        return descr.ExtractDateFieldValue(this._cardContent);
                    }
                    catch { }
                }
            }

            return DateTime.MinValue;
        }

        /// <summary>
        /// Time fields are decoded here by ExtractTimeFieldValue rather than by the descriptor,
        /// using only the field's Offset and Size. A field whose text does not match HHmm, such as
        /// 2460, makes ParseExact throw, and the catch turns that into DateTime.MinValue.
        /// </summary>
        private DateTime GetCardTimeFieldValue(String fieldName)
        {
            if (this._cardContent != null)
            {
                SmartCardDescriptor.SmartCardFieldDescriptor descr = this._smartCardDescriptor.GetFieldDescriptor(fieldName);
                if (descr != null)
                {
                    try
                    {
                        return this.ExtractTimeFieldValue(this._cardContent, descr.Offset, descr.Size);
                    }
                    catch { }
                }
            }

            return DateTime.MinValue;
        }

        /// <summary>
        /// Extracts the value of a Time field from card content.
        /// </summary>
        private DateTime ExtractTimeFieldValue(Byte[] cardContent, int offset, int size)
        {
            // The bytes are read as ASCII text. A field holding 0930 parses to the current date at
            // 09:30, because ParseExact with only hour and minute takes today's date. The 0000
            // written for disabled daily availability reads back as today's midnight.
            String value = Encoding.ASCII.GetString(cardContent, offset, size);

            return DateTime.ParseExact(value, "HHmm", CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Handles each insertion reported by the wrapper: it records the flags, keeps content only
        /// for plant cards, decodes every field through the getters and raises
        /// SmartCardAdvancedInserted with the result.
        /// </summary>
        private void _cardWrapperBase_SmartCardAdvancedInserted(object sender, NormeNo.ZenderixCardAdvancedManager.SmartCardAdvancedInsertedEventArgs e)
        {
            // These flags are stored before anything else, and the event is raised last, so a
            // subscriber that calls straight back into a Create or Update method sees the new
            // card's state.
            this._isCardInserted = true;
            this._isVirginCard = e.IsVirginCard;
            this._isPscValidated = e.IsPscValidated;
            // Content and descriptor are taken only when the card was validated as a card of this
            // plant. Otherwise they are null, also when the card is read again after Stop and
            // Start with no removal between, and every field getter below returns its default.
            if (e.Validation == NormeNo.ZenderixCardAdvancedManager.ValidationTypes.PlantCard)
            {
                this._cardContent = e.CardContent;
                this._smartCardDescriptor = e.Descriptor;
            }
            else
            {
                // Clearing both here also matters for the type read below: GetCurrentCardType
                // dereferences the descriptor, so the type is taken only when content exists and
                // is CardType.None otherwise.
                this._cardContent = null;
                this._smartCardDescriptor = null;
            }

            // Copio i dati della smart card nell'oggetto SmartCardAdvancedInsertedEventArgs
            CardType cardType = this._cardContent != null ? (CardType)this.GetCurrentCardType() : CardType.None;
            // Field names are looked up as strings in the descriptor; a name that this card type's
            // descriptor does not define yields the getter's default rather than an error.
            string plantCode = this.GetCardStringFieldValue("PlantCode");
            string plantFinal = this.GetCardStringFieldValue("PlantFinal");
            int cardNumber = this.GetCardIntFieldValue("CardNumber");
            DateTime expirationDate = this.GetCardDateFieldValue("ExpirationDate");
            Decimal availableAmount1 = this.GetCardDecimalFieldValue("AvailableAmount1");
            Decimal cautionValue = this.GetCardDecimalFieldValue("CautionFieldName");
            String availableOnces = this.GetCardStringFieldValue("AvailableOnces");
            String expirationOnces = this.GetCardStringFieldValue("ExpirationOnces");
            int customerID = this.GetCardIntFieldValue("CustomerID");
            String userCode = this.GetCardStringFieldValue("UserCode");
            int userID = 0;
            Boolean isUserSystem = false;
            // The user code read from the card is resolved to a user row only when it is
            // non-empty. An unknown code leaves userID at 0 and isUserSystem false, the same
            // values as a card without a user code.
            if (!String.IsNullOrEmpty(userCode))
            {
                SecurityDS.UsersRow userRow = this.GetUsersRow(userCode);
                if (userRow != null)
                {
                    userID = userRow.UserID;
                    isUserSystem = userRow.SystemUser;
                }
            }
            String tableCode = this.GetCardStringFieldValue("TableCode");
            String userPassword = this.GetCardStringFieldValue("HashPassword");
            Decimal maxAmountAllowed = this.GetCardDecimalFieldValue("MaximalAllowedFieldName");
            // The flag is stored as the text 1 or 0, as the Write methods put it; any other text,
            // including an empty field, reads as disabled.
            Boolean dailyAvailabilityEnabled = this.GetCardStringFieldValue("DailyAvailabilityEnabled") == "1";
            DateTime dailyAvailabilityStartTime = this.GetCardTimeFieldValue("DailyAvailabilityStartTime");
            DateTime dailyAvailabilityStopTime = this.GetCardTimeFieldValue("DailyAvailabilityStopTime");

            // The validation type is mapped by member name, so ValidationTypes carries the NormeNo
            // names too.
            ValidationTypes validationType = (ValidationTypes)Enum.Parse(typeof(ValidationTypes), e.Validation.ToString());

            // The Enum.Parse above throws ArgumentException if a NormeNo validation name has no
            // member of the same name, and the handler then stops before this event is raised.
            OnSmartCardAdvancedInserted(new SmartCardAdvancedInsertedEventArgs(e.IsPelraLinCard, e.IsPscValidated, e.IsVirginCard, validationType,
                cardType, plantCode, plantFinal, cardNumber, expirationDate, availableAmount1, cautionValue, availableOnces, expirationOnces,
                customerID, userID, userCode, isUserSystem, tableCode, userPassword, maxAmountAllowed, dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime));
        }

        /// <summary>
        /// Errors are forwarded as they come, without touching the card state fields.
        /// </summary>
        private void _cardWrapperBase_SmartCardError(object sender, ErrorEventArgs e)
        {
            OnSmartCardError(e);
        }

        /// <summary>
        /// Removal resets every state field, so from here on every Create, Update, Convert,
        /// AddSale, refund, clear and movement call throws NoCardInsertedException until the next
        /// insertion.
        /// </summary>
        private void _cardWrapperBase_SmartCardRemoved(object sender, NormeNo.ZenderixCardManager.SmartCardRemovedEventArgs e)
        {
            this._isCardInserted = false;
            this._cardContent = null;
            this._smartCardDescriptor = null;
            this._isPscValidated = false;
            this._isVirginCard = false;

            OnSmartCardRemoved(new SmartCardRemovedEventArgs());
        }

        /// <summary>
        /// Writes an anonymous user card.
        /// </summary>
        public int CreateAnonymousUserCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, Double caution, String availableOnces, String expirationOnces,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
        {
            return this.CreateAnonymousUserCardEx(plantFinal, cardPlantFinal, expirationDate, amount, caution, availableOnces, expirationOnces,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, false);
        }

        public int CreateAnonymousUserCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, Double caution, String availableOnces, String expirationOnces,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard)
        {
            // Create sequence shared by every card type: check insertion and a blank card, take a
            // new ID from the counter, write the card and the database, then move the PSC from
            // Callania to the plant value. The counter is saved before the card write, so a write
            // that throws still consumes that ID.
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isVirginCard)
            {
                throw new BlankCardRequiredException();
            }
            int cardID = GetNewCardID();
            WriteAnonymousUserCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), Convert.ToDecimal(caution), availableOnces, expirationOnces,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, isMadCard, AmountMovementReason.WriteCard, null);
            // Only the Create methods switch the PSC; the Update methods skip this step because
            // they accept only cards that already passed PSC validation.
            this._cardWrapperBase.ChangePscFromCallaniaToPlant();

            return cardID;
        }

        /// <summary>
        /// Writes an anonymous user card, if another anonymous user card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateAnonymousUserCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, Double caution, String availableOnces, String expirationOnces,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
        {
            this.UpdateAnonymousUserCardEx(plantFinal, cardPlantFinal, expirationDate, amount, caution, availableOnces, expirationOnces,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, false);
        }

        /// <summary>
        /// Writes an anonymous user card, if another anonymous user card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateAnonymousUserCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, Double caution, String availableOnces, String expirationOnces,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard)
        {
            // Update sequence shared by every card type: the card must be inserted, PSC-validated
            // with stored content, and of the expected type. The card number already on the card
            // is reused, so the Cards row for that ID is updated rather than created.
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.AnonymousUser)
            {
                throw new WrongCardTypeException("Inserted card is not an Anonymous User Card");
            }
            int cardID = GetCurrentCardID();
            WriteAnonymousUserCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), Convert.ToDecimal(caution), availableOnces, expirationOnces,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, isMadCard, AmountMovementReason.WriteCard, null);
        }

        /// <summary>
        /// Rewrites the whole anonymous card rather than patching fields, then upserts the Cards
        /// row and records a movement whose size depends on the balance read at insertion. It is
        /// reached from Create, Update and the anonymous branch of AddSaleToPreloadedCard.
        /// </summary>
        private void WriteAnonymousUserCard(String plantFinal, String cardPlantFinal, int cardID, DateTime expirationDate, Decimal amount, Decimal caution, String availableOnces, String expirationOnces,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard, AmountMovementReason reason, String wineCode)
        {
            SmartCardDescriptor cardDescriptor = SmartCardDescriptor.GetCardDescriptor(CardTypes.AnonymousUser);
            // The fields are keyed by the descriptor's field names, and any field not set below
            // keeps whatever CreateInfoContainer put in the dictionary.
            Dictionary<string, string> infoContainer = cardDescriptor.CreateInfoContainer();
            infoContainer["PlantCode"] = this._plantCode;
            infoContainer["PlantFinal"] = cardPlantFinal;
            infoContainer["CardNumber"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(cardID);
            infoContainer["ExpirationDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(expirationDate);
            infoContainer["LastUpdateDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(DateTime.Now);
            infoContainer["LastLoadedAmount"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(amount);
            // All three available amount fields receive the same formatted text as
            // LastLoadedAmount, so after a write the card holds one balance three times; the
            // readers in this class decode only AvailableAmount1.
            infoContainer["AvailableAmount1"] = infoContainer["LastLoadedAmount"];
            infoContainer["AvailableAmount2"] = infoContainer["LastLoadedAmount"];
            infoContainer["AvailableAmount3"] = infoContainer["LastLoadedAmount"];
            infoContainer["CautionFieldName"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(caution);
            infoContainer["AvailableOnces"] = availableOnces;
            infoContainer["ExpirationOnces"] = expirationOnces;
            infoContainer["DailyAvailabilityEnabled"] = dailyAvailabilityEnabled ? "1" : "0";
            // Times are written as four invariant HHmm digits, 14:05 as 1405. With daily
            // availability off, both times become 0000 whatever was passed in.
            infoContainer["DailyAvailabilityStartTime"] = dailyAvailabilityEnabled ? dailyAvailabilityStartTime.ToString("HHmm", CultureInfo.InvariantCulture) : "0000";
            infoContainer["DailyAvailabilityStopTime"] = dailyAvailabilityEnabled ? dailyAvailabilityStopTime.ToString("HHmm", CultureInfo.InvariantCulture) : "0000";

            // The card is written before the database, so if WriteWholeContentOfCard throws
            // nothing is stored; if the database write fails afterwards, the card already holds
            // the new content.
            this._cardWrapperBase.WriteWholeContentOfCard(cardDescriptor, infoContainer, isMadCard);
            // The amount is passed both as the preloaded amount and as the current amount, with
            // the caution as given. The expiration date is always non-null here, so the row always
            // gets an expire date.
            WriteCardOnDatabase(cardPlantFinal, cardID, (int)CardTypes.AnonymousUser, true, false, expirationDate, null, null, amount, null, null, amount, caution, null);

            // Registro il movimento di carico opportuno
            Decimal lastLoadedAmount = (this._cardContent != null ? Decimal.Round(this._smartCardDescriptor.GetFieldDescriptor("AvailableAmount1").ExtractDecimalFieldValue(this._cardContent), 2) : 0.0M);
            // lastLoadedAmount is the balance the card had at insertion, taken from the stored
            // content rather than from the card just written. For a card read with 10.00 and
            // rewritten with 25.00 the WriteCard movement is +15.00; with no stored content the
            // whole 25.00 is recorded.
            if (reason == AmountMovementReason.WriteCard)
            {
                using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
                {
                    movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.AnonymousUser, cardPlantFinal, amount - lastLoadedAmount, AmountMovementReason.WriteCard, String.Empty, null, null, plantFinal, null, null, null, null);

                    // Aggiunta cauzione con la prima scrittura
                    if (this._cardContent == null)
                    {
                        // The caution movement is added only when no content was stored at
                        // insertion. An Update requires stored content, so rewriting a plant card
                        // records no new caution even when the caution value changed.
                        movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.AnonymousUser, cardPlantFinal, caution, AmountMovementReason.Caution, String.Empty, null, null, plantFinal, null, null, null, null);
                    }
                }

            }
            else if (reason == AmountMovementReason.VipCardSaleRecharge)
            {
                // The sale branch looks up the wine by barcode. A barcode with no matching wine
                // leaves wineID at 0, and that 0 is what the movement records.
                Int32 wineID = 0;
                using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
                using (MasterDS dsMaster = new MasterDS())
                {
                    masterBLL.FillWineByBarCode(dsMaster, wineCode);
                    MasterDS.WinesRow wineRow = dsMaster.Wines.FirstOrDefault();
                    if (wineRow != null)
                        wineID = wineRow.WineID;
                }
                using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
                {
                    // Reached from AddSaleToPreloadedCard, which passes the old balance minus the
                    // sale as amount, so the movement equals minus the sale: with 20.00 on the
                    // card and a sale of 3.50, the card is written with 16.50 and the movement is
                    // -3.50. That path also passes a caution of 0, which overwrites the caution
                    // field on the card and in the Cards row.
                    movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.AnonymousUser, cardPlantFinal, amount - lastLoadedAmount, AmountMovementReason.VipCardSaleRecharge, String.Empty, null, wineID, plantFinal, null, null, null, null);
                }
            }
        }

        /// <summary>
        /// writes a fidelity card.
        /// </summary>
        public int CreateFidelityCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
        {            
            return this.CreateFidelityCardEx(plantFinal, cardPlantFinal, expirationDate, amount, availableOnces, expirationOnces, customerID,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, false);
        }

        /// <summary>
        /// writes a fidelity card.
        /// </summary>
        public int CreateFidelityCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard)
        {
            // Same checks and order as the anonymous Create. The customerID is written to the card
            // and to the Cards row as passed.
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isVirginCard)
            {
                throw new BlankCardRequiredException();
            }
            int cardID = this.GetNewCardID();
            this.WriteFidelityCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), availableOnces, expirationOnces, customerID,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, isMadCard, false, AmountMovementReason.WriteCard, null);
            this._cardWrapperBase.ChangePscFromCallaniaToPlant();

            return cardID;
        }

        /// <summary>
        /// writes a fidelity card.
        /// </summary>
        public int CreateFidelityCardWithCustomerCode(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, String customerCode,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
        {
            // Resolves a customer code to its ID by loading every customer and filtering in
            // memory. An unknown code throws MoneyCardException before any card check, so no
            // counter value is consumed. This path always creates the card with isMadCard off.
            int customerID = 0;

            using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
            using (MasterDS dsMaster = new MasterDS())
            {
                masterBLL.FillAllCustomers(dsMaster);

                // The comparison uses C# string equality, which is ordinal and case-sensitive, so
                // ABC and abc are different customer codes.
                MasterDS.CustomersRow masterRow = dsMaster.Customers.Where(c => c.CustomerCode == customerCode).FirstOrDefault();
                if (masterRow == null)
                {
                    throw new MoneyCardException("CustomerCode not found");
                }
                else
                {
                    customerID = masterRow.CustomerID;
                }
            }

            return this.CreateFidelityCardEx(plantFinal, cardPlantFinal, expirationDate, amount, availableOnces, expirationOnces, customerID,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, false);
        }

        /// <summary>
        /// writes  a fidelity card, if another fidelity card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateFidelityCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
        {
            this.UpdateFidelityCardEx(plantFinal, cardPlantFinal, expirationDate, amount, availableOnces, expirationOnces, customerID,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, false);
        }

        /// <summary>
        /// writes  a fidelity card, if another fidelity card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateFidelityCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, int customerID, 
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.Fidelity)
            {
                throw new WrongCardTypeException("Inserted card is not a Fidelity Card");
            }
            int cardID = GetCurrentCardID();
            WriteFidelityCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), availableOnces, expirationOnces, customerID,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, isMadCard, false, AmountMovementReason.WriteCard, null);
        }

        /// <summary>
        /// converts an anonymous card in a fidelity card, if an anonymous card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void ConvertAnonymousToFidelityCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, int customerID, 
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard)
        {
            // Conversion keeps the card number of the anonymous card, so the existing Cards row is
            // updated to the Fidelity typology. WriteFidelityCard is called with its conversion
            // flag set, which keeps the expire date stored in the database and records no
            // movement.
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.AnonymousUser)
            {
                throw new WrongCardTypeException("Inserted card is not a AnonymousUser Card");
            }
            int cardID = GetCurrentCardID();
            WriteFidelityCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), availableOnces, expirationOnces, customerID,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, isMadCard, true, AmountMovementReason.WriteCard, null);
        }

        /// <summary>
        /// Upserts a customer by code: an existing customer has its surname and first name
        /// overwritten, and a new one is added enabled and flagged ToReplicate. Either way
        /// UpdateCustomers saves the dataset before the ID is read, so the returned CustomerID is
        /// the value the row holds after that save.
        /// </summary>
        public int GetCustomerID(String customerCode, String customerSurname, String customerFirstname)
        {
            using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
            using (MasterDS dsMaster = new MasterDS())
            {
                masterBLL.FillAllCustomers(dsMaster);

                MasterDS.CustomersRow masterRow = dsMaster.Customers.Where(c => c.CustomerCode == customerCode).FirstOrDefault();
                if (masterRow != null)
                {
                    masterRow.Surname = customerSurname;
                    masterRow.FirstName = customerFirstname;
                    masterBLL.UpdateCustomers(dsMaster);
                    return masterRow.CustomerID;
                }
                else
                {
                    masterRow = dsMaster.Customers.NewCustomersRow();

                    masterRow.CustomerCode = customerCode;
                    masterRow.Surname = customerSurname;
                    masterRow.FirstName = customerFirstname;
                    masterRow.Enabled = true;
                    masterRow.ToReplicate = true;

                    dsMaster.Customers.AddCustomersRow(masterRow);
                    masterBLL.UpdateCustomers(dsMaster);

                    return masterRow.CustomerID;
                }
            }
        }

        /// <summary>
        /// Returns the literal n.a. when no customer has that ID; GetCustomerCode below uses the
        /// same fallback text for a missing customer.
        /// </summary>
        public String GetCustomerName(int customerID)
        {
            using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
            using (MasterDS dsMaster = new MasterDS())
            {
                masterBLL.FillCustomersByID(dsMaster, customerID);

                MasterDS.CustomersRow masterRow = dsMaster.Customers.FirstOrDefault();
                if (masterRow != null)
                {
                    return masterRow.FirstNameAndSurname;
                }
                else
                {
                    return "n.a.";
                }
            }
        }

        public String GetCustomerCode(int customerID)
        {
            using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
            using (MasterDS dsMaster = new MasterDS())
            {
                masterBLL.FillCustomersByID(dsMaster, customerID);

                MasterDS.CustomersRow masterRow = dsMaster.Customers.FirstOrDefault();
                if (masterRow != null)
                {
                    return masterRow.CustomerCode;
                }
                else
                {
                    return "n.a.";
                }
            }
        }

        /// <summary>
        /// Writes a Fidelity Card.
        /// </summary>
        private void WriteFidelityCard(String plantFinal, String cardPlantFinal, int cardID, DateTime expirationDate, Decimal amount, String availableOnces, String expirationOnces, int customerID, 
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard, Boolean writeForConvertFromAnonymous,  AmountMovementReason reason, string wineCode)
        {
            // Builds and writes a fidelity card like WriteAnonymousUserCard, but with CustomerID
            // and without a caution field. writeForConvertFromAnonymous changes two things: the
            // expire date stored in the Cards row, and whether a movement is recorded.
            SmartCardDescriptor cardDescriptor = SmartCardDescriptor.GetCardDescriptor(CardTypes.Fidelity);
            Dictionary<string, string> infoContainer = cardDescriptor.CreateInfoContainer();
            infoContainer["PlantCode"] = this._plantCode;
            infoContainer["PlantFinal"] = cardPlantFinal;
            infoContainer["CardNumber"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(cardID);
            infoContainer["ExpirationDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(expirationDate);
            infoContainer["LastUpdateDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(DateTime.Now);
            infoContainer["LastLoadedAmount"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(amount);
            infoContainer["AvailableAmount1"] = infoContainer["LastLoadedAmount"];
            infoContainer["AvailableAmount2"] = infoContainer["AvailableAmount1"];
            infoContainer["AvailableAmount3"] = infoContainer["AvailableAmount1"];
            infoContainer["AvailableOnces"] = availableOnces;
            infoContainer["ExpirationOnces"] = expirationOnces;
            infoContainer["CustomerID"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(customerID);
            infoContainer["DailyAvailabilityEnabled"] = dailyAvailabilityEnabled ? "1" : "0";
            infoContainer["DailyAvailabilityStartTime"] = dailyAvailabilityEnabled ? dailyAvailabilityStartTime.ToString("HHmm", CultureInfo.InvariantCulture) : "0000";
            infoContainer["DailyAvailabilityStopTime"] = dailyAvailabilityEnabled ? dailyAvailabilityStopTime.ToString("HHmm", CultureInfo.InvariantCulture) : "0000";

            this._cardWrapperBase.WriteWholeContentOfCard(cardDescriptor, infoContainer, isMadCard);

            // With the conversion flag, the Cards row keeps its existing expire date when it has
            // one, replacing the expirationDate argument for the database only; the card itself
            // was already written with the argument above. So a row expiring on D and an argument
            // E give a card holding E and a row holding D.
            if (writeForConvertFromAnonymous)
            {
                using (CardsBLL cardsBLL = new CardsBLL(this._providerName, this._connectionString))
                using (CardsDS dsCard = new CardsDS())
                {
                    cardsBLL.FillCardsByCardID(dsCard, cardID);

                    CardsDS.CardsRow cardRow = dsCard.Cards.FirstOrDefault();
                    if (cardRow != null && !cardRow.IsExpireDateNull())
                    {
                        expirationDate = cardRow.ExpireDate;
                    } 
                }
            }

            WriteCardOnDatabase(cardPlantFinal, cardID, (int)CardTypes.Fidelity, true, false, expirationDate, customerID, null, amount, null, null, amount, null, null);

            // No movement is recorded on the conversion path. AddSaleToPreloadedCard also sets
            // this flag for fidelity cards, so a sale on a fidelity card changes the balance on
            // the card and in the Cards row without adding a movement.
            if (!writeForConvertFromAnonymous)
            {
                // Registro il movimento di carico opportuno
                Decimal lastLoadedAmount = (this._cardContent != null ? Decimal.Round(this._smartCardDescriptor.GetFieldDescriptor("AvailableAmount1").ExtractDecimalFieldValue(this._cardContent), 2) : 0.0M);
                if (reason == AmountMovementReason.WriteCard)
                {
                    using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
                    {
                        movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.Fidelity, cardPlantFinal, amount - lastLoadedAmount, AmountMovementReason.WriteCard, String.Empty, null, null, plantFinal, null, null, null, null);
                    }
                }
                else if (reason == AmountMovementReason.VipCardSaleRecharge)
                {
                    Int32 wineID = 0;
                    using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
                    using (MasterDS dsMaster = new MasterDS())
                    {
                        masterBLL.FillWineByBarCode(dsMaster, wineCode);
                        MasterDS.WinesRow wineRow = dsMaster.Wines.FirstOrDefault();
                        if (wineRow != null)
                            wineID = wineRow.WineID;
                    }
                    using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
                    {
                        movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.Fidelity, cardPlantFinal, amount - lastLoadedAmount, AmountMovementReason.VipCardSaleRecharge, String.Empty, null, wineID, plantFinal, null, null, null, null);
                    }
                }
            }
        }

        /// <summary>
        /// writes a restaurant card.
        /// </summary>
        public int CreateRestaurantCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String tableName, int userID)
        {
            return this.CreateRestaurantCardEx(plantFinal, cardPlantFinal, expirationDate, amount, tableName, userID, false);
        }

        /// <summary>
        /// writes a restaurant card.
        /// </summary>
        public int CreateRestaurantCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String tableName, int userID, Boolean isMadCard)
        {
            // Same Create sequence as the other types; whether the card carries a user or a table
            // is decided inside WriteRestaurantCard.
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isVirginCard)
            {
                throw new BlankCardRequiredException();
            }
            int cardID = this.GetNewCardID();
            this.WriteRestaurantCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), tableName, userID, isMadCard);
            this._cardWrapperBase.ChangePscFromCallaniaToPlant();

            return cardID;
        }

        /// <summary>
        /// writes a restaurant card, if another restaurant card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateRestaurantCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String tableName, int userID)
        {
            this.UpdateRestaurantCardEx(plantFinal, cardPlantFinal, expirationDate, amount, tableName, userID, false);
        }

        /// <summary>
        /// writes a restaurant card, if another restaurant card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateRestaurantCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String tableName, int userID, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.Restaurant)
            {
                throw new WrongCardTypeException("Inserted card is not a Restaurant Card");
            }
            int cardID = GetCurrentCardID();
            WriteRestaurantCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), tableName, userID, isMadCard);
        }

        /// <summary>
        /// Restaurant cards carry no customer: AvailableOnces and ExpirationOnces are fixed to 0
        /// and the maximal allowed amount to 0.00. The daily availability window is not taken from
        /// the caller; it always starts at the time of writing and ends at the RestaurantExpiryHour
        /// setting.
        /// </summary>
        private void WriteRestaurantCard(String plantFinal, String cardPlantFinal, int cardID, DateTime expirationDate, Decimal amount, String tableName, int userID, Boolean isMadCard)
        {
            SmartCardDescriptor cardDescriptor = SmartCardDescriptor.GetCardDescriptor(CardTypes.Restaurant);

            Dictionary<string, string> infoContainer = cardDescriptor.CreateInfoContainer();
            infoContainer["PlantCode"] = _plantCode;
            infoContainer["PlantFinal"] = cardPlantFinal;
            infoContainer["CardNumber"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(cardID);
            infoContainer["ExpirationDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(expirationDate);
            infoContainer["LastUpdateDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(DateTime.Now);
            // TableCode and UserCode start empty, and at most one of them is filled below.
            infoContainer["TableCode"] = String.Empty;
            infoContainer["DailyAvailabilityEnabled"] = infoContainer["DailyAvailabilityEnabled"];
            infoContainer["DailyAvailabilityStartTime"] = infoContainer["DailyAvailabilityStartTime"];
            infoContainer["DailyAvailabilityStopTime"] = infoContainer["DailyAvailabilityStopTime"];
            infoContainer["UserCode"] = String.Empty;
            infoContainer["LastLoadedCredit"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(amount);
            infoContainer["AvailableAmount1"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(amount);
            infoContainer["AvailableAmount2"] = infoContainer["AvailableAmount1"];
            infoContainer["AvailableAmount3"] = infoContainer["AvailableAmount1"];
            infoContainer["AvailableOnces"] = "0";
            infoContainer["ExpirationOnces"] = "0";
            infoContainer["MaximalAllowedFieldName"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(0.0M);

            // A user takes precedence: when userID resolves to a user with a non-empty code, the
            // table name is left off the card, although it still goes to the Cards row below. A
            // userID with no user row falls through to the table name.
            SecurityDS.UsersRow userRow = this.GetUsersRow(userID);
            string userCode = (userRow != null ? userRow.UserCode : string.Empty);
            if (!String.IsNullOrEmpty(userCode))
            {
                infoContainer["UserCode"] = userCode;
            }
            else if (!String.IsNullOrEmpty(tableName))
            {
                infoContainer["TableCode"] = tableName;
            }

            // *** BEGIN CARD READING TIMES ***
            infoContainer["DailyAvailabilityEnabled"] = "1";
            // The window opens at the minute of writing, for example 1947 for a card written at
            // 19:47:30; the seconds are dropped.
            infoContainer["DailyAvailabilityStartTime"] = DateTime.Now.ToString("HHmm", CultureInfo.InvariantCulture);

            // Leggo l'ora fino alla quale restano disponibili saldi di periodi precedenti (orario cambio giornata)
            String restaurantExpiryHour = GetSystemSetting("RestaurantExpiryHour");
            // An empty or missing setting falls back to midnight. The setting is expected as hours
            // and minutes, and seconds are appended before TimeSpan.Parse, so 03:30 becomes
            // 03:30:00. A value that does not parse throws here, before the card is touched.
            if (String.IsNullOrEmpty(restaurantExpiryHour))
                restaurantExpiryHour = "00:00";
            TimeSpan restaurantExpiryTimeSpan = TimeSpan.Parse(restaurantExpiryHour + ":00");

            // Hours and minutes are padded to two digits each: 3:05 gives 0305, and the
            // empty-setting default gives 0000.
            infoContainer["DailyAvailabilityStopTime"] = restaurantExpiryTimeSpan.Hours.ToString("00", CultureInfo.InvariantCulture) + restaurantExpiryTimeSpan.Minutes.ToString("00", CultureInfo.InvariantCulture);
            // *** END CARD READING TIMES ***
            this._cardWrapperBase.WriteWholeContentOfCard(cardDescriptor, infoContainer, isMadCard);

            // The Cards row gets the amount only as the current amount, with no preloaded amount,
            // plus the user ID (0 stored as null) and the table name, even when the card itself
            // took the user code instead.
            WriteCardOnDatabase(cardPlantFinal, cardID, (int)CardTypes.Restaurant, true, false, expirationDate, null, userID, null, null, null, amount, null, tableName);

            // Registro il movimento di carico opportuno
            Decimal lastLoadedAmount;
            // A movement is recorded only for a positive amount, so writing 0.00 leaves the
            // movements untouched. With 5.00 on the card at insertion and 12.00 written the
            // movement is +7.00; with 12.00 read and 5.00 written it is -7.00.
            if (amount > 0)
            {
                lastLoadedAmount = (this._cardContent != null ? Decimal.Round(this._smartCardDescriptor.GetFieldDescriptor("AvailableAmount1").ExtractDecimalFieldValue(this._cardContent), 2) : 0.0M);

                using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
                {
                    movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.Restaurant, cardPlantFinal, amount - lastLoadedAmount, AmountMovementReason.WriteCard, String.Empty, null, null, plantFinal, null, null, null, null);
                }
            }
        }

        /// <summary>
        /// writes a service card.
        /// </summary>
        public int CreateServiceCard(String cardPlantFinal, DateTime expirationDate, int userID)
        {
            return this.CreateServiceCardEx(cardPlantFinal, expirationDate, userID, false);
        }

        /// <summary>
        /// writes a service card.
        /// </summary>
        public int CreateServiceCardEx(String cardPlantFinal, DateTime expirationDate, int userID, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isVirginCard)
            {
                throw new BlankCardRequiredException();
            }

            // Service cards carry no amounts, so no movement is recorded, and the amount columns
            // of the Cards row are set to null.
            int cardID = this.GetNewCardID();
            this.WriteServiceCard(cardPlantFinal, expirationDate, cardID, userID, isMadCard);
            this._cardWrapperBase.ChangePscFromCallaniaToPlant();

            return cardID;
        }

        /// <summary>
        /// writes a service card, if another service card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateServiceCard(String cardPlantFinal, DateTime expirationDate, int userID)
        {
            this.UpdateServiceCardEx(cardPlantFinal, expirationDate, userID, false);
        }

        /// <summary>
        /// writes a service card, if another service card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateServiceCardEx(String cardPlantFinal, DateTime expirationDate, int userID, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.Service)
            {
                throw new WrongCardTypeException("Inserted card is not a Service Card");
            }

            int cardID = GetCurrentCardID();
            WriteServiceCard(cardPlantFinal, expirationDate, cardID, userID, isMadCard);
        }

        /// <summary>
        /// Stores the user's code and password hash so the card identifies a user. The hash is the
        /// user's UserPassword decoded from Base64 into bytes and formatted as a binary field. With
        /// no user row both are empty, since Convert.FromBase64String of an empty string gives an
        /// empty byte array.
        /// </summary>
        private void WriteServiceCard(String cardPlantFinal, DateTime expirationDate, int cardID, int userID, Boolean isMadCard)
        {
            SmartCardDescriptor cardDescriptor = SmartCardDescriptor.GetCardDescriptor(CardTypes.Service);

            Dictionary<string, string> infoContainer = cardDescriptor.CreateInfoContainer();
            infoContainer["PlantCode"] = this._plantCode;
            infoContainer["PlantFinal"] = cardPlantFinal;
            infoContainer["CardNumber"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(cardID);
            infoContainer["ExpirationDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(expirationDate);
            infoContainer["LastUpdateDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(DateTime.Now);
            SecurityDS.UsersRow userRow = this.GetUsersRow(userID);
            infoContainer["UserCode"] = userRow != null ? userRow.UserCode : String.Empty;
            infoContainer["HashPassword"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatBinaryFieldValue(Convert.FromBase64String(userRow != null ? userRow.UserPassword : String.Empty));

            this._cardWrapperBase.WriteWholeContentOfCard(cardDescriptor, infoContainer, isMadCard);

            // Only card number, typology, expire date and user are stored. Every amount, customer,
            // caution and table column is set to null, which clears them if the ID belonged to
            // another card type before.
            WriteCardOnDatabase(cardPlantFinal, cardID, (int)CardTypes.Service, true, false, expirationDate, null, userID, null, null, null, null, null, null);
        }

        /// <summary>
        /// Writes Technical Card
        /// </summary>
        public int CreateTechnicalCard(String cardPlantFinal, DateTime expirationDate, int userID)
        {
            return this.CreateTechnicalCardEx(cardPlantFinal, expirationDate, userID, false);
        }

        /// <summary>
        /// Writes Technical Card
        /// </summary>
        public int CreateTechnicalCardEx(String cardPlantFinal, DateTime expirationDate, int userID, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isVirginCard)
            {
                throw new BlankCardRequiredException();
            }
            int cardID = this.GetNewCardID();
            this.WriteTechnicalCard(cardPlantFinal, cardID, expirationDate, userID, isMadCard);
            this._cardWrapperBase.ChangePscFromCallaniaToPlant();

            return cardID;
        }

        /// <summary>
        /// Writes Technical Card, if another Technical Card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateTechnicalCard(String cardPlantFinal, DateTime expirationDate, int userID)
        {
            this.UpdateTechnicalCardEx(cardPlantFinal, expirationDate, userID, false);
        }

        /// <summary>
        /// Writes Technical Card, if another Technical Card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateTechnicalCardEx(String cardPlantFinal, DateTime expirationDate, int userID, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.Technical)
            {
                throw new WrongCardTypeException("Inserted card is not a Technical Card");
            }
            int cardID = GetCurrentCardID();
            WriteTechnicalCard(cardPlantFinal, cardID, expirationDate, userID, isMadCard);
        }

        /// <summary>
        /// Builds the same fields as WriteServiceCard with the Technical descriptor; the two differ
        /// only in card type and in the typology stored in the Cards row.
        /// </summary>
        private void WriteTechnicalCard(String cardPlantFinal, int cardID, DateTime expirationDate, int userID, Boolean isMadCard)
        {
            SmartCardDescriptor cardDescriptor = SmartCardDescriptor.GetCardDescriptor(CardTypes.Technical);

            Dictionary<string, string> infoContainer = cardDescriptor.CreateInfoContainer();
            infoContainer["PlantCode"] = this._plantCode;
            infoContainer["PlantFinal"] = cardPlantFinal;
            infoContainer["CardNumber"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(cardID);
            infoContainer["ExpirationDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(expirationDate);
            infoContainer["LastUpdateDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(DateTime.Now);
            SecurityDS.UsersRow userRow = this.GetUsersRow(userID);
            infoContainer["UserCode"] = userRow != null ? userRow.UserCode : String.Empty;
            infoContainer["HashPassword"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatBinaryFieldValue(Convert.FromBase64String(userRow != null ? userRow.UserPassword : String.Empty));

            this._cardWrapperBase.WriteWholeContentOfCard(cardDescriptor, infoContainer, isMadCard);

            WriteCardOnDatabase(cardPlantFinal, cardID, (int)CardTypes.Technical, true, false, expirationDate, null, userID, null, null, null, null, null, null);
        }

        /// <summary>
        /// writes a VIP card.
        /// </summary>
        public int CreateVipCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID, Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
        {
            return this.CreateVipCardEx(plantFinal, cardPlantFinal, expirationDate, amount, availableOnces, expirationOnces, maxAmountAvailable, customerID, dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, false);
        }

        /// <summary>
        /// writes a VIP card.
        /// </summary>
        public int CreateVipCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, 
            String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isVirginCard)
            {
                throw new BlankCardRequiredException();
            }
            int cardID = this.GetNewCardID();
            this.WriteVipCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), availableOnces, expirationOnces, Convert.ToDecimal(maxAmountAvailable), customerID, 
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, isMadCard, AmountMovementReason.WriteCard, null);
            this._cardWrapperBase.ChangePscFromCallaniaToPlant();

            return cardID;
        }

        /// <summary>
        /// writes a VIP card.
        /// </summary>
        public int CreateVipCardWithCustomerCode(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, 
            String availableOnces, String expirationOnces, Double maxAmountAvailable, String customerCode,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
        {
            // Same in-memory customer-code lookup as CreateFidelityCardWithCustomerCode, throwing
            // MoneyCardException for an unknown code before the card is checked.
            int customerID = 0;

            using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
            using (MasterDS dsMaster = new MasterDS())
            {
                masterBLL.FillAllCustomers(dsMaster);

                MasterDS.CustomersRow masterRow = dsMaster.Customers.Where(c => c.CustomerCode == customerCode).FirstOrDefault();
                if (masterRow == null)
                {
                    throw new MoneyCardException("CustomerCode not found");
                }
                else
                {
                    customerID = masterRow.CustomerID;
                }
            }

            return this.CreateVipCardEx(plantFinal, cardPlantFinal, expirationDate, amount, 
                availableOnces, expirationOnces, maxAmountAvailable, customerID,
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, false);
        }


        /// <summary>
        /// writes a VIP card, if another VIP card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateVipCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID, Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
        {
            this.UpdateVipCardEx(plantFinal, cardPlantFinal, expirationDate, amount, availableOnces, expirationOnces, maxAmountAvailable, customerID, dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, false);
        }

        /// <summary>
        /// writes a VIP card, if another VIP card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateVipCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, 
            String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.VIP)
            {
                throw new WrongCardTypeException("Inserted card is not a Vip Card");
            }
            int cardID = GetCurrentCardID();
            WriteVipCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), availableOnces, expirationOnces, Convert.ToDecimal(maxAmountAvailable), customerID, 
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, isMadCard, AmountMovementReason.WriteCard, null);
        }

        /// <summary>
        /// Adds amount to the balance read at insertion and rewrites the VIP card with the sum:
        /// 20.00 on the card and an amount of 5.00 writes 25.00 and records a VipCardSaleRecharge
        /// movement of +5.00, linked to the wine found by wineCode. A negative amount lowers the
        /// balance in the same way.
        /// </summary>
        public void AddSaleToVipCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, 
            String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime,
            Boolean isMadCard, String wineCode)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.VIP)
            {
                throw new WrongCardTypeException("Inserted card is not a Vip Card");
            }
            int cardID = GetCurrentCardID();
            // Rounded to two places as in every balance read, so the sum and the movement work in
            // cents.
            Decimal currentCardAmount = (this._cardContent != null ? Decimal.Round(this._smartCardDescriptor.GetFieldDescriptor("AvailableAmount1").ExtractDecimalFieldValue(this._cardContent), 2) : 0.0M);

            WriteVipCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount) + currentCardAmount, availableOnces, expirationOnces, Convert.ToDecimal(maxAmountAvailable), customerID, 
                dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, isMadCard, AmountMovementReason.VipCardSaleRecharge, wineCode);
        }

        /// <summary>
        /// Writes a VIP Card.
        /// </summary>
        private void WriteVipCard(String plantFinal, String cardPlantFinal, int cardID, DateTime expirationDate, Decimal amount, 
            String availableOnces, String expirationOnces, Decimal maxAmountAvailable, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, Boolean isMadCard, AmountMovementReason reason, String wineCode)
        {
            // VIP cards store the balance in all three amount fields with LastLoadedCredit as
            // 0.00, and, unlike anonymous and fidelity cards, the maximal allowed amount too. In
            // the Cards row only the current amount is set; the preloaded and maximal columns are
            // null.
            SmartCardDescriptor cardDescriptor = SmartCardDescriptor.GetCardDescriptor(CardTypes.VIP);
            Dictionary<string, string> infoContainer = cardDescriptor.CreateInfoContainer();
            infoContainer["PlantCode"] = this._plantCode;
            infoContainer["PlantFinal"] = cardPlantFinal;
            infoContainer["CardNumber"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(cardID);
            infoContainer["ExpirationDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(expirationDate);
            infoContainer["LastUpdateDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(DateTime.Now);
            infoContainer["LastLoadedCredit"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(0.0M);
            infoContainer["AvailableAmount1"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(amount);
            infoContainer["AvailableAmount2"] = infoContainer["AvailableAmount1"];
            infoContainer["AvailableAmount3"] = infoContainer["AvailableAmount1"];
            infoContainer["AvailableOnces"] = availableOnces;
            infoContainer["ExpirationOnces"] = expirationOnces;
            infoContainer["MaximalAllowedFieldName"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(maxAmountAvailable);
            infoContainer["CustomerID"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(customerID);
            infoContainer["DailyAvailabilityEnabled"] = dailyAvailabilityEnabled ? "1" : "0";
            infoContainer["DailyAvailabilityStartTime"] = dailyAvailabilityEnabled ? dailyAvailabilityStartTime.ToString("HHmm", CultureInfo.InvariantCulture) : "0000";
            infoContainer["DailyAvailabilityStopTime"] = dailyAvailabilityEnabled ? dailyAvailabilityStopTime.ToString("HHmm", CultureInfo.InvariantCulture) : "0000";

            this._cardWrapperBase.WriteWholeContentOfCard(cardDescriptor, infoContainer, isMadCard);

            WriteCardOnDatabase(cardPlantFinal, cardID, (int)CardTypes.VIP, true, false, expirationDate, customerID, null, null, null, null, amount, null, null);            

            // Registro il movimento di carico opportuno
            Decimal lastLoadedAmount = (this._cardContent != null ? Decimal.Round(this._smartCardDescriptor.GetFieldDescriptor("AvailableAmount1").ExtractDecimalFieldValue(this._cardContent), 2) : 0.0M);
            // For the WriteCard reason the movement is the old balance minus the new one: 10.00
            // read at insertion and 25.00 written gives -15.00, and a card with no stored content
            // written with 25.00 gives -25.00. GetVipCardMovementsList starts its list after the
            // last such WriteCard movement.
            if (reason == AmountMovementReason.WriteCard)
            {
                using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
                {
                    movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.VIP, cardPlantFinal, lastLoadedAmount - amount, AmountMovementReason.WriteCard, String.Empty, null, null, plantFinal, null, null, null, null);
                }
            }
            else if (reason == AmountMovementReason.VipCardSaleRecharge)
            {
                Int32 wineID = 0;
                using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
                using (MasterDS dsMaster = new MasterDS())
                {
                    masterBLL.FillWineByBarCode(dsMaster, wineCode);
                    MasterDS.WinesRow wineRow = dsMaster.Wines.FirstOrDefault();
                    if (wineRow != null)
                        wineID = wineRow.WineID;
                }
                using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
                {
                    // The sale branch records new minus old, which for AddSaleToVipCard equals the
                    // amount added.
                    movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.VIP, cardPlantFinal, amount - lastLoadedAmount, AmountMovementReason.VipCardSaleRecharge, String.Empty, null, wineID, plantFinal, null, null, null, null);
                }
            }
        }

        /// <summary>
        /// Returns the card movements as XML string (throws an exception if the inserted card is not a vip card).
        /// </summary>
        public String GetVipCardMovements(string plantFinal, string cardPlantFinal)
        {
            // Returns the movements as an XML string: root Movements, one Movement element per
            // entry with Reason, Amount and Date, plus WineBarcode, Volume and WineLabel only when
            // a wine is linked. Amounts and dates use the invariant culture, so 3.5 is written as
            // 3.5 and a date as MM/dd/yyyy HH:mm:ss.
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.VIP)
            {
                throw new WrongCardTypeException("Inserted card is not a Vip Card");
            }
            int cardID = GetCurrentCardID();

            // cardPlantFinal comes from the caller, not from the card, and is used to drop
            // movement rows of other plant finals that share the card ID.
            List<Movement> ls = GetVipCardMovementsList(cardID, cardPlantFinal);

            XmlDocument xDoc = new XmlDocument();
            XmlElement ourrootelt = xDoc.CreateElement("Movements");
            foreach (Movement m in ls)
            {
                XmlElement movElem = xDoc.CreateElement("Movement");

                XmlElement movElemReason = xDoc.CreateElement("Reason");
                movElemReason.InnerText = m.Reason;
                movElem.AppendChild(movElemReason);

                XmlElement movElemAmount = xDoc.CreateElement("Amount");
                movElemAmount.InnerText = m.Amount.ToString(CultureInfo.InvariantCulture);
                movElem.AppendChild(movElemAmount);

                XmlElement movElemDate = xDoc.CreateElement("Date");
                movElemDate.InnerText = m.Time.ToString(CultureInfo.InvariantCulture);
                movElem.AppendChild(movElemDate);

                // An entry with no wine has WineBarcode set to String.Empty by
                // GetVipCardMovementsList, so its three wine elements are left out. Reason holds
                // the enum member name, such as WriteCard.
                if (m.WineBarcode != String.Empty)
                {
                    XmlElement movElemCode = xDoc.CreateElement("WineBarcode");
                    movElemCode.InnerText = m.WineBarcode;
                    movElem.AppendChild(movElemCode);

                    XmlElement movElemVolume = xDoc.CreateElement("Volume");
                    movElemVolume.InnerText = m.Volume.ToString(CultureInfo.InvariantCulture);
                    movElem.AppendChild(movElemVolume);

                    XmlElement movElemLabel = xDoc.CreateElement("WineLabel");
                    movElemLabel.InnerText = m.WineLabel;
                    movElem.AppendChild(movElemLabel);
                }

                ourrootelt.AppendChild(movElem);
            }

            // No XML declaration is created, so OuterXml is the bare element tree; an empty list
            // gives <Movements />.
            xDoc.AppendChild(ourrootelt);

            return xDoc.OuterXml;
        }

        /// <summary>
        /// Deducts a sale from an anonymous or fidelity card: amount is subtracted from the balance
        /// read at insertion, and the card is rewritten by the writer for its own type, keeping its
        /// card number. customerID reaches only the fidelity writer.
        /// </summary>
        public void AddSaleToPreloadedCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, 
            String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime, 
            Boolean isMadCard, String wineCode)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            // GetCurrentCardType decodes the type from the stored content on each call, and the
            // content does not change during this method, so the check and the branches below see
            // the same type.
            if (this.GetCurrentCardType() != CardTypes.AnonymousUser && this.GetCurrentCardType() != CardTypes.Fidelity)
            {
                throw new WrongCardTypeException("Inserted card is not a Anonymous-Fidelity Card");
            }
            int cardID = GetCurrentCardID();
            Decimal currentCardAmount = (this._cardContent != null ? Decimal.Round(this._smartCardDescriptor.GetFieldDescriptor("AvailableAmount1").ExtractDecimalFieldValue(this._cardContent), 2) : 0.0M);

            if (this.GetCurrentCardType() == CardTypes.AnonymousUser)
            {
                // Anonymous path: the writer records a VipCardSaleRecharge movement equal to minus
                // the sale, as traced in WriteAnonymousUserCard.
                WriteAnonymousUserCard(plantFinal, cardPlantFinal, cardID, expirationDate, currentCardAmount - Convert.ToDecimal(amount), 0.0M, availableOnces, expirationOnces, 
                    dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime, 
                    isMadCard, AmountMovementReason.VipCardSaleRecharge, wineCode);
            }
            else if (this.GetCurrentCardType() == CardTypes.Fidelity)
            {
                // Fidelity path: the conversion flag is passed as true, so WriteFidelityCard keeps
                // the stored expire date in the Cards row and records no movement for this sale.
                WriteFidelityCard(plantFinal, cardPlantFinal, cardID, expirationDate, currentCardAmount - Convert.ToDecimal(amount), availableOnces, expirationOnces, customerID, 
                    dailyAvailabilityEnabled, dailyAvailabilityStartTime, dailyAvailabilityStopTime,
                    isMadCard, true, AmountMovementReason.VipCardSaleRecharge, wineCode);
            }
        }

        /// <summary>
        /// writes a finger card.
        /// </summary>
        public int CreateFingerCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID)
        {
            return this.CreateFingerCardEx(plantFinal, cardPlantFinal, expirationDate, amount, availableOnces, expirationOnces, maxAmountAvailable, customerID, false);
        }

        /// <summary>
        /// writes a finger card.
        /// </summary>
        public int CreateFingerCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, 
            String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isVirginCard)
            {
                throw new BlankCardRequiredException();
            }
            int cardID = this.GetNewCardID();
            this.WriteFingerCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), availableOnces, expirationOnces, Convert.ToDecimal(maxAmountAvailable), customerID, isMadCard);
            this._cardWrapperBase.ChangePscFromCallaniaToPlant();

            return cardID;
        }

        /// <summary>
        /// writes a finger card, if another finger card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateFingerCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID)
        {
            this.UpdateFingerCardEx(plantFinal, cardPlantFinal, expirationDate, amount, availableOnces, expirationOnces, maxAmountAvailable, customerID, false);
        }

        /// <summary>
        /// writes a finger card, if another finger card is already inserted.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void UpdateFingerCardEx(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, 
            String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID, Boolean isMadCard)
        {
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            if (this.GetCurrentCardType() != CardTypes.FingerCard)
            {
                throw new WrongCardTypeException("Inserted card is not a Finger Card");
            }
            int cardID = GetCurrentCardID();
            WriteFingerCard(plantFinal, cardPlantFinal, cardID, expirationDate, Convert.ToDecimal(amount), availableOnces, expirationOnces, Convert.ToDecimal(maxAmountAvailable), customerID, isMadCard);
        }

        /// <summary>
        /// The fields match WriteVipCard without the daily availability fields. Only a WriteCard
        /// movement is recorded, as the new balance minus the balance read at insertion, so 30.00
        /// written over 12.00 gives +18.00.
        /// </summary>
        private void WriteFingerCard(String plantFinal, String cardPlantFinal, int cardID, DateTime expirationDate, Decimal amount, 
            String availableOnces, String expirationOnces, Decimal maxAmountAvailable, int customerID, Boolean isMadCard)
        {
            SmartCardDescriptor cardDescriptor = SmartCardDescriptor.GetCardDescriptor(CardTypes.FingerCard);
            Dictionary<string, string> infoContainer = cardDescriptor.CreateInfoContainer();
            infoContainer["PlantCode"] = this._plantCode;
            infoContainer["PlantFinal"] = cardPlantFinal;
            infoContainer["CardNumber"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(cardID);
            infoContainer["ExpirationDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(expirationDate);
            infoContainer["LastUpdateDate"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDateFieldValue(DateTime.Now);
            infoContainer["LastLoadedCredit"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(0.0M);
            infoContainer["AvailableAmount1"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(amount);
            infoContainer["AvailableAmount2"] = infoContainer["AvailableAmount1"];
            infoContainer["AvailableAmount3"] = infoContainer["AvailableAmount1"];
            infoContainer["AvailableOnces"] = availableOnces;
            infoContainer["ExpirationOnces"] = expirationOnces;
            infoContainer["MaximalAllowedFieldName"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatDecimalFieldValue(maxAmountAvailable);
            infoContainer["CustomerID"] = SmartCardDescriptor.SmartCardFieldDescriptor.FormatIntegerFieldValue(customerID);

            this._cardWrapperBase.WriteWholeContentOfCard(cardDescriptor, infoContainer, isMadCard);

            WriteCardOnDatabase(cardPlantFinal, cardID, (int)CardTypes.FingerCard, true, false, expirationDate, customerID, null, null, null, null, amount, null, null);

            // Registro il movimento di carico opportuno
            Decimal lastLoadedAmount = (this._cardContent != null ? Decimal.Round(this._smartCardDescriptor.GetFieldDescriptor("AvailableAmount1").ExtractDecimalFieldValue(this._cardContent), 2) : 0.0M);
            using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
            {
                movementsBLL.AddAmountMovement(DateTime.Now, cardID, (int)CardTypes.FingerCard, cardPlantFinal, amount - lastLoadedAmount, AmountMovementReason.WriteCard, String.Empty, null, null, plantFinal, null, null, null, null);
            }
        }

        /// <summary>
        /// Works on the database only, by card ID, with no card needing to be inserted, and an
        /// unknown ID returns silently. A later rewrite of that card through WriteCardOnDatabase
        /// sets Blacklisted back to false, since every caller passes false.
        /// </summary>
        public void PutInBlacklist(int cardID)
        {
            using (CardsBLL cardsBLL = new CardsBLL(this._providerName, this._connectionString))
            using (CardsDS dsCard = new CardsDS())
            {
                cardsBLL.FillCardsByCardID(dsCard, cardID);

                CardsDS.CardsRow cardRow = dsCard.Cards.FirstOrDefault();
                if (cardRow == null)
                    return;

                cardRow.Blacklisted = true;

                cardsBLL.UpdateCards(dsCard);
            }
        }

        /// <summary>
        /// refund from card to account the balance present on the inserted card.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        public void RefundCard(String plantFinal)
        {
            this.RefundCardEx(plantFinal, false);
        }

        /// <summary>
        /// refund from card to account the balance present on the inserted card.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        public void RefundCardEx(String plantFinal, Boolean isMadCard)
        {
            // Refund reads the plant final and balance from the stored content, not from the
            // database. A VIP card with a non-zero balance is rejected, a VIP card at 0.00 is
            // cleared with no movement, and any other type records a CardRefund movement of the
            // full balance, for example 7.50, and is then cleared.
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            int cardID = GetCurrentCardID();
            String cardPlantFinal = this._smartCardDescriptor.GetFieldDescriptor("PlantFinal").ExtractTextFieldValue(this._cardContent);
            Decimal amount = Decimal.Round(this._smartCardDescriptor.GetFieldDescriptor("AvailableAmount1").ExtractDecimalFieldValue(this._cardContent), 2);

            // Check card
            CardTypes cardType = this.GetCurrentCardType();
            // The VIP test is an exact comparison with zero: 0.00 passes and 0.01 throws.
            if (cardType == CardTypes.VIP && amount != 0M)
            {
                throw new WrongCardTypeException("Inserted card is a Vip Card with balance > 0");
            }

            if (cardType != CardTypes.VIP)
            {
                int cardTypology = (int)cardType;
                using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
                {
                    movementsBLL.AddAmountMovement(DateTime.Now, cardID, cardTypology, cardPlantFinal, amount, AmountMovementReason.CardRefund, String.Empty, null, null, plantFinal, null, null, null, null);
                }                
            }

            // ClearCardEx repeats the inserted and plant-card checks, which pass here, and then
            // wipes the card; the refund leaves the Cards row unchanged.
            this.ClearCardEx(isMadCard);
        }

        /// <summary>
        /// clears the inserted card.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void ClearCard()
        {
            this.ClearCardEx(false);            
        }

        /// <summary>
        /// clears the inserted card.
        /// </summary>
        /// <exception cref="NoCardInsertedException" />
        /// <exception cref="PlantCardRequiredException" /> 
        /// <exception cref="WrongCardTypeException" /> 
        public void ClearCardEx(Boolean isMadCard)
        {
            // Only the physical card is wiped: no movement is recorded, and the Cards row and the
            // counter are left as they are. The local state fields keep the old content until the
            // wrapper reports a new insertion or removal.
            if (!this._isCardInserted)
            {
                throw new NoCardInsertedException();
            }
            if (!this._isPscValidated || this._cardContent == null)
            {
                throw new PlantCardRequiredException();
            }
            this._cardWrapperBase.CleanWholeContentOfCard(isMadCard);
            if (!this._isFactory)
            {
                // Outside factory mode, the PSC goes back to CallaniaPsc. The Create methods write
                // a card and then call ChangePscFromCallaniaToPlant, and this reset reverses that
                // step for the cleared card. In factory mode, the PSC is left as it is.
                this._cardWrapperBase.ChangePsc(this._cardWrapperBase.CallaniaPsc);
            }
        }

        #endregion

        /// <summary>
        /// Both helpers assume _smartCardDescriptor and _cardContent are set; every public caller
        /// checks _cardContent first. The card type is the descriptor's CardType text mapped by
        /// GetCardType.
        /// </summary>
        private int GetCurrentCardID()
        {
            return this._smartCardDescriptor.GetFieldDescriptor("CardNumber").ExtractIntegerFieldValue(this._cardContent);
        }

        private CardTypes GetCurrentCardType()
        {
            String cardTypeCode = this._smartCardDescriptor.GetFieldDescriptor("CardType").ExtractTextFieldValue(this._cardContent);
            return this.GetCardType(cardTypeCode);
        }

        /// <summary>
        /// Reads the CardsCounter system setting, adds one, saves it and returns the new value, so
        /// a stored 41 becomes 42. With no row yet, a row holding 1 is added first, so the first ID
        /// handed out is 2. Text that does not parse leaves TryParse at 0, giving 1.
        /// </summary>
        private int GetNewCardID()
        {
            using (SettingsDS dsSettings = new SettingsDS())
            using (SettingsBLL settingsBLL = new SettingsBLL(this._providerName, this._connectionString))
            {
                settingsBLL.FillSystemSettingsByEntry(dsSettings, "CardsCounter");
                if (dsSettings.SystemSettings.Count == 0)
                {
                    dsSettings.SystemSettings.AddSystemSettingsRow("CardsCounter", "1");
                }
                int cardID;
                int.TryParse(dsSettings.SystemSettings[0].SystemSettingValue, NumberStyles.Integer, CultureInfo.InvariantCulture, out cardID);
                cardID++;
                dsSettings.SystemSettings[0].SystemSettingValue = cardID.ToString();
                settingsBLL.UpdateSystemSettings(dsSettings);

                return cardID;
            }
        }

        /// <summary>
        /// Both overloads return the first row filled by FillUserOrOperatorByID or
        /// FillUserOrOperatorByCode, or null when there is none; callers treat null as no user and
        /// fall back to empty codes or ID 0.
        /// </summary>
        private SecurityDS.UsersRow GetUsersRow(int userID)
        {
            using (SecurityDS dsSecurity = new SecurityDS())
            using (SecurityBLL securityBLL = new SecurityBLL(this._providerName, this._connectionString))
            {
                securityBLL.FillUserOrOperatorByID(dsSecurity, userID);
                return dsSecurity.Users.FirstOrDefault();
            }
        }

        private SecurityDS.UsersRow GetUsersRow(String userCode)
        {
            using (SecurityDS dsSecurity = new SecurityDS())
            using (SecurityBLL securityBLL = new SecurityBLL(this._providerName, this._connectionString))
            {
                securityBLL.FillUserOrOperatorByCode(dsSecurity, userCode);
                return dsSecurity.Users.FirstOrDefault();
            }
        }

        /// <summary>
        /// Returns String.Empty, never null, when the entry has no row; Start then stores the empty
        /// string as the plant code, and WriteRestaurantCard maps it to 00:00.
        /// </summary>
        public string GetSystemSetting(string entryName)
        {
            using (SettingsDS dsSettings = new SettingsDS())
            using (SettingsBLL settingsBLL = new SettingsBLL(this._providerName, this._connectionString))
            {
                settingsBLL.FillSystemSettingsByEntry(dsSettings, entryName);
                SettingsDS.SystemSettingsRow settingsRow = dsSettings.SystemSettings.FirstOrDefault();
                return (settingsRow != null ? settingsRow.SystemSettingValue : String.Empty);
            }
        }

        /// <summary>
        /// Upserts the Cards row for cardID: it loads the row, creates a new one when none exists,
        /// overwrites every column from the arguments and saves. Each null argument sets its column
        /// to DB null, so a rewrite as a different card type clears columns the earlier type had
        /// filled; userID 0 and an empty tableNumber are also stored as null.
        /// </summary>
        private void WriteCardOnDatabase(String plantFinal, int cardID, int cardTypology, Boolean enabled, Boolean blacklisted,
            DateTime? expirationDate, int? customerID, int? userID, Decimal? preloadedAmount, Decimal? maxMonthlyAmount, Decimal? maxAmountAvailable, Decimal? amount, Decimal? caution, String tableNumber)
        {
            using (CardsBLL cardsBLL = new CardsBLL(this._providerName, this._connectionString))
            using (CardsDS dsCard = new CardsDS())
            {
                cardsBLL.FillCardsByCardID(dsCard, cardID);

                Boolean isNewCard = false;
                CardsDS.CardsRow cardRow = dsCard.Cards.FirstOrDefault();
                if (cardRow == null)
                {
                    cardRow = dsCard.Cards.NewCardsRow();
                    isNewCard = true;
                }

                cardRow.PlantFinal = plantFinal;
                cardRow.CardID = cardID;
                cardRow.CardTypology = cardTypology;
                cardRow.Enabled = enabled;
                cardRow.Blacklisted = blacklisted;

                if (expirationDate != null)
                {
                    cardRow.ExpireDate = expirationDate.Value;
                }
                else
                {
                    cardRow.SetExpireDateNull();
                }

                if (customerID != null)
                {
                    cardRow.CustomerID = customerID.Value;
                }
                else
                {
                    cardRow.SetCustomerIDNull();
                }

                if (userID != null && userID.Value != 0)
                {
                    cardRow.UserID = userID.Value;
                }
                else
                {
                    cardRow.SetUserIDNull();
                }

                if (preloadedAmount != null)
                {
                    cardRow.PreloadedAmount = preloadedAmount.Value;
                }
                else
                {
                    cardRow.SetPreloadedAmountNull();
                }
                if (maxMonthlyAmount != null)
                {
                    cardRow.MaxMontlyAmount = maxMonthlyAmount.Value;
                }
                else
                {
                    cardRow.SetMaxMontlyAmountNull();
                }
                if (maxAmountAvailable != null)
                {
                    cardRow.MaxAmountAvailable = maxAmountAvailable.Value;
                }
                else
                {
                    cardRow.SetMaxAmountAvailableNull();
                }

                if (amount != null)
                {
                    cardRow.Amount = amount.Value;
                }
                else
                {
                    cardRow.SetAmountNull();
                }

                if (caution != null)
                {
                    cardRow.Caution = caution.Value;
                }
                else
                {
                    cardRow.SetCautionNull();
                }

                if (!String.IsNullOrEmpty(tableNumber))
                {
                    cardRow.TableNumber = tableNumber;
                }
                else
                {
                    cardRow.SetTableNumberNull();
                }

                // AddCardsRow is called only for a row created above; a loaded row is already in
                // the table and only needs the update call.
                if (isNewCard)
                    dsCard.Cards.AddCardsRow(cardRow);

                cardsBLL.UpdateCards(dsCard);
            }
        }

        /// <summary>
        /// Maps the one-letter CardType text on the card to CardTypes. Any other text, including an
        /// empty field, gives CardTypes.None, which every type check in the Update methods rejects
        /// with WrongCardTypeException.
        /// </summary>
        private CardTypes GetCardType(String cardTypeCode)
        {
            switch (cardTypeCode)
            {
                case "U": return CardTypes.AnonymousUser;
                case "F": return CardTypes.Fidelity;
                case "V": return CardTypes.VIP;
                case "R": return CardTypes.Restaurant;
                case "S": return CardTypes.Service;
                case "T": return CardTypes.Technical;
                case "C": return CardTypes.Manager;
                case "L": return CardTypes.Maintenance;
                case "M": return CardTypes.PlantMaintenance;
                case "N": return CardTypes.PlantAdministration;
                case "D": return CardTypes.FingerCard;
                default: return CardTypes.None;

            }
        }

        /// <summary>
        /// Retrieves card movements as a list.
        /// </summary>
        private List<Movement> GetVipCardMovementsList(int cardID, String cardPlantFinal)
        {
            // Builds the list of VIP movements since the last WriteCard: rows for the card ID are
            // loaded, rows with another plant final are dropped, and only rows whose
            // AmountsMovementID exceeds that of the last VIP WriteCard row are kept. IDs 10
            // (WriteCard), 11 and 12 give a list of 11 and 12; with no WriteCard row the threshold
            // is 0 and every row is kept.
            List<Movement> ls = new List<Movement>();

            using (MasterDS dsMaster = new MasterDS())
            using (MovementsDS dsMovements = new MovementsDS())
            using (MovementsBLL movementsBLL = new MovementsBLL(this._providerName, this._connectionString))
            {
                movementsBLL.FillAmountsMovementsByCardID(dsMovements, cardID);

                // Protezione: se per caso nella tabella ci sono delle righe movimenti con cardPlantFinal != di quello che
                // sta sulla tessera in uso al momento -> rimuovo le righe spurie
                List<MovementsDS.AmountsMovementsRow> rowsToRemove = dsMovements.AmountsMovements.Where(m => m.CardPlantFinal != cardPlantFinal).ToList();
                foreach (MovementsDS.AmountsMovementsRow movementRow in rowsToRemove)
                {
                    dsMovements.AmountsMovements.RemoveAmountsMovementsRow(movementRow);
                }

                // Il saldo iniziale è l'ultimo movimento di scrittura della card VIP
                MovementsDS.AmountsMovementsRow lastSaleRechargeMovementRow = dsMovements.AmountsMovements.Where(m => m.Reason == (int)AmountMovementReason.WriteCard && m.CardTypology == (int)CardTypes.VIP).OrderBy(m => m.AmountsMovementID).LastOrDefault();
                int lastSaleMovementID = (lastSaleRechargeMovementRow != null ? lastSaleRechargeMovementRow.AmountsMovementID : 0);
                Decimal balAmount = 0M;

                // Poi carico movimenti (sempre in ordine cronologico) successivi a quel movimento iniziale di saldo
                foreach (MovementsDS.AmountsMovementsRow movementRow in dsMovements.AmountsMovements)
                {
                    // Rows are taken in table order, so the list follows the order
                    // FillAmountsMovementsByCardID returned them in; AmountsMovementID is used
                    // only for the threshold.
                    if (movementRow.AmountsMovementID > lastSaleMovementID)
                    {
                        // Calcolo il saldo in base ai movimenti
                        balAmount += movementRow.Amount;

                        Movement m = new Movement();

                        m.Reason = ((AmountMovementReason)movementRow.Reason).ToString();
                        // dsMaster is shared by every row of the loop and acts as a cache: the two
                        // wine helpers query the database only for a wine not yet loaded, so a
                        // wine that appears in many movements is fetched once.
                        m.WineBarcode = !movementRow.IsWineIDNull() ? GetWineBarcodeByID(dsMaster, movementRow.WineID) : String.Empty;
                        m.WineLabel = !movementRow.IsWineIDNull() ? GetWineLabelByID(dsMaster, movementRow.WineID) : String.Empty;
                        // Null dispenser code, tap position and volume columns become 0 in the
                        // Movement.
                        m.DispenserCode = !movementRow.IsDispenserCodeNull() ? movementRow.DispenserCode : (Int16)0;
                        m.DispenserTap = !movementRow.IsTapPositionNull() ? movementRow.TapPosition : (Int16)0;
                        m.Time = movementRow.MovementDate;
                        m.Volume = !movementRow.IsVolumeNull() ? movementRow.Volume : 0;
                        m.Amount = movementRow.Amount;

                        ls.Add(m);
                    }
                }
            }

            return ls;
        }

        /// <summary>
        /// Looks in the shared dataset first; only on a miss does it fill that wine into the
        /// dataset through a short-lived MasterBLL and look again. The label helper below does the
        /// same for LabelName.
        /// </summary>
        private String GetWineBarcodeByID(MasterDS dsMaster, int wineID)
        {
            MasterDS.WinesRow wineRow = dsMaster.Wines.FindByWineID(wineID);
            if (wineRow != null)
                return wineRow.BarCode;
            using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
            {
                masterBLL.FillWineByWineID(dsMaster, wineID);
            }
            wineRow = dsMaster.Wines.FindByWineID(wineID);
            return wineRow.BarCode;
        }

        private String GetWineLabelByID(MasterDS dsMaster, int wineID)
        {
            MasterDS.WinesRow wineRow = dsMaster.Wines.FindByWineID(wineID);
            if (wineRow != null)
                return wineRow.LabelName;
            using (MasterBLL masterBLL = new MasterBLL(this._providerName, this._connectionString))
            {
                masterBLL.FillWineByWineID(dsMaster, wineID);
            }
            wineRow = dsMaster.Wines.FindByWineID(wineID);
            return wineRow.LabelName;
        }
    }
}
