using System;

namespace Common_Core.Util
{
        /**
         * Klasse zum Ausführen von Validierungen.
         */
    public class ValidationTools
    {
        /**
         * Überprüft, ob eine PLZ dem Format '5 Ziffern' entspricht.
         * @param plz zu prüfende PLZ
         * @return <code>true</code>, wenn die Prüfung bestanden wurde, andernfalls <code>false</code>
         */
        public static Boolean isGermanZipcode(String plz)
        {
            // The value is trimmed before matching, so " 12345 " passes. Null always gives false.
            return validateRegex(plz, "^\\d{5}$");
        }

        /**
         * Überprüft, ob ein Telefonnummerstring valide ist.
         *
         * @param text
         * @return <code>true</code>, wenn die Validierung fehlerfrei war, andernfalls <code>false</code>
         */
        public static Boolean isPhoneNumber(String telefon)
        {
            // Allows 5 to 30 characters of digits, plus, slash, parentheses, space and hyphen. For
            // example "+49 (0)30-1234" passes.
            return validateRegex(telefon, "^[0-9\\+\\/\\(\\) \\-]{5,30}$");
        }

        /**
         * Überprüft, ob ein String eine gültige Registriernummer des Formates D-XXXX-XXXXX-XX ist.
         *
         * @param text
         * @return <code>true</code>, wenn die Validierung fehlerfrei war, andernfalls <code>false</code>
         */
        public static Boolean isRegisternummer(String text)
        {
            // This pattern has no ^ or $ anchors, so any string that contains the format somewhere
            // passes, for example "xD-AB12-CD345-67y".
            return validateRegex(text, @"D-[a-zA-Z0-9]{4}-[a-zA-Z0-9]{5}-[0-9]{2}");
        }

        private static Boolean validateRegex(String value, String strRegex)
        {
            // The regex is built on every call, before the null check.
            System.Text.RegularExpressions.Regex regEx = new System.Text.RegularExpressions.Regex(strRegex);
            if (value == null)
            {
                return false;
            }
            return regEx.IsMatch(value.Trim());
        }
    }
}
