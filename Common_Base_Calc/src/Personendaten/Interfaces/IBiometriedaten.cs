/*
 * Holds the inputs for biometric risk cover. The BU group covers the needed amount, how that need
 * is expressed and existing BU, EU and basic-ability cover. The Hibli group holds its own need
 * setting, a gap period, a loan amount and existing cover. Each need can be set as a percentage or
 * as a euro figure.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IBiometriedaten
    {
        /// <summary>
        /// VorgabeAbsicherungsbedarf picks InProzent (0, the default) or InEuro (1), and that
        /// choice decides whether BuBedarfProzent or BuBedarf is the input that counts. Both values
        /// are stored separately, and the interface does not keep them in step.
        /// </summary>
        void setBUVorgabeAbsicherungsbedarf(Common_Base_Calc.Types.Enums.VorgabeAbsicherungsbedarf value);

        Common_Base_Calc.Types.Enums.VorgabeAbsicherungsbedarf getBUVorgabeAbsicherungsbedarf();

        void setBuBedarfProzent(System.Decimal value);

        System.Decimal getBuBedarfProzent();

        void setBuBedarf(System.Decimal value);

        System.Decimal getBuBedarf();

        void setBestehendeAbsicherungBU(System.Decimal value);

        System.Decimal getBestehendeAbsicherungBU();

        void setBestehendeAbsicherungEU(System.Decimal value);

        System.Decimal getBestehendeAbsicherungEU();

        void setBestehendeAbsicherungGrundfaehigkeit(System.Decimal value);

        System.Decimal getBestehendeAbsicherungGrundfaehigkeit();

        /// <summary>
        /// The Hibli need has its own switch between percentage and euro, separate from the BU one,
        /// so the two groups can use different modes.
        /// </summary>
        void setHibliVorgabeAbsicherungsbedarf(Common_Base_Calc.Types.Enums.VorgabeAbsicherungsbedarf value);

        Common_Base_Calc.Types.Enums.VorgabeAbsicherungsbedarf getHibliVorgabeAbsicherungsbedarf();

        void setHibliBedarfProzent(System.Decimal value);

        System.Decimal getHibliBedarfProzent();

        void setHibliBedarf(System.Decimal value);

        System.Decimal getHibliBedarf();

        /// <summary>
        /// This is the only integer field here; every other amount is a decimal.
        /// </summary>
        void setHibliZeitraumDeckungLuecke(System.Int32 value);

        System.Int32 getHibliZeitraumDeckungLuecke();

        void setHibliKredit(System.Decimal value);

        System.Decimal getHibliKredit();

        void setHibliBestehendeAbsicherung(System.Decimal value);

        System.Decimal getHibliBestehendeAbsicherung();
    }
}
