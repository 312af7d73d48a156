/*
 * Holds a person's contact channels, all as plain strings: two phone numbers, fax, email, homepage
 * and mobile. Unlike IAdresse, it does not extend ICloneable.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IKontaktdaten
    {
        void setTelefon1(System.String value);

        System.String getTelefon1();

        void setTelefon2(System.String value);

        System.String getTelefon2();

        void setFax(System.String value);

        System.String getFax();

        void setEmail(System.String value);

        System.String getEmail();

        void setHomepage(System.String value);

        System.String getHomepage();

        void setHandy(System.String value);

        System.String getHandy();
    }
}
