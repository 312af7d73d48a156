/*
 * Describes one income source. It holds an amount, how many monthly salaries it comes in,
 * income-related expenses, a growth rate and the taxable share, and the whole source can be
 * copied.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IEinnahme : ICloneable
    {
        void setAnzahlMonatsGehaelter(System.Decimal value);

        System.Decimal getAnzahlMonatsGehaelter();

        void setWerbungskosten(System.Decimal value);

        System.Decimal getWerbungskosten();

        void setBetragswert(System.Decimal value);

        System.Decimal getBetragswert();

        void setGehaltssteigerung(System.Decimal value);

        System.Decimal getGehaltssteigerung();

        void setSteuerpflichtigerAnteil(System.Decimal value);

        System.Decimal getSteuerpflichtigerAnteil();

        /// <summary>
        /// Clone is declared again even though ICloneable already declares it. One public Clone
        /// method in the implementing class satisfies both declarations.
        /// </summary>
        System.Object Clone();
    }
}
