/*
 * Describes the fixed-width ASCII layout of a smart card's contents and reads or writes single
 * fields of it. Every layout starts with the same 38-byte header (offsets 0 to 37), and the
 * one-letter type code at offset 29 selects which fields follow. GetCardDescriptor(byte[]) reads
 * that letter, and GetCardDescriptor(CardTypes) builds the matching layout. Callers then look up a
 * field by name and use the nested descriptor's Extract methods to decode it from raw bytes, or
 * its static Format methods to produce text to write. CreateInfoContainer gives a
 * name-to-default-value map for a new card, so the letter tables in the two switches must stay
 * mirror images.
 */
using System;
using System.Collections.Generic;
using System.Text;

namespace NormeNo
{
  using PelraLin.Kernel.BE;

  /// <summary>
  /// The descriptor is itself the ordered field list. List order is layout order, because each
  /// field's offset is the sum of the sizes of the fields before it.
  /// </summary>
  public class SmartCardDescriptor
    : List<SmartCardDescriptor.SmartCardFieldDescriptor>
  {
    /// <summary>
    /// Fields are matched by these string values, not by the constant names, in GetFieldDescriptor
    /// and as dictionary keys in CreateInfoContainer. Changing a value changes the key callers must
    /// use.
    /// </summary>
    public const string PelralinMarkerFieldName = "PelraLin";
    public const string VersionFieldName = "Version";
    /// <summary>
    /// Three characters, matching the 3-byte Version field that CreateInfoContainer fills with it.
    /// </summary>
    public const string CurrentVersionValue = "000";
    public const string PlantCodeFieldName = "PlantCode";
    public const string PlantFinalFieldName = "PlantFinal";
    public const string CardNumberFieldName = "CardNumber";
    public const string CardTypeFieldName = "CardType";
    public const string ExpirationDateFieldName = "ExpirationDate";
    public const string LastUpdateDateFieldName = "LastUpdateDate";
    public const string LastLoadedAmountFieldName = "LastLoadedAmount";
    public const string AvailableAmountFieldName1 = "AvailableAmount1";
    public const string AvailableAmountFieldName2 = "AvailableAmount2";
    public const string AvailableAmountFieldName3 = "AvailableAmount3";
    public const string CautionFieldName = "CautionFieldName";

    public const string TotalOncesFieldName = "TotalOnces";
    public const string AvailableOncesFieldName = "AvailableOnces";
    public const string ExpirationOncesFieldName = "ExpirationOnces";

    public const string CustomerIDFieldName = "CustomerID";
    public const string MaximalAllowedFieldName = "MaximalAllowedFieldName";
    public const string LastLoadedCreditFieldName = "LastLoadedCredit";
    public const string TableCodeFieldName = "TableCode";
    public const string DailyAvailabilityEnabledFieldName = "DailyAvailabilityEnabled";
    public const string DailyAvailabilityStartTimeFieldName = "DailyAvailabilityStartTime";
    public const string DailyAvailabilityStopTimeFieldName = "DailyAvailabilityStopTime";
    public const string LanguageFieldName = "Language";

    // Special card (S)
    public const string ValidSerialNumberFieldName = "ValidSerialNumber";
    public const string SerialNumberFieldName = "SerialNumber";
    public const string ProductCodeFieldName = "ProductCode";
    public const string MinimumExternalTemperatureFieldName = "MinimunExternalTemperature";
    public const string MaximumExternalTemperatureFieldName = "MaximumExternalTemperature";
    public const string MinimumExternalHumidityFieldName = "MinimumExternalHumidity";
    public const string MaximumExternalHumidityFieldName = "MaximumExternalHumidity";
    public const string PhysicalMinimumTemperatureFieldName = "PhysicalMinimumTemperature";
    public const string PhysicalMaximumTemperatureFieldName = "PhysicalMaximumTemperature";
    public const string WorkingModeFieldName = "WorkingMode";

    // User card
    public const string UserCodeFieldName = "UserCode";
    public const string HashPasswordFieldName = "HashPassword";
    // Maximal user card
    public const string MaximalFieldName = "Maximal";

    // Transportable Data Card
    public const string BlobLenFieldName = "BlobLen";
    public const string BlobContentFieldName = "BlobContent";

    // TOWEL configuration
    public const string IpAddressOfServerFieldName = "IpAddressOfServer";
    public const string NetworkAddressFieldName = "NetworkAddress";
    public const string SubnetMaskFieldName = "SubnetMask";
    public const string DefaultGatewayFieldName = "DefaultGateway";
    public const string PlantCodeConfigFieldName = "PlantCodeConfig";
    public const string PlantFinalConfigFieldName = "PlantFinalConfig";

    public const string TapPositionFieldName = "TapPosition";
    public const string WineCodeFieldName = "WineCode";
    public const string Volume1FieldName = "Volume1";
    public const string Volume2FieldName = "Volume2";
    public const string Volume3FieldName = "Volume3";
    public const string Price1FieldName = "Price1";
    public const string Price2FieldName = "Price2";
    public const string Price3FieldName = "Price3";
    public const string ReserveFieldName = "Reserve";
    public const string BottleVolumeFieldName = "BottleVolume";
    public const string NameOfWineLengthFieldName = "NameOfWineLength";
    public const string NameOfWineFieldName = "NameOfWine";
    public const string NameOfShopFieldName = "ShopName";

    /// <summary>
    /// Adds only the common header: PelraLin 0–6, Version 7–9, PlantCode 10–16, PlantFinal 17–20,
    /// CardNumber 21–28, CardType 29, ExpirationDate 30–37. Type-specific fields are appended
    /// later, starting at offset 38.
    /// </summary>
    public SmartCardDescriptor()
    {
      this.CardType = CardTypes.Invalid;
      this.AddFieldDescription(PelralinMarkerFieldName, 7);
      this.AddFieldDescription(VersionFieldName, 3);
      this.AddFieldDescription(PlantCodeFieldName, 7);
      this.AddFieldDescription(PlantFinalFieldName, 4);
      this.AddFieldDescription(CardNumberFieldName, 8);
      this.AddFieldDescription(CardTypeFieldName, 1);
      this.AddFieldDescription(ExpirationDateFieldName, 8);
    }

    /// <summary>
    /// Only GetCardDescriptor(CardTypes) sets this; a descriptor made directly with the constructor
    /// stays Invalid. It decides the letter CreateInfoContainer writes into the CardType field.
    /// </summary>
    public CardTypes CardType { get; private set; }

    /// <summary>
    /// The new field starts right after the last one, so fields are contiguous with no gaps. For
    /// example, after the header (sizes summing to 38), LastUpdateDate gets offset 38 and
    /// LastLoadedAmount gets 46. Call order therefore fixes the byte layout.
    /// </summary>
    private void AddFieldDescription(string name, short size)
    {
      short offset = 0;
      foreach (SmartCardFieldDescriptor descriptor in this)
      {
        offset += descriptor.Size;
      }
      this.Add(new SmartCardFieldDescriptor(name, offset, size));
    }

    /// <summary>
    /// Linear search by exact, case-sensitive name. The first match wins. It returns null when the
    /// current layout lacks the field, for example CustomerID on a towel-config descriptor.
    /// </summary>
    public SmartCardFieldDescriptor GetFieldDescriptor(string name)
    {
      foreach (SmartCardFieldDescriptor descriptor in this)
      {
        if (descriptor.Name == name)
        {
          return descriptor;
        }
      }

      return null;
    }

    protected SmartCardFieldDescriptor CardNumberFieldDescriptor
    {
      get
      {
        return this.GetFieldDescriptor(CardNumberFieldName);
      }
    }

    protected SmartCardFieldDescriptor CardTypeFieldDescriptor
    {
      get
      {
        return this.GetFieldDescriptor(CardTypeFieldName);
      }
    }

    /// <summary>
    /// Only the header is needed to find the type, so a bare header descriptor locates byte 29. The
    /// content must be at least 30 bytes long, or Encoding.GetString throws
    /// ArgumentOutOfRangeException.
    /// </summary>
    public static SmartCardDescriptor GetCardDescriptor(byte[] cardContent)
    {
      SmartCardDescriptor d = new SmartCardDescriptor();

      // The value is trimmed, so a blank type byte becomes an empty string and falls through the
      // switch to Invalid, as does any letter not listed.
      string cardType = d.CardTypeFieldDescriptor.ExtractTextFieldValue(cardContent);
      CardTypes ct = CardTypes.Invalid;

      switch(cardType)
      {
        case "U":
          ct = CardTypes.ForUser;
          break;
        case "F":
          ct = CardTypes.ForFilling;
          break;
        case "V":
          ct = CardTypes.ForVerification;
          break;
        case "R":
          ct = CardTypes.ForRefund;
          break;
        case "D":
          ct = CardTypes.ForDiscount;
          break;
        case "S":
          ct = CardTypes.Special;
          break;
        case "T":
          ct = CardTypes.TransportableData;
          break;
        case "C":
          ct = CardTypes.ForTowelConfig;
          break;
        case "L":
          ct = CardTypes.ForBarConfig;
          break;
        case "M":
          ct = CardTypes.ForSTDInformation;
          break;
        case "N":
          ct = CardTypes.ForSTDConfig;
          break;
        case "A":
          ct = CardTypes.ForAPKeller;
          break;
      }

      // Builds a fresh descriptor for the detected type; the header-only one above is discarded.
      return GetCardDescriptor(ct);
    }

    /// <summary>
    /// Appends the type-specific fields after the header. Any value without a case, Invalid
    /// included, yields the 38-byte header alone.
    /// </summary>
    public static SmartCardDescriptor GetCardDescriptor(CardTypes cardType)
    {
      SmartCardDescriptor d = new SmartCardDescriptor();
      d.CardType = cardType;

      switch(cardType)
      {
        case CardTypes.ForUser:
        case CardTypes.ForFilling:
        case CardTypes.ForVerification:
        case CardTypes.ForRefund:
        case CardTypes.Special:
        case CardTypes.ForDiscount:
        case CardTypes.TransportableData:
          // Seven card kinds share this layout, which runs from offset 38 to 188. For example,
          // AvailableAmount1 sits at 55–63, HashPassword at 138–169 and the caution field at
          // 180–188.
          d.AddFieldDescription(LastUpdateDateFieldName, 8);
          d.AddFieldDescription(LastLoadedAmountFieldName, 9);
          d.AddFieldDescription(AvailableAmountFieldName1, 9);
          d.AddFieldDescription(AvailableAmountFieldName2, 9);
          d.AddFieldDescription(AvailableAmountFieldName3, 9);
          d.AddFieldDescription(MaximalAllowedFieldName, 9);

          d.AddFieldDescription(TotalOncesFieldName, 3);
          d.AddFieldDescription(AvailableOncesFieldName, 3);
          d.AddFieldDescription(ExpirationOncesFieldName, 12);

          d.AddFieldDescription(CustomerIDFieldName, 10);
          d.AddFieldDescription(TableCodeFieldName, 10);
          d.AddFieldDescription(DailyAvailabilityEnabledFieldName, 1);
          d.AddFieldDescription(DailyAvailabilityStartTimeFieldName, 4);
          d.AddFieldDescription(DailyAvailabilityStopTimeFieldName, 4);
          d.AddFieldDescription(HashPasswordFieldName, 32);
          d.AddFieldDescription(UserCodeFieldName, 10);
          d.AddFieldDescription(CautionFieldName, 9);
          break;
        case CardTypes.ForTowelConfig:
            // Same two fields as the bar-config case: a 2-byte length at 38 and a 128-byte blob at
            // 40–167.
            d.AddFieldDescription(BlobLenFieldName, 2);
            d.AddFieldDescription(BlobContentFieldName, 128);
            break;
        case CardTypes.ForBarConfig:
            d.AddFieldDescription(BlobLenFieldName, 2);
            d.AddFieldDescription(BlobContentFieldName, 128);
            break;
        case CardTypes.ForSTDInformation:
           d.AddFieldDescription(LanguageFieldName, 2);
            d.AddFieldDescription(ValidSerialNumberFieldName, 1);
            d.AddFieldDescription(SerialNumberFieldName, 9);
            d.AddFieldDescription(ProductCodeFieldName, 18);
            d.AddFieldDescription(MinimumExternalTemperatureFieldName, 3);
            d.AddFieldDescription(MaximumExternalTemperatureFieldName, 3);
            d.AddFieldDescription(MinimumExternalHumidityFieldName, 3);
            d.AddFieldDescription(MaximumExternalHumidityFieldName, 3);
            d.AddFieldDescription(PhysicalMinimumTemperatureFieldName, 3);
            d.AddFieldDescription(PhysicalMaximumTemperatureFieldName, 3);
            d.AddFieldDescription(WorkingModeFieldName, 1);
            break;
        case CardTypes.ForSTDConfig:
          d.AddFieldDescription(IpAddressOfServerFieldName, 12);
          d.AddFieldDescription(NetworkAddressFieldName, 12);
          d.AddFieldDescription(SubnetMaskFieldName, 12);
          d.AddFieldDescription(DefaultGatewayFieldName, 12);
          d.AddFieldDescription(PlantCodeConfigFieldName, 7);
          d.AddFieldDescription(PlantFinalConfigFieldName, 4);
          d.AddFieldDescription(NameOfShopFieldName, 99);
          break;
        case CardTypes.ForAPKeller:
          d.AddFieldDescription(TapPositionFieldName, 1);
          d.AddFieldDescription(WineCodeFieldName, 20);
          d.AddFieldDescription(Volume1FieldName, 3);
          d.AddFieldDescription(Volume2FieldName, 3);
          d.AddFieldDescription(Volume3FieldName, 3);
          d.AddFieldDescription(Price1FieldName, 7);
          d.AddFieldDescription(Price2FieldName, 7);
          d.AddFieldDescription(Price3FieldName, 7);
          d.AddFieldDescription(ReserveFieldName, 3);
          d.AddFieldDescription(BottleVolumeFieldName, 4);
          d.AddFieldDescription(NameOfWineLengthFieldName, 3);
          d.AddFieldDescription(NameOfWineFieldName, 99);
          break;
      }

      return d;
    }

    /// <summary>
    /// Builds one entry per field of the current layout, in layout order, with the header markers
    /// pre-filled and every other value empty. Dictionary.Add would throw on a repeated field name,
    /// so each layout must keep its names unique. Values are not padded or cut to field size here.
    /// </summary>
    public Dictionary<string, string> CreateInfoContainer()
    {
      Dictionary<string, string> result = new Dictionary<string, string>();

      foreach (SmartCardFieldDescriptor descriptor in this)
      {
        if (descriptor.Name == CardTypeFieldName)
        {
          // A kind with no letter below, which includes Invalid, is written as a single blank.
          // Detection maps a blank back to Invalid.
          string cardTypeSequence = " ";

          switch (this.CardType)
          {
            case CardTypes.ForUser:
              cardTypeSequence = "U";
              break;
            case CardTypes.ForFilling:
              cardTypeSequence = "F";
              break;
            case CardTypes.ForVerification:
              cardTypeSequence = "V";
              break;
            case CardTypes.ForRefund:
              cardTypeSequence = "R";
              break;
            case CardTypes.ForDiscount:
              cardTypeSequence = "D";
              break;
            case CardTypes.Special:
              cardTypeSequence = "S";
              break;
            case CardTypes.TransportableData:
              cardTypeSequence = "T";
              break;
            case CardTypes.ForTowelConfig:
              cardTypeSequence = "C";
              break;
            case CardTypes.ForBarConfig:
              cardTypeSequence = "L";
              break;
            case CardTypes.ForSTDInformation:
              cardTypeSequence = "M";
              break;
            case CardTypes.ForSTDConfig:
              cardTypeSequence = "N";
              break;
            case CardTypes.ForAPKeller:
              cardTypeSequence = "A";
              break;
          }

          result.Add(descriptor.Name, cardTypeSequence);
        }
        else if (descriptor.Name == PelralinMarkerFieldName)
        {
          // The marker field's value is its own name, "PelraLin"; the 7-byte field keeps its first
          // 7 characters, "PelraLi", which is what IsPelraLinCard looks for.
          result.Add(PelralinMarkerFieldName, PelralinMarkerFieldName);
        }
        else if (descriptor.Name == VersionFieldName)
        {
          result.Add(VersionFieldName, CurrentVersionValue);
        }
        else
        {
          result.Add(descriptor.Name, string.Empty);
        }
      }

      return result;
    }

    /// <summary>
    /// Describes one field by its name, its byte offset from the start of the card content and its
    /// width in bytes. It is immutable after construction.
    /// </summary>
    public class SmartCardFieldDescriptor
    {
      public string Name { get; private set; }

      public short Offset { get; private set; }

      public short Size { get; private set; }

      public SmartCardFieldDescriptor(string name, short offset, short size)
      {
        this.Name = name;
        this.Offset = offset;
        this.Size = size;
      }

      /// <summary>
      /// Decodes the field's bytes as ASCII, so bytes above 127 become '?'. Trim strips the padding
      /// on both sides, so a field of all spaces returns an empty string.
      /// </summary>
      public string ExtractTextFieldValue(byte[] cardContent)
      {
        return Encoding.ASCII.GetString(cardContent, this.Offset, this.Size).Trim();
      }

      /// <summary>
      /// Reads exactSize bytes from the field's offset instead of Size, so the count is up to the
      /// caller and may run past this field into the following ones.
      /// </summary>
      public string ExtractTextFieldValue(byte[] cardContent, int exactSize)
      {
        return Encoding.ASCII.GetString(cardContent, this.Offset, exactSize).Trim();
      }

      /// <summary>
      /// Not trimmed, but Convert.ToInt32 with a format provider accepts leading and trailing
      /// whitespace and a sign. Any other non-digit throws FormatException, and a value past int
      /// range throws OverflowException.
      /// </summary>
      public int ExtractIntegerFieldValue(byte[] cardContent)
      {
        string rawNumber = Encoding.ASCII.GetString(cardContent, this.Offset, this.Size);
        return Convert.ToInt32(rawNumber, System.Globalization.CultureInfo.InvariantCulture);
      }

      /// <summary>
      /// Unlike the integer reader, unparsable text returns 0 instead of throwing.
      /// NumberStyles.Number allows surrounding whitespace, a sign, a '.' decimal point and ','
      /// group separators. For example, "   12.50" gives 12.50.
      /// </summary>
      public decimal ExtractDecimalFieldValue(byte[] cardContent)
      {
        string rawNumber = Encoding.ASCII.GetString(cardContent, this.Offset, this.Size);
        decimal number;

        if (decimal.TryParse(rawNumber, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, out number))
        {
          return number;
        }
        else
        {
          return 0.0M;
        }
      }

      /// <summary>
      /// HexNumber accepts digits and A–F in either case, plus surrounding whitespace, but no "0x"
      /// prefix or sign. For example, "1F" gives 31. Invalid text throws FormatException.
      /// </summary>
      public int ExtractHexadecimalFieldValue(byte[] cardContent)
      {
        string rawNumber = Encoding.ASCII.GetString(cardContent, this.Offset, this.Size);

        return int.Parse(rawNumber, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture);
      }

      /// <summary>
      /// The field must hold exactly eight digits as day, month, year with no spaces. For example,
      /// "05032024" parses to 5 March 2024, and a blank field throws FormatException.
      /// </summary>
      public DateTime ExtractDateFieldValue(byte[] cardContent)
      {
        string rawDate = Encoding.ASCII.GetString(cardContent, this.Offset, this.Size);
        return DateTime.ParseExact(rawDate, "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture);
      }

      /// <summary>
      /// Each pair of hex characters becomes one byte. The shift halves the character count, so
      /// "0A1BFF" (exactSize 6) gives {0x0A, 0x1B, 0xFF}, and an odd trailing character is ignored.
      /// exactSize 0 yields an empty array.
      /// </summary>
      public byte[] ExtractBinaryFieldValue(byte[] cardContent, int exactSize)
      {
        string rawSequence = Encoding.ASCII.GetString(cardContent, this.Offset, exactSize);
        int actualSize = (((exactSize != 0) ? exactSize : rawSequence.Length) >> 1);
        byte[] binarySequence = new byte[actualSize];

        for (int i = 0; i < actualSize; i++)
        {
          binarySequence[i] = byte.Parse(rawSequence.Substring(2 * i, 2), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture);
        }

        return binarySequence;
      }

      /// <summary>
      /// Produces no padding or fixed width; the text is only as long as the number needs.
      /// </summary>
      public static string FormatIntegerFieldValue(int number)
      {
        return number.ToString(System.Globalization.CultureInfo.InvariantCulture);
      }

      public static string FormatDecimalFieldValue(decimal number)
      {
        // Math.Round on a decimal defaults to banker's rounding. For example, 2.345 gives "2.34"
        // and 2.355 gives "2.36". Trailing zeros follow the value's scale, so 2.5 stays "2.5".
        return Math.Round(number, 2).ToString(System.Globalization.CultureInfo.InvariantCulture);
      }

      public static string FormatDateFieldValue(DateTime date)
      {
        // Uses the same ddMMyyyy pattern that ExtractDateFieldValue parses, so the output
        // round-trips through the 8-byte date fields.
        return date.ToString("ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture);
      }

      public static string NeverExpiresDateValue()
      {
        // The result is "31122199", eight characters that fit an 8-byte date field.
        return FormatDateFieldValue(new DateTime(2199, 12, 31));
      }

      /// <summary>
      /// "{0:X}" omits leading zeros, so PadLeft restores two digits per byte. For example, 10
      /// becomes "0A" and {0x0A, 0xFF} gives "0AFF", which ExtractBinaryFieldValue decodes back. An
      /// empty array gives an empty string.
      /// </summary>
      public static string FormatBinaryFieldValue(byte[] binarized)
      {
        string ret = string.Empty;

        foreach (byte b in binarized)
        {
          ret += string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0:X}", b).PadLeft(2, '0');
        }

        return ret;
      }
    }
  }
}
