namespace EldeRa
{
    /// <summary>
    /// Outcome of the check of an inserted card, as COM clients see it. MoneyCardManager maps the
    /// NormeNo validation by member name, so the NormeNo names (PlantCard, VirginCard, InvalidCard,
    /// SpecialCallaniaCard) stand here too, as other names of the same values.
    /// </summary>
    public enum ValidationTypes
    {
        /// <summary>
        /// A card of this plant whose content was read.
        /// </summary>
        CardDataReaded = 0,
        /// <summary>
        /// A blank card, ready to be written.
        /// </summary>
        BlankCardInserted = 1,
        /// <summary>
        /// A card that is neither blank nor of this plant.
        /// </summary>
        InvalidCard = 2,
        /// <summary>
        /// A Callania medium or large card.
        /// </summary>
        SpecialCallaniaCard = 3,

        PlantCard = CardDataReaded,
        VirginCard = BlankCardInserted
    }
}
