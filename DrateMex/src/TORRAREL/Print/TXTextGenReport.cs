/*
 * Fills the placeholders of the ReportvorlageCommonTORRAREL.doc template for one contract of one
 * person. The constructor takes that contract from the customer's TORRAREL scenario, selected by
 * vipa and the contract number, and keeps the selection flags. getFilePathVorlage builds the
 * template path from the configured template folder. ErsetzeTextvariablen runs the base
 * replacements and then writes company address, contract number, personal data, the EF name
 * fields, expiry, payout sum and statement date. Finally, each of nine selection flags decides
 * whether one marked section of the template is hidden.
 */
using System;
using Common_Base_Calc.Types.Enums;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using Common_Print.TextGenerators;
using EvraRia.Util;

namespace DrateMex.TORRAREL.Print
{
    /// <summary>
    /// Textersetzungen für die Vorlage "ReportvorlageCommonTORRAREL.doc"
    /// </summary>
    public class TXTextGenReport : TXTextGenReportBasis
    {
        // ========================================
        // Member
        // ========================================

        private readonly VertragsdatenTORRAREL vertragsdatenTorrarel;
        /// <summary>
        /// Selects the person the report is about; it is used for the contract lookup and for every
        /// personal placeholder.
        /// </summary>
        private readonly VIPA vipa;
        /// <summary>
        /// Read at indexes 0 to 8, so it needs at least nine entries; a true entry keeps the
        /// matching optional section.
        /// </summary>
        private readonly bool[] auswahl;

        // ========================================
        // Konstruktor
        // ========================================
        public TXTextGenReport(VIPA vipa, Int32 vertragsnummer, bool[] auswahl)
        {
            this.vipa = vipa;
            // Contract numbers count from 1 while the list is zero-based, so contract number 1
            // reads entry 0. The cast throws InvalidCastException if the customer's scenario is
            // not a TORRARELSzenario.
            vertragsdatenTorrarel = ((TORRARELSzenario)getKunde().getSzenario()).getPersonendatenTORRAREL(vipa).getVertragsdatenTORRAREL().get(vertragsnummer - 1);
            // The array reference is stored, not copied, so later changes by the caller show up in
            // the next replacement run.
            this.auswahl = auswahl;
        }  
        
        // ========================================
        // TXTextGenReportBasis-Methoden
        // ========================================
        public override String getFilePathVorlage()
        {
            // Plain string concatenation, so the configured template path needs its trailing
            // separator for the file name to land inside that folder.
            return Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonTORRAREL.doc";
        }  

        // ========================================
        // Member-Methoden
        // ========================================
        protected override void ErsetzeTextvariablen()
        {
            // Base replacements run first, then the contract-specific placeholders below.
            base.ErsetzeTextvariablen();

            setTxCTextIfExists("<varVU-Firma>", vertragsdatenTorrarel.getFirma());
            setTxCTextIfExists("<varVU-Straße-Haus-Nr.>", vertragsdatenTorrarel.getStrasse());
            setTxCTextIfExists("<varVU-PLZ>", vertragsdatenTorrarel.getPLZ());
            setTxCTextIfExists("<varVU-Ort>", vertragsdatenTorrarel.getOrt());
            setTxCTextIfExists("<varVSNR>", vertragsdatenTorrarel.getVertragsnummer());

            // A title goes in front of the first name, so title T and first name V give "T V"; a
            // null or empty title leaves the first name alone.
            if (String.IsNullOrEmpty(getKunde().getPerson(vipa).getTitel()))
            {
                setTxCTextIfExists("<varVorname>", getKunde().getPerson(vipa).getVorname());
            }
            else
            {
                setTxCTextIfExists("<varVorname>", getKunde().getPerson(vipa).getTitel() + " " + getKunde().getPerson(vipa).getVorname());
            }            
            setTxCTextIfExists("<varName>", getKunde().getPerson(vipa).getName());
            setTxCTextIfExists("<varGeburtsdatum>", getKunde().getPerson(vipa).getGeburtsdatum().toShortDateString());

            // The title gets a trailing space only when present, so the template can place it
            // directly before the first name without leaving a stray space when it is empty; a
            // null title is passed on unchanged.
            String titel = vertragsdatenTorrarel.getTitel();
            if (!String.IsNullOrEmpty(titel))
            {
                titel = titel + " ";
            }
            setTxCTextIfExists("<varEF-Titel>", titel);
            setTxCTextIfExists("<varEF-Vorname>", vertragsdatenTorrarel.getVorname());
            setTxCTextIfExists("<varEF-Nachname>", vertragsdatenTorrarel.getName());

            setTxCTextIfExists("<varVS-Ablauf>", vertragsdatenTorrarel.getVertragsablaufdatum().toShortDateString());
            setTxCTextIfExists("<varVS-Summe>", FormatJN.EUROWertLong(vertragsdatenTorrarel.getAuszahlungssumme(), string.Empty));

            setTxCTextIfExists("<varVSM-Datum>", vertragsdatenTorrarel.getVertragsstandmitteilung().toShortDateString());

            // Each flag is negated because the third argument requests hiding: auswahl[0] true
            // keeps the Vertragsauskunft block, false hides it; an array shorter than nine entries
            // throws IndexOutOfRangeException in this sequence.
            hideTxCTextConditional("<varVertragsauskunftAnzeigeStart>", "<varVertragsauskunftAnzeigeEnde>", !auswahl[0]);
            hideTxCTextConditional("<varAuskunftsvollmachtAnzeigeStart>", "<varAuskunftsvollmachtAnzeigeEnde>", !auswahl[1]);
            hideTxCTextConditional("<varIdentitaetspruefungAnzeigeStart>", "<varIdentitaetspruefungAnzeigeEnde>", !auswahl[2]);
            hideTxCTextConditional("<varAuszahlungsbescheidAnzeigeStart>", "<varAuszahlungsbescheidAnzeigeEnde>", !auswahl[3]);
            hideTxCTextConditional("<varPolicenEmpfangsbescheinigungAnzeigeStart>", "<varPolicenEmpfangsbescheinigungAnzeigeEnde>", !auswahl[4]);
            hideTxCTextConditional("<varThemenuebersichtAnzeigeStart>", "<varThemenuebersichtAnzeigeEnde>", !auswahl[5]);
            hideTxCTextConditional("<varAuszahlungsanweisungAnzeigeStart>", "<varAuszahlungsanweisungAnzeigeEnde>", !auswahl[6]);
            hideTxCTextConditional("<varPostzustellungsvollmachtAnzeigeStart>", "<varPostzustellungsvollmachtAnzeigeEnde>", !auswahl[7]);
            hideTxCTextConditional("<varDatenanreicherungsformularAnzeigeStart>", "<varDatenanreicherungsformularAnzeigeEnde>", !auswahl[8]);
        }  
    }
}
