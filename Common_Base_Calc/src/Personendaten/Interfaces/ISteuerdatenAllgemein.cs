/*
 * Holds general tax overrides. For each of three marginal tax rates, today, in old age and for a
 * lump-sum payout, it keeps an individual value with a flag that says whether it was entered. The
 * known taxable income is kept the same way, as a flag with an amount.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface ISteuerdatenAllgemein
    {
        /// <summary>
        /// Each rate comes as a value with a matching Eingegeben flag. The flag is stored
        /// separately, so setting the value alone does not mark it as entered.
        /// </summary>
        void setGrenzsteuersatzGesamtHeuteIndividuell(System.Decimal value);

        System.Decimal getGrenzsteuersatzGesamtHeuteIndividuell();

        void setGrenzsteuersatzGesamtHeuteEingegeben(System.Boolean value);

        System.Boolean isGrenzsteuersatzGesamtHeuteEingegeben();

        void setGrenzsteuersatzGesamtImAlterIndividuell(System.Decimal value);

        System.Decimal getGrenzsteuersatzGesamtImAlterIndividuell();

        void setGrenzsteuersatzGesamtImAlterEingegeben(System.Boolean value);

        System.Boolean isGrenzsteuersatzGesamtImAlterEingegeben();

        void setGrenzsteuersatzKapitalauszahlungIndividuell(System.Decimal value);

        System.Decimal getGrenzsteuersatzKapitalauszahlungIndividuell();

        void setGrenzsteuersatzKapitalauszahlungEingegeben(System.Boolean value);

        System.Boolean isGrenzsteuersatzKapitalauszahlungEingegeben();

        /// <summary>
        /// The amount is a Betrag object rather than a decimal, and it only means something when
        /// isZuVersteuerndesEinkommenBekannt is true.
        /// </summary>
        void setZuVersteuerndesEinkommenBekannt(System.Boolean value);

        System.Boolean isZuVersteuerndesEinkommenBekannt();

        void setZuVersteuerndesEinkommenBekannteHoehe(Common_Base_Calc.Types.Finance.Betrag value);

        Common_Base_Calc.Types.Finance.Betrag getZuVersteuerndesEinkommenBekannteHoehe();
    }
}
