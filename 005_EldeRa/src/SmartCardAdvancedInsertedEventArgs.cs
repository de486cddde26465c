/*
 * Carries card, validation and user values for an inserted-card event as a read-only snapshot. The
 * assembly-internal constructor copies each value into a private field once and converts the three
 * money values from decimal to double. After that, the public properties only return those fields,
 * because no member here changes them. With ClassInterfaceType.None and a fixed Guid, COM clients
 * do not get a generated class interface and reach the values through
 * ISmartCardAdvancedInsertedEventArgs.
 */
using System;
using System.Runtime.InteropServices;


namespace EldeRa
{
	/// <summary>
	/// Class that represents event arguments for advanced SmartCardsreader.
	/// To be used with COM Object model.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("EE4363F1-D6A4-44c2-9EEF-7491ED126097")]
	public class SmartCardAdvancedInsertedEventArgs : EventArgs, ISmartCardAdvancedInsertedEventArgs
	{
		#region Private members

		private bool _isPelraLinCard;
		private bool _isPscValidated;
		private bool _isVirginCard;
		private ValidationTypes _validation;
		private CardType _cardType;
		private string _plantCode;
		private string _plantFinal;
		private int _cardID;
		private DateTime _expirationDate;
		/// <summary>
		/// These are stored as double, though the constructor receives them as decimal, because the
		/// conversion happens once at construction.
		/// </summary>
		private double _amount;
		private double _caution;
		private string _availableOnces;
		private string _expirationOnces;
		private int _customerID;
		private int _userID;
		private bool _isSystemUser;
		private string _userCode;
		private string _tableName;
		private string _userPassword;
		private double _maxAmountAvailable;
		private bool _dailyAvailabilityEnabled;
		/// <summary>
		/// The start and stop of the daily window are kept as full DateTime values exactly as
		/// passed in, and nothing here checks that start comes before stop.
		/// </summary>
		private DateTime _dailyAvailabilityStartTime;
		private DateTime _dailyAvailabilityStopTime;

		#endregion


		#region Public Members

		/// <summary>
		/// Defines if the card is an PelraLin one
		/// </summary>
		public bool IsPelraLinCard
		{
			get { return _isPelraLinCard; }
		}

		public bool IsPscValidated
		{
			get { return _isPscValidated;  }
		}

		public bool IsVirginCard
		{
			get { return _isVirginCard; }
		}

		public ValidationTypes Validation
		{
			get { return _validation; }
		}

		public CardType CardType
		{
			get { return _cardType; }
		}

		public string PlantCode
		{
			get { return _plantCode; }
		}

		public string PlantFinal
		{
			get { return _plantFinal; }
		}

		public int CardID
		{
			get { return _cardID; }
		}

		public DateTime ExpirationDate
		{
			get
			{
				return _expirationDate;
			}
		}

		public double Amount
		{
			get
			{
				return _amount;
			}
		}

		public double Caution
		{
			get
			{
				return _caution;
			}
		}

		public string AvailableOnces
		{
			get
			{
				return _availableOnces;
			}
		}

		public string ExpirationOnces
		{
			get
			{
				return _expirationOnces;
			}
		}

		public int CustomerID
		{
			get { return _customerID; }
		}

		public int UserID
		{
			get { return _userID; }
		}

		public bool IsSystemUser
		{
			get { return _isSystemUser; }
		}

		public string UserCode
		{
			get { return _userCode; }
		}

		public string TableName
		{
			get { return _tableName; }
		}

		public string UserPassword
		{
			get { return _userPassword; }
		}

		public double MaxAmountAvailable
		{
			get { return _maxAmountAvailable; }
		}

		public bool DailyAvailabilityEnabled
		{
			get { return _dailyAvailabilityEnabled; }
		}

		public DateTime DailyAvailabilityStartTime
		{
			get { return _dailyAvailabilityStartTime; }
		}

		public DateTime DailyAvailabilityStopTime
		{
			get { return _dailyAvailabilityStopTime; }
		}

		#endregion


		#region Internal methods

		/// <summary>
		/// Because this constructor is internal, only code in this assembly can create these
		/// arguments, so COM clients only read them. Arguments are stored as given, without null or
		/// range checks, so a null string or a default DateTime passes straight through to its
		/// property.
		/// </summary>
		internal SmartCardAdvancedInsertedEventArgs(bool isPelraLinCard, bool isPscValidated, bool isVirginCard, ValidationTypes validation, CardType cardType, string plantCode, string plantFinal, int cardID, DateTime expirationDate, decimal amount, decimal caution, string availableOnces, string expirationOnces, int customerID, int userID, string userCode, bool isSystemUser, string tableName, string userPassword, decimal maxAmountAvailable, bool dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime)
		{
			_isPelraLinCard = isPelraLinCard;
			_isPscValidated = isPscValidated;
			_isVirginCard = isVirginCard;
			_validation = validation;
			_cardType = cardType;
			_plantCode = plantCode;
			_plantFinal = plantFinal;
			_cardID = cardID;
			_expirationDate = expirationDate;
			// Converting decimal to double rounds to the nearest double, so a value with more than
			// about 15 significant digits, such as 1234567890.1234567m, is not kept exactly.
			// Caution and maxAmountAvailable are converted the same way.
			_amount = Convert.ToDouble(amount);
			_caution = Convert.ToDouble(caution);
			_availableOnces = availableOnces;
			_expirationOnces = expirationOnces;
			_customerID = customerID;
			_userID = userID;
			_userCode = userCode;
			_isSystemUser = isSystemUser;
			_tableName = tableName;
			_userPassword = userPassword;
			_maxAmountAvailable = Convert.ToDouble(maxAmountAvailable);
			_dailyAvailabilityEnabled = dailyAvailabilityEnabled;
			_dailyAvailabilityStartTime = dailyAvailabilityStartTime;
			_dailyAvailabilityStopTime = dailyAvailabilityStopTime;
		}



		#endregion
	}
}
