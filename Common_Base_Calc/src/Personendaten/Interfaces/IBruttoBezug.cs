/*
 * Describes one extra gross pay item: a label and an amount, plus three markers that say how the
 * amount is treated for tax, for social insurance and for total pay. The markers are independent
 * enum values.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IBruttoBezug
    {
        void setBezeichnung(System.String value);

        System.String getBezeichnung();

        void setBetrag(System.Decimal value);

        System.Decimal getBetrag();

        /// <summary>
        /// For both SteuerMerkmal and SVMerkmal the default is L, which is 0, and L is also named
        /// BRUTTO_STEUERPFLICHTIG or BRUTTO_SVPFLICHTIG. An unset marker therefore means the item
        /// is fully liable.
        /// </summary>
        void setSteuerMerkmal(Common_Base_Calc.Types.Enums.SteuerMerkmal value);

        Common_Base_Calc.Types.Enums.SteuerMerkmal getSteuerMerkmal();

        void setSvMerkmal(Common_Base_Calc.Types.Enums.SVMerkmal value);

        Common_Base_Calc.Types.Enums.SVMerkmal getSvMerkmal();

        void setLohnGesamtMerkmal(Common_Base_Calc.Types.Enums.LohnGesamtMerkmal value);

        Common_Base_Calc.Types.Enums.LohnGesamtMerkmal getLohnGesamtMerkmal();
    }
}
