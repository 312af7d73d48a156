/*
 * Household-level tax inputs with two IInputSteuerPerson records, reached through getPersonVI and
 * getPersonPA or through getPerson with a VIPA value. Abgeltungsteuer, Kinderfreibetrag,
 * Kirchensteuer, Kindergeld and the ZVE flag and value have setters as well as getters, so a
 * calculation can overwrite its own inputs.
 */
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Steuer.Input
{
    /// <summary>
    /// Inputparameter für die Versteuerung
    /// </summary>
    public interface IInputSteuer
    {

        bool isVerheiratet();

        decimal getKindergeld();

        decimal getVorsorgeaufwendungen();

        decimal getKirchensteuer();

        decimal getKinderfreibetrag();

        int getJahr();

        IInputSteuerPerson getPersonVI();

        IInputSteuerPerson getPersonPA();

        IInputSteuerPerson getPerson(VIPA vipa);

        decimal getAbgeltungsteuer();

        /// <summary>
        /// The ZVE flag and getZVEBekanntWert are separate members. Nothing in this interface ties
        /// the value to the flag.
        /// </summary>
        bool isZVEBekannt();

        decimal getZVEBekanntWert();

        void setAbgeltungsteuer(decimal p);

        void setKinderfreibetrag(decimal p);

        IListJN<IKind> getKindergeldberechigteKinder();

        void setZVEBekannt(bool p);

        void setZVEBekanntWert(decimal p);

        void setKirchensteuer(decimal kirchensteuer);

        void setKindergeld(decimal p);

        /// <summary>
        /// Also declared on IInputSteuerPerson, so household and per-person Kapital amounts come
        /// from separate sources.
        /// </summary>
        decimal getEinkuenfteKapital();

        bool isKirchensteuerIstSonderausgabe();

        decimal getErhoehungGrundfreibetrag();

    }
}
