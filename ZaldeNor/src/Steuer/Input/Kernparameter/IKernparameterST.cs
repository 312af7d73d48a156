/*
 * Core tax parameters. Flat amounts take no argument, Kirchensteuer rates take a nullable
 * Bundesland, and schedules are looked up by year or, for getErtragsanteilSatz, by age. Getters
 * marked as percentages return percentages. The others carry no unit note, so check the
 * implementer before combining them with a rate.
 */
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
    public interface IKernparameterST
    {

        /// <summary>
        /// The only int getter here. The year-indexed getters take their own jahr argument instead
        /// of reading this base year.
        /// </summary>
        int getBasisJahr();

        decimal getSolidaritaetszuschlagSatz();

        /// <summary>
        /// Eingabe des Bundeslandes,
        /// falls null kein Kirchensteuer
        /// </summary>
        /// <param name="bundesland"></param>
        /// <returns></returns>
        decimal getKirchensteuerSatz(Bundesland? bundesland);

        /// <summary>
        /// Eingabe des Bundeslandes,
        /// falls null kein Kirchensteuer
        /// </summary>
        /// <param name="bundesland"></param>
        /// <returns></returns>
        decimal getKirchensteuerSatzPauschal(Bundesland? bundesland);

        decimal getZusaetzlicherFB363();

        decimal getSparerfreibetrag();

        decimal getArbeitnehmerpauschbetrag();

        decimal getSonderausgabenpauschale();

        decimal getSonstigeEinkuenfteFreipauschale();

        decimal getVersorgungsbezuegeFreipauschale();

        decimal getKindergeldStufe1();

        decimal getKindergeldStufe2();

        decimal getKindergeldStufe3();

        decimal getKinderfreibetrag();

        decimal getSolidaritaetszuschlagFreibetragsgrenze();

        /// <summary>
        /// The lower and upper Soli bounds and getFaktorUebergangszoneSoli are independent getters.
        /// This interface does not ensure that the lower bound is below the upper one.
        /// </summary>
        decimal getUntereZuversteuerndeEinkommenSoliFreigrenze();

        decimal getObereZuversteuerndeEinkommenSoliFreigrenze();

        decimal getFaktorUebergangszoneSoli();

        decimal getEntlastungsbetragAlleinerziehende();

        decimal getGrundfreibetrag();

        // In Prozent
        decimal getErtragsanteilSatz(int alter);

        // In Prozent
        decimal getKohortensteuerSatz(int jahr);

        // In Prozent
        decimal getVersorgungsfreibetragSatz(int jahr);

        // In Prozent
        decimal getVersorgungsfreibetragHoechst(int jahr);

        /// <summary>
        /// Returns an amount rather than a rate and, like the Versorgungsfreibetrag getters, is
        /// looked up by jahr.
        /// </summary>
        decimal getZuschlagVersorgungsfreibetrag(int jahr);

        // In Prozent
        decimal getAltersentlastungsbetragSatz(int jahr);

        decimal getAltersentlastungsbetragHoechst(int jahr);


        decimal getEntlastungsbetragAlleinerziehendeKinderzuschlag();

        decimal getGewerbesteuermesszahl();

        decimal getKoerperschaftssteuersatz();

    }
}
