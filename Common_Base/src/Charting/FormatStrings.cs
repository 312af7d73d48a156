/*
 * Constant chart value format strings for percentages, euro amounts and whole numbers, each
 * wrapping a numeric pattern in a DATA_VALUE tag.
 */
using System;

namespace Common_Base.Charting
{
    public class FormatStrings
    {
        public const String FORMAT_PERCENTAGE = "<DATA_VALUE: #,##0.00 %>";
        public const String FORMAT_PERCENTAGE_GANZZAHL = "<DATA_VALUE: #,##0. %>";
        public const String FORMAT_EURO = "<DATA_VALUE: #,##0.00 €>";
        public const String FORMAT_EURO_GANZZAHL = "<DATA_VALUE: #,##0 €>";
        public const String FORMAT_GANZZAHL = "<DATA_VALUE: #,##0>";

    }
}
