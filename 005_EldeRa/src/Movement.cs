/*
 * Holds one movement record as plain settable properties with no validation: strings start null,
 * numbers start at zero, and Time starts at DateTime.MinValue until assigned.
 */
using System;

namespace EldeRa
{
    public class Movement
    {
        public string Reason
        {
            get;
            set;
        }

        public decimal Amount
        {
            get;
            set;
        }

        public string WineBarcode
        {
            get;
            set;
        }

        public Int16 DispenserCode
        {
            get;
            set;
        }

        public Int16 DispenserTap
        {
            get;
            set;
        }

        public DateTime Time
        {
            get;
            set;
        }

        public decimal Volume
        {
            get;
            set;
        }

        public string WineLabel
        {
            get;
            set;
        }

        public Movement() { }
    }

}
