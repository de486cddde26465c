using System;

namespace EldeRa
{
    /// <summary>
    /// Base of the errors MoneyCardManager throws when a card operation cannot be done.
    /// </summary>
    public class MoneyCardException : Exception
    {
        public MoneyCardException(string message)
            : base(message)
        {
        }
    }

    /// <summary>
    /// Thrown when an operation needs a card and none is in the reader.
    /// </summary>
    public class NoCardInsertedException : MoneyCardException
    {
        public NoCardInsertedException()
            : base("No card inserted")
        {
        }
    }

    /// <summary>
    /// Thrown when a card is to be created on a card that is not blank.
    /// </summary>
    public class BlankCardRequiredException : MoneyCardException
    {
        public BlankCardRequiredException()
            : base("A blank card is required")
        {
        }
    }

    /// <summary>
    /// Thrown when an operation needs a card of this plant whose content was read.
    /// </summary>
    public class PlantCardRequiredException : MoneyCardException
    {
        public PlantCardRequiredException()
            : base("A card of this plant is required")
        {
        }
    }

    /// <summary>
    /// Thrown when the inserted card is not of the type the operation is for.
    /// </summary>
    public class WrongCardTypeException : MoneyCardException
    {
        public WrongCardTypeException(string message)
            : base(message)
        {
        }
    }
}
