namespace EldeRa
{
    /// <summary>
    /// Kind of card the reader handles. CardWrapperBase maps it by member name to
    /// NormeNo.ZenderixCardManager.SmartCardType, so both enums keep the same names.
    /// </summary>
    public enum SmartCardType
    {
        /// <summary>
        /// Contact chip card (SLE4442). This is 0, the value Retail passes.
        /// </summary>
        Chip = 0,
        /// <summary>
        /// Contactless Mifare card.
        /// </summary>
        RFID = 1
    }
}
