/*
 * Describes one net addition or deduction as a label, an amount and a NettoBeAbzugMerkmal value
 * that says how it is treated.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface INettoAbBezug
    {
        void setBezeichnung(System.String value);

        System.String getBezeichnung();

        void setBetrag(System.Decimal value);

        System.Decimal getBetrag();

        void setNettoBeAbzugMerkmal(Common_Base_Calc.Types.Enums.NettoBeAbzugMerkmal value);

        Common_Base_Calc.Types.Enums.NettoBeAbzugMerkmal getNettoBeAbzugMerkmal();
    }
}
