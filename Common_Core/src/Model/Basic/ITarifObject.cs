/*
 * Declares read/write pairs for three tariff values, the Versicherungsbeginn date, the decimal
 * BeitragsDynamik and a ProduktVariante that may be null.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace Common_Core.Model.Basic
{
    public interface ITarifObject
    {
        void setVersicherungsbeginn(DateTimeJN versicherungsbeginn1);

        DateTimeJN getVersicherungsbeginn();

        void setBeitragsDynamik(decimal beitragsDynamik1);

        decimal getBeitragsDynamik();

        void setProduktVariante(ProduktVariante? produktVariante1);

        ProduktVariante? getProduktVariante();
    }
}
