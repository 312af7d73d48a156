/*
 * Validation exception that carries, besides its message, the name of the affected field, which
 * getField returns.
 */
using System;

namespace ZaldeNor.Calc_WohnRiester.Rechner
{
    public class WohnRiesterRechnerValidationException : Exception
    {

        private readonly string field;

        public WohnRiesterRechnerValidationException(String field, String message) : base(message)
        {
            this.field = field;
        }

        public string getField()
        {
            return this.field;
        }
    }
}
