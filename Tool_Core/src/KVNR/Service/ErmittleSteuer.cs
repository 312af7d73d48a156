/*
 * Computes the tax for a customer from health insurance scenario data. A social insurance service
 * is built for VI and, for married customers, also for PA. Both feed the provision expenses
 * (Vorsorgeaufwendungen) of the calculation year, whose result becomes the input of the
 * SteuerService. fillSteuerSozialversicherung selects the scenario entries for one person and
 * passes them to the social insurance input.
 */
namespace Tool_Core.KVNR.Service
{
    using System;
    using Tool_Core.KVNR.Model.SzenarioDaten;
    using Tool_Core.KVNR.Service.Input.Sozialversicherung;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Util;
    using Common_Base.Application;
    using Common_Core.Model.Adapter.Steuer;
    using Common_Core.Model.Adapter.Sozialversicherung;
    using Common_Core.Model.Kundendaten;
    using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
    using ZaldeNor.Steuer.Input;
    using Tool_Core.KVNR.Types.Enums;

    /// <summary>
    /// Klasse dient zur Ermittlung der Steuerdaten
    /// </summary>
    public class ErmittleSteuer
    {
        /// <summary>
        /// Berechnung Steuer
        /// </summary>
        /// <param name="kunde">Kundendaten</param>
        /// <param name="indexVI">Index VI</param>
        /// <param name="indexPA">Index PA</param>
        /// <returns>berechnete Steuer</returns>
        public static SteuerService calc(Kunde kunde, int indexVI, int indexPA)
        {
            // For VI the person's own index is indexVI and the partner's is indexPA.
            SozialversicherungServiceKVNR sozVersVI = fillSteuerSozialversicherung(new VIPA?(VIPA.VI), indexVI, indexPA, kunde);
            SozialversicherungServiceKVNR sozVersPA = null;
            if (kunde.isVerheiratet())
            {
                // The indices are swapped here, so the PA person's own entry is taken at the
                // caller's indexPA. For unmarried customers sozVersPA stays null.
                sozVersPA = fillSteuerSozialversicherung(new VIPA?(VIPA.PA), indexPA, indexVI, kunde);
            }

            // Uses the calculation year from the application context, all contribution kinds and
            // the IST variant.
            InputVorsorgeaufwendungen eingabeVorsorgeaufwendung = new InputVorsorgeaufwendungen(kunde,
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.ALLE, VorsorgeaufwendungenVarianten.IST, sozVersVI, sozVersPA);

            OutputVorsorgeaufwendungen ausgabeVorsorgeaufwendung = new OutputVorsorgeaufwendungen(eingabeVorsorgeaufwendung);
            
            IInputSteuer eingabeSteuer = new InputSteuer(
                kunde,
                ausgabeVorsorgeaufwendung.getVorsorgeaufwendungen()
               );

            SteuerService ergebnisSteuer = new SteuerService(eingabeSteuer);

            return ergebnisSteuer;
        }

        /// <summary>
        /// Fill SozialversicherungServiceKVNR
        /// </summary>
        /// <param name="vipa">vipa</param>
        /// <param name="indexVI">Index VI</param>
        /// <param name="indexPA">Index PA</param>
        /// <param name="kunde">Kunde</param>
        /// <returns>SozialversicherungServiceKVNR</returns>
        private static SozialversicherungServiceKVNR fillSteuerSozialversicherung(VIPA? vipa, int indexVI, int indexPA, Kunde kunde)
        {
            KVNRSzenario szenario = (KVNRSzenario)kunde.getSzenario();
            PersonenDatenKVNR mitgliedKVNR = szenario.getPersonendatenKVNR(vipa);

            // indexVI means the index of the person named by vipa, which for the PA call is the
            // caller's indexPA. Entry 0, the current situation, is read as well.
            KVNRDaten kvnr = mitgliedKVNR.getKVNRDaten().get(indexVI);
            KVNRDaten kvnrVI = mitgliedKVNR.getKVNRDaten().get(0);
            KVNRDaten kvnrPA = null;
            KVNRDaten kvnrPAakt = null;
            if (kunde.isVerheiratet())
            {
                // The partner's entries at indexPA and 0 are read through the inverted VIPA. For
                // unmarried customers both stay null.
                kvnrPA = szenario.getPersonendatenKVNR(CommonUtils.invert(vipa)).getKVNRDaten().get(indexPA);
                kvnrPAakt = szenario.getPersonendatenKVNR(CommonUtils.invert(vipa)).getKVNRDaten().get(0);
            }

            InputSozialversicherungKVNR inputSV = new InputSozialversicherungKVNR(kunde, vipa.Value,
                kvnr, false, mitgliedKVNR.getKinderauswahl(), kvnrPA, kvnrVI, kvnrPAakt);
            return new SozialversicherungServiceKVNR(inputSV, kvnr);
        }
    }
}
