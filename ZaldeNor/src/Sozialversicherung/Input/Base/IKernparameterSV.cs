/*
 * Read-only core parameters for the Sozialversicherung calculations: base year and month, Minijob
 * and Midijob limits, BBG ceilings, Bezugsgroesse values, contribution rates and Umlage. Many
 * values come in _West and _Ost pairs. No getter here takes a region argument, while IInputSV
 * offers single getBBGGRV and getBezugsgroesseAVRV values next to its Bundesland. GKV rates come
 * as a total plus _AN and _AG parts, both for the regular and the Ermaessigt rate.
 */
namespace ZaldeNor.Sozialversicherung.Input.Base
{
    public interface IKernparameterSV
    {
        /// <summary>
        /// getBasisJahr and getBasisMonat return int; every other value in this interface is
        /// decimal.
        /// </summary>
        int getBasisJahr();

        int getBasisMonat();

        decimal getMinijobgrenze();

        decimal getMidijobgrenze();

        decimal getBBGGKV();

        decimal getBBGGRV_West();

        decimal getBBGGRV_Ost();

        decimal getBBGGRVKnappschaft_West();

        decimal getBBGGRVKnappschaft_Ost();

        decimal getBezugsgroesse_AVRV_West();

        decimal getBezugsgroesse_AVRV_Ost();

        decimal getBezugsgroesse_GKVPV_West();

        decimal getBezugsgroesse_GKVPV_Ost();

        /// <summary>
        /// The Steigerung getters exist only for GKVPV Bezugsgroesse, not for the BBG or AVRV
        /// values.
        /// </summary>
        decimal getSteigerungBezugsgroesse_GKVPV_West();

        decimal getSteigerungBezugsgroesse_GKVPV_Ost();

        decimal getBeitragssatzAV();

        decimal getBeitragssatzRV();

        decimal getBeitragssatzKnappschaftRV();

        decimal getBeitragssatzAGMinijobRV();

        decimal getMBGMinijobRV();

        decimal getBeitragssatzAGMinijobKV();

        decimal getBeitragssatzPV();

        decimal getBeitragssatzGKV();

        decimal getBeitragssatzGKV_AN();

        decimal getBeitragssatzGKV_AG();

        decimal getGeringverdienergrenze(); // nur für Minijob

        decimal getAnteilGKVBasistarif();

        decimal getBeitragssatzPVZusatzkinderlos();

        decimal getBeitragssatzGKVErmaessigt();

        decimal getBeitragssatzGKVErmaessigt_AN();

        decimal getBeitragssatzGKVErmaessigt_AG();

        decimal getMBG_GKVExistenzgruender();

        decimal getMBG_GKVSelbstaendig();

        decimal getMBG_GKVAllgemein();

        decimal getZusatzBeitragGKV();

        decimal getGleitzonenfaktor();

        /// <summary>
        /// IInputUmlage also declares getUmlagesatz_U3, so a U3 rate has two possible sources that
        /// must not be confused.
        /// </summary>
        decimal getUmlageU3();

        /// <summary>
        /// Damit wird getestet, welcher Beitrag für die Vorsorgeaufwendung gepetzt werden soll, 
        /// wenn keine Nachweise vorliegen.
        ///    KV und PV | BeitragSonstigeVorsorgeaufwendungenKritischerWert | Andere (wie AV, RV und BU)
        ///    Monat	1900	                              85,45              481,45
        ///              das gesamte Jahr  	87,25	81,93	  89,70
        /// Wert gilt pro Person
        /// </summary>
        decimal getBeitragSonstigeVorsorgeaufwendungenKritischerWert();

    }
}
