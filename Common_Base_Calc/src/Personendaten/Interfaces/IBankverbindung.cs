/*
 * Describes a bank connection: IBAN, BIC, bank name and the account holder. When the holder
 * differs from the person, the holder's name, salutation and address are kept too.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IBankverbindung
    {
        /// <summary>
        /// When this flag is false, Kontoinhaber, Anrede and Adresse describe a holder who is not
        /// in use. The interface itself does not clear them.
        /// </summary>
        void setAbweichenderKontoinhaber(System.Boolean value);

        System.Boolean isAbweichenderKontoinhaber();

        void setKontoinhaber(System.String value);

        System.String getKontoinhaber();

        void setAnrede(System.String value);

        System.String getAnrede();

        /// <summary>
        /// The address is stored as an IAdresse. Because IAdresse is ICloneable, a caller can pass
        /// in a copy instead of sharing the person's own address object.
        /// </summary>
        void setAdresse(Common_Base_Calc.Types.Personendaten.Interfaces.IAdresse value);

        Common_Base_Calc.Types.Personendaten.Interfaces.IAdresse getAdresse();

        void setIban(System.String value);

        System.String getIban();

        void setBic(System.String value);

        System.String getBic();

        void setBankName(System.String value);

        System.String getBankName();
    }
}
