/*
 * An exception type that adds no members of its own and only offers the three standard
 * constructors, which pass the message and inner exception on to Exception.
 */
namespace Common_Base_Calc.Exceptions
{
    using System;

    public class InvalidInputException : Exception
    {
        public InvalidInputException()
        {
        }
        public InvalidInputException(String message)
            : base(message)
        {
        }
        public InvalidInputException(String message, Exception inner)
            : base(message, inner)
        {
        }
    }
}
