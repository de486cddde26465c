/*
 * Adds a fallback PSC to the card manager: when a newly inserted card fails validation with the
 * main PSC, the card is checked again with the alternate PSC before the insertion is passed on.
 * The constructor shapes the alternate PSC to the card type once. The overridden insertion hook
 * rebuilds the event arguments from whichever attempt ran last and hands them to the base class.
 */
namespace NormeNo
{
    using System;
    using System.ComponentModel;
    using System.Windows.Threading;

    public class ZenderixCardAlternateManager : ZenderixCardManager
    {
        private byte[] AlternatePsc { get; set; }

        public ZenderixCardAlternateManager(SmartCardType sct, bool isMadEnabled, Dispatcher dispatcher,
            ISynchronizeInvoke synchronizeInvoke, byte[] psc,
            byte[] alternatePsc)
            : base(sct, isMadEnabled, dispatcher, synchronizeInvoke, psc)
        {
            // A null alternatePsc leaves AlternatePsc null, so OnSmartCardInserted never retries
            // and the base behaviour is unchanged.
            if (alternatePsc == null)
                return;
            byte[] doublePsc = null;
            // Chip cards keep the first three bytes. RFID cards get those three bytes twice, e.g.
            // {A,B,C} becomes {A,B,C,A,B,C}. Input shorter than three bytes makes Array.Copy
            // throw.
            switch (sct)
            {
                case SmartCardType.Chip:
                    doublePsc = new byte[3];
                    Array.Copy(alternatePsc, doublePsc, 3);
                    break;
                case SmartCardType.RFID:
                    doublePsc = new byte[6];
                    Array.Copy(alternatePsc, doublePsc, 3);
                    Array.Copy(alternatePsc, 0, doublePsc, 3, 3);
                    break;
                default:
                    throw new ArgumentException("Invalid SmartCardType");
            }
            this.AlternatePsc = doublePsc;
        }

        protected override void OnSmartCardInserted(SmartCardInsertedEventArgs e)
        {
            bool isPelraLinCard = e.IsPelraLinCard;
            bool isVirginCard = e.IsVirginCard;
            bool isPscValidated = e.IsPscValidated;
            bool isMadCard = e.IsMadCard;
            byte[] cardContent = e.CardContent;

            // The retry runs only when the main PSC failed and an alternate exists. On chip cards
            // only the validation flag changes and the first read's content and flags are kept; on
            // other cards every flag and the content come from the new read.
            if (!isPscValidated
                &&
                this.AlternatePsc != null)
            {
                if (this._smartCardType == SmartCardType.Chip)
                {
                    isPscValidated = VerifySLE4442CardPin(AlternatePsc);
                }
                else
                {
                    cardContent = ReadWholeMifareCardContent(AlternatePsc, out isPelraLinCard, out isVirginCard, out isPscValidated, out isMadCard);
                }
            }

            SmartCardInsertedEventArgs newE = new SmartCardInsertedEventArgs(isMadCard, isPelraLinCard, isVirginCard, isPscValidated, cardContent);
            base.OnSmartCardInserted(newE);
        }
    }
}
