/*
 * Exception type the card managers throw for card and directory failures.
 */
namespace NormeNo
{
    using System;

    public class MadCardException : Exception
    {
        public MadCardException(string message) : base(message) { }
    }
}
