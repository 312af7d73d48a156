/*
 * Groups a person's income sources as separate IEinnahme slots: gross salary, self-employment,
 * mini-job, interest, rent and other income. A generic lookup by Einkommensart reaches the same
 * slots. There are flags for detailed entry and for a given net wage, helper setters that take a
 * monthly amount together with a count, a reset and an init. The whole group can be copied.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IEinnahmen : ICloneable
    {
        Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme getBruttogehalt();

        void setBruttogehalt(Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme value);

        Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme getEinnahmenSelbstaendigeTaetigkeit();

        void setEinnahmenSelbstaendigeTaetigkeit(Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme value);

        Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme getMiniJobGehalt();

        void setMiniJobGehalt(Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme value);

        Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme getZinseinnahmen();

        void setZinseinnahmen(Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme value);

        Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme getWeitereEinnahmen();

        void setWeitereEinnahmen(Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme value);

        Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme getHeutigeMieteinnahmen();

        /// <summary>
        /// This returns the slot picked by an Einkommensart value. It complements the named
        /// getters, so a caller can loop over the income types instead of calling each getter.
        /// </summary>
        Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme getEinnahme(Common_Base_Calc.Types.Enums.Einkommensart einkommensart);

        void setHeutigeMieteinnahmen(Common_Base_Calc.Types.Personendaten.Interfaces.IEinnahme value);

        void setEinkommenDetailliert(System.Boolean value);

        System.Boolean isEinkommenDetailliert();

        /// <summary>
        /// When VorgabeNettolohn is set, NettolohnBekannt holds the net wage the user entered. The
        /// two are separate members, so set the flag and the amount together.
        /// </summary>
        void setVorgabeNettolohn(System.Boolean value);

        System.Boolean isVorgabeNettolohn();

        void setNettolohnBekannt(System.Decimal value);

        System.Decimal getNettolohnBekannt();

        /// <summary>
        /// resetEinkuenfte and init are separate calls. Which fields each one touches depends on
        /// the implementation.
        /// </summary>
        void resetEinkuenfte();

        /// <summary>
        /// This takes a monthly amount and a number of monthly salaries, the same two quantities
        /// IEinnahme stores as Betragswert and AnzahlMonatsGehaelter. The mini-job and other-income
        /// setters below take a similar pair under generic parameter names.
        /// </summary>
        void setBruttoMonatsGehalt(System.Decimal value, System.Decimal anzahlMonatsGehaelter);

        void setMiniJobMonatsGehalt(System.Decimal value, System.Decimal value1);

        void setWeitereMonatsEinkuenfte(System.Decimal value, System.Decimal value1);

        void init();

        System.Object Clone();
    }
}
