/*
 * A tab control that shows the products of the customer's BIOSzenario and, for the product picked
 * in cbProduktauswahl, creates offers and proposals, fetches forms and guidelines, and edits
 * applicant data. The constructor reads the scenario into the szenario field and fills the combo
 * with the display strings of qualifying products. Every click handler reads that selection again
 * and branches on the exact same strings, so a label renamed in the constructor must be renamed in
 * each handler too. Auswertung_Load, run through the base class, generates the report shown in
 * dokumentenAnsicht1.
 */
using System;
using static EvnoTo.BIO.Model.SzenarioDaten.OccupationList;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Common_Base;
using Common_Base.Application;
using Common_Base.Print;
using Common_Core;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_UI;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Common_UI.CustomControls;
using EvnoTo;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Model.SzenarioDaten;
using DrateMex.ApplicationFrames;
using DrateMex.Common;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Printing;
using BriroBex.Common;

namespace DrateMex.ROPT.ApplicationControls
{
    /// <summary>
    /// Der Controll Auswertung
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        /// <summary>
        /// Scenario cast from Kunde in the constructor. The click handlers read their product
        /// objects (GFV, SKV, BUS, RLS) from here, so it must be set before any of them runs.
        /// </summary>
        private BIOSzenario szenario;

        #region Komponenten

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.Misc.UltraPanel pnlAusdruck;
        private Infragistics.Win.Misc.UltraLabel label7;
        /// <summary>
        /// Holds plain display strings as items, and these strings act as product keys. Its
        /// ValueChanged event is wired to cbProduktauswahl_SelectedIndexChanged.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahl;
        private Infragistics.Win.Misc.UltraGroupBox grpAngebot;
        private Infragistics.Win.Misc.UltraButton cmdAngebotErstellen;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVermittlerangaben;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweis;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label5;
        /// <summary>
        /// Together with rbGesamtausdruck, picks the printout type. Only the
        /// Berufsunfähigkeitsschutz branch of cmdAngebotErstellen_Click reads the pair, and only
        /// for that product are the two shown.
        /// </summary>
        private RadioButton rbKurzausdruck;
        private RadioButton rbGesamtausdruck;
		private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraGroupBox grpFormulare;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraButton btnAntragsunterlagen;
        private Infragistics.Win.Misc.UltraButton btnAnnahmerichtlinien;
        private Infragistics.Win.Misc.UltraLabel lblAntragstext;
        private InfoButton infoAntragserzeugung;
        private Infragistics.Win.Misc.UltraButton btnAntrag;
        /// <summary>
        /// Docked into utabReport. Auswertung_Load hides it while the report is generated and shows
        /// it again afterwards.
        /// </summary>
        private DokumentenAnsicht dokumentenAnsicht1;
        private Infragistics.Win.Misc.UltraButton btnAntragsteller;
		private Infragistics.Win.Misc.UltraButton btnDiagnoseliste;
		
		#endregion

		#region Konstruktur

		/// <summary>
		/// Konstruktur
		/// </summary>
		public Auswertung()
		{
            InitializeComponent();
			
			// Without an application context the constructor stops here. The images, tab layout,
			// szenario field and product list are then left out, and the combo keeps the items set
			// in InitializeComponent.
			if (AppContextProvider.getApplicationContext() == null)
				return;

			// Image
            btnAntragsunterlagen.Appearance.Image = btnAnnahmerichtlinien.Appearance.Image = cmdAngebotErstellen.Appearance.Image = btnAntrag.Appearance.Image = btnDiagnoseliste.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");
			// The applicant button gets an edit icon, while every download and print button above
			// gets the PDF icon.
			btnAntragsteller.Appearance.Image = ResourceHelper.getResourceImage("New Edit16.png");
			
            // Auswertung von Personenbezug befreit
            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
			
			setVisualStyle();
			registerKeyEventHandler(this);

            // Moves the offer tab, which InitializeComponent added, so that it sits directly after
            // the report tab.
            utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(utabReport.Tab, Infragistics.Win.RelativePosition.AfterTarget);
			
			// The explicit cast throws InvalidCastException if the customer's scenario is not a
			// BIOSzenario.
			szenario = (BIOSzenario)this.Kunde.getSzenario();

            // SKV muss umgesetzt und berechnet sein
            cbProduktauswahl.Items.Clear();

            // A product is listed only when both isUmsetzen and isBerechnung are true. Because
            // items are added in this order, the first qualifying product becomes the default. For
            // example, if only BUS and RLS qualify, index 0 is "Berufsunfähigkeitsschutz".
            if (szenario.getSKV().isUmsetzen() && szenario.getSKV().isBerechnung())
            {
                cbProduktauswahl.Items.Add("Schwere Krankheiten Vorsorge");
            }
            
            if (szenario.getBUS().isUmsetzen() && szenario.getBUS().isBerechnung())
            {
                cbProduktauswahl.Items.Add("Berufsunfähigkeitsschutz");
            }
            
            if (szenario.getGFV().isUmsetzen() && szenario.getGFV().isBerechnung())
            {
                // GFV appears under one of two labels, depending on isPremium. The handlers send
                // both labels to szenario.getGFV(), but they differ in the download IDs they use.
                if (szenario.getGFV().isPremium())
                {
                    cbProduktauswahl.Items.Add("Premium Grundfähigkeitsschutz");
                }
                else
                {
                    cbProduktauswahl.Items.Add("Grundfähigkeitsversicherung");
                }
            }

            if (szenario.getRLS().isUmsetzen() && szenario.getRLS().isBerechnung())
            {
                cbProduktauswahl.Items.Add("RISIKOLEBEN");
            }

            // Selecting index 0 changes the combo's value, so the ValueChanged wiring runs
            // cbProduktauswahl_SelectedIndexChanged and sets the visibility of the groups.
            if (cbProduktauswahl.Items.Count > 0)
            {
                cbProduktauswahl.SelectedIndex = 0;

                grpHinweis.Visible = false;
                pnlAusdruck.Visible = true;
            }
            else
            {
                // With no qualifying product, only the hint group is shown, so none of the buttons
                // that assume a selection can be reached.
                grpHinweis.Visible = true;
                pnlAusdruck.Visible = false;
            }
		}
		
        #endregion

		/// <summary>
		/// Wird beim Initialisieren ausgelöst.
		/// </summary>
		/// <param name="sender">Das Objekt, das dieses Ereignis verursacht.</param>
		/// <param name="e">Ein EventArgs, das die Ereignisdaten enthält.</param>
		protected override void Auswertung_Load(object sender, EventArgs e)
		{
            // The base load runs first. The personal data check and report generation below come
            // after it.
            base.Auswertung_Load(sender, e);

            // Persönliche Daten im Kunden prüfen
            DetailMaskePersonendaten.CheckPersonendaten(this.Kunde);

            // Dokumentenansicht ausblenden
            this.dokumentenAnsicht1.Visible = false;

            // Individuelle Einstellungen holen
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            // Deck page variant and chart colour are copied from the user's custom settings into
            // the PrintSettings singleton before GenerateReport is called below.
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

			// Erstelle Report
            TextGenerator = dokumentenAnsicht1.TextGenerator = new BIO.Print.TXTextGenReportROPT(null, false);
            // The document name is the prospect's surname and the current program's name joined by
            // an underscore, for example "<Name>_<Programmname>".
            dokumentenAnsicht1.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getAktuellesProgramm().getProgrammName();
            dokumentenAnsicht1.UseDisclaimer = true;
            // The view stays invisible during generation and is made visible again by the next
            // statement once GenerateReport returns.
            dokumentenAnsicht1.GenerateReport();

            // Dokumentenansicht wieder einblenden
            this.dokumentenAnsicht1.Visible = true;
		}

		/// <summary>
		/// Handles the Click event of the cmdAngebotErstellen control.
		/// </summary>
		/// <param name="sender">The source of the event.</param>
		/// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
		private void cmdAngebotErstellen_Click(object sender, EventArgs e)
		{
			// Set to false only when the selection matches none of the known product strings. It
			// decides between opening the PDF and showing a message.
			bool bAngebotErstellt = true;

            OfferParameter offerParameter = new OfferParameter();

            //Angebot erzeugen und unter einer Random GUID im Temporalen Ordner speichern
            offerParameter.getPrintOptions().OutputFileName = Guid.NewGuid().ToString() + ".pdf";
            offerParameter.getPrintOptions().OutputPath = Path.GetTempPath();

            #region Client + Vermittlerdaten setzen
            // Kundendaten, Berufsgruppe
            OccupationGFVSKV occupationGFVSKV = szenario.getOccupcationList().getOccupationGFVSKV(szenario.getBerufGFVSKV());
            OccupationBU occupationBU = szenario.getOccupcationList().getOccupationBU(szenario.getBerufBU());

            // Builds the base client with fixed defaults for broker ID, best call time, contact
            // opt-out, desk-work share, education and pipeline status. The product branches below
            // then overwrite age and occupation details on this object.
            var client = CLHelper.generateClient(false, //Old Quotation
                                          0, //Broker ID
                                                        this.Kunde.getInteressent().getGeschlecht(),
                                                        this.Kunde.getInteressent().isRaucher(),
                                                        false, //Ist verheiratet
                                                        this.Kunde.getInteressent().getTitel(),
                                                        this.Kunde.getInteressent().getVorname(),
                                                        this.Kunde.getInteressent().getName(),
                                                        this.Kunde.getInteressent().getGeburtsdatum(),
                                                        this.Kunde.getAdresse(),
                                                        this.Kunde.getKontaktdaten(),
                                                        string.Empty, //Vermittlernummer
                                                        -1, //Beste Anrufzeit
                                                        -1,//Wünschen werblich keine Kontaktaufnahme
                                                        this.Kunde.isVerheiratet(),
                                                        Kunde.getInteressent().getBerufsgruppe(),
                                                        Kunde.getInteressent().getNationalitaet(),
                                                        Kunde.getInteressent().getGeburtsland(),
                                                        SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.FiftyOne_To_SeventyNine, //Part des Zeitumfangs am Schreibtisch - Voreinstellung
                                                        SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.Elementary, //Ausbildung - Voreinstellung
                                                        67);//Pipelinestatus - Voreinstellung

            // The client must be attached before the branches run, because they change it through
            // offerParameter.getClient().
            offerParameter.setClient(client);
            offerParameter.setBroker(CLHelper.generateBroker(false));
            #endregion


            // The checkbox starts checked in InitializeComponent, so broker details are printed
            // unless the user clears it.
            offerParameter.getPrintOptions().PrintBroker = chkVermittlerangaben.Checked;

            #region Angebot erstellen
            // String.Equals here is an ordinal, case-sensitive comparison, so the literals must
            // match the constructor's item texts exactly.
            if (cbProduktauswahl.Value.ToString().Equals("Grundfähigkeitsversicherung")
                || cbProduktauswahl.Value.ToString().Equals("Premium Grundfähigkeitsschutz"))
            {
                // Age is computed exactly at this product's insurance start date, not at today's
                // date. Each branch passes its own product's start date.
                offerParameter.getClient().Age = Kunde.getInteressent().getAlterExakt(szenario.getGFV().getVersicherungsbeginn());
                // GFV converts the occupation's GFV value through getOccupationGroup and sets
                // OccupationGroup. The SKV branch instead copies occupationGFVSKV.SKV directly
                // into OccupationClass.
                offerParameter.getClient().OccupationDetails.OccupationGroup = szenario.getGFV().getOccupationGroup(occupationGFVSKV.GFV);

                //Zusätzliche Zuweisungen
                offerParameter.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;

                //Antragsteller erstellen
                generateOwnerClient(offerParameter, szenario.getGFV().getAntragsteller());

                // Called only after client, broker, print options and owner client are all set on
                // offerParameter.
                szenario.getGFV().PrintOffer(offerParameter, null);
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Schwere Krankheiten Vorsorge"))
            {
                offerParameter.getClient().Age = Kunde.getInteressent().getAlterExakt(szenario.getSKV().getVersicherungsbeginn());
                offerParameter.getClient().OccupationDetails.OccupationClass = occupationGFVSKV.SKV;

                //Zusätzliche Zuweisungen
                offerParameter.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;

                //Antragsteller erstellen
                generateOwnerClient(offerParameter, szenario.getSKV().getAntragsteller());

                szenario.getSKV().PrintOffer(offerParameter, null);
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz"))
			{
                offerParameter.getClient().Age = Kunde.getInteressent().getAlterExakt(szenario.getBUS().getVersicherungsbeginn());
                // The BU occupation class is looked up by the occupation's name, and the
                // occupation group is taken from its Gefahrenstoffe value.
                offerParameter.getClient().OccupationDetails.OccupationClass = szenario.getBUS().getBerufClassBU(occupationBU.Name);
                offerParameter.getClient().OccupationDetails.OccupationGroup = occupationBU.Gefahrenstoffe;

                //Zusätzliche Zuweisungen
                offerParameter.getClient().OccupationDetails.Occupation = occupationBU.Name;
                // Replaces the desk-work and education defaults that generateClient set, but only
                // for Berufsunfähigkeitsschutz.
                offerParameter.getClient().OccupationDetails.DeskWorkAllocation = szenario.getBUS().getDeskWorkAllocation();
                offerParameter.getClient().OccupationDetails.Education = szenario.getBUS().getEducation();

                //Versicherungsalter ins Model übernehmen
                offerParameter.getClient().OccupationDetails.MaxRetirementAge = szenario.getBUS().getVersicherungsalter();

                //Print Type
                if (rbGesamtausdruck.Checked)
                {
                    // Reached only for Berufsunfähigkeitsschutz. The other products leave
                    // PrintoutType at whatever OfferParameter sets by default.
                    offerParameter.getPrintOptions().PrintoutType = PrintoutType.Complete;
                }
                else
                {
                    offerParameter.getPrintOptions().PrintoutType = PrintoutType.Short;
                }

                //Antragsteller erstellen
                generateOwnerClient(offerParameter, szenario.getBUS().getAntragsteller());

                szenario.getBUS().PrintOffer(offerParameter, null);
			}
            else if (cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN"))
            {
                offerParameter.getClient().Age = Kunde.getInteressent().getAlterExakt(szenario.getRLS().getVersicherungsbeginn());
                // RISIKOLEBEN sets no occupation class or group. It adds the motorcyclist flag and
                // reuses the occupation name from the GFV/SKV list.
                offerParameter.getClient().IsMotorcyclist = szenario.getRLS().isMotorcyclist();

                //Zusätzliche Zuweisungen
                offerParameter.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;
    
                //Antragsteller erstellen
                generateOwnerClient(offerParameter, szenario.getRLS().getAntragsteller());

                szenario.getRLS().PrintOffer(offerParameter, null);
            }
            else
            {
                // An unrecognised selection skips PrintOffer, so no file is opened and the message
                // at the end is shown instead.
                bAngebotErstellt = false;
            }

            if (bAngebotErstellt)
            {
                // Erzeugtes Angebot öffnen
                try
                {
                    // Any exception from starting the external program is caught and discarded by
                    // the empty catch.
                    Common_UI.Util.ExternProzessStarter.shellStart(Path.Combine(offerParameter.getPrintOptions().OutputPath, offerParameter.getPrintOptions().OutputFileName));
                }
                catch (Exception)
                {
                }
            }
            else
            {
                MessageBox.Show("Für das Produkt \"" + cbProduktauswahl.Value + "\" kann kein Angebot erstellt werden!");
            }
            #endregion
        }

        /// <summary>
        /// Generates the client and set transient values
        /// </summary>
        private void generateOwnerClient(OfferParameter offerParameter, Antragsteller antragsteller)
        {
            // Converts the product's applicant into an owner client. Each offer branch calls this
            // with its own product's getAntragsteller().
            var owner = CLHelper.generateOwnerClient(antragsteller);
            offerParameter.setOwnerclient(owner);
        }

        /// <summary>
        /// Behandelt das Click-Ereignis der antrag-Schaltfläche.
        /// </summary>
        /// <param name="sender">Die Quelle des Ereignisses.</param>
        /// <param name="e">Ein <see cref="System.EventArgs"/>, das die Ereignisdaten enthält.</param>
        private void btnAntrag_Click(object sender, EventArgs e)
        {
            // The wait cursor covers only the proposal fill call, and the cursor is reset before
            // any dialog or message appears.
            this.Cursor = Cursors.WaitCursor;
            // The (string) cast works because the constructor adds the combo items as plain
            // strings.
            BriroBex.Common.ProposalParameter proposalParameter = DrateMex.Common.Antragsbefuellung.fillAntragBIO(this.Kunde, (string)cbProduktauswahl.Value);
            this.Cursor = Cursors.Default;

            // A proposal counts as created only if the result is non-null and has a non-empty
            // retrieval code. A null result or an empty code both lead to the error message.
            if (proposalParameter != null && proposalParameter.getRetrievalCode().Length > 0)
            {
                string sCode = proposalParameter.getRetrievalCode();
                // The code goes to the clipboard and is also shown in a modal AntragPasswort
                // dialog owned by this control.
                Clipboard.SetText(sCode);

                // sicherheitscode und hinweis zu wiederaufnahme anzeigen
                AntragPasswort pwForm = new AntragPasswort(sCode);
                pwForm.ShowDialog(this);
            }
            else
            {
                MessageBox.Show("Für das Produkt \"" + cbProduktauswahl.Value + "\" kann kein Antrag erstellt werden!");
            }
        }

        /// <summary>
        /// Maps the selected product to a download ID and opens the latest version of its
        /// acceptance guidelines.
        /// </summary>
        private void btnAnnahmerichtlinien_Click(object sender, EventArgs e)
        {
            bool bAnnahmerichtlinieAbgerufen = true;
            // The initial "0" is never sent: every product either gets its own ID or clears
            // bAnnahmerichtlinieAbgerufen.
            string urlID = "0";

            if (cbProduktauswahl.Value.ToString().Equals("Grundfähigkeitsversicherung"))
            {
                urlID = "48";
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Premium Grundfähigkeitsschutz"))
            {
                urlID = "11289";
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Schwere Krankheiten Vorsorge"))
            {
                urlID = "49";
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz"))
            {
                urlID = "10938";
            }
            else if (cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN"))
            {
                urlID = "10939";
            }
            else
            {
                bAnnahmerichtlinieAbgerufen = false;
            }
            
            if (bAnnahmerichtlinieAbgerufen)
            {
                try
                {
                    // The ID is appended as the id query parameter. Exceptions from starting the
                    // external program are discarded.
                    Common_UI.Util.ExternProzessStarter.shellStart("https://partner.insurer.example/content/getdownloadlatestversion.jsp?id=" + urlID);
                }
                catch (Exception)
                {
                }
            }
            else
            {
                MessageBox.Show("Für das Produkt \"" + cbProduktauswahl.Value + "\" kann keine Annahmerichtlinie abgerufen werden!");
            }
        }

        /// <summary>
        /// Runs on ValueChanged. It switches the label text and the visibility of controls that
        /// depend on the product.
        /// </summary>
        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Guards against the -1 index a cleared combo reports, in which case the group
            // visibility is left unchanged.
            if (cbProduktauswahl.SelectedIndex >= 0)
            {
                grpAngebot.Visible = true;

                // Only Berufsunfähigkeitsschutz drops the "inkl. Risikoprüfung" wording and shows
                // the printout type radio buttons, matching the offer branch that reads them.
                if (cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz"))
                {
                    lblAntragstext.Text = "Antrag online erstellen:";
                    rbGesamtausdruck.Visible = true;
                    rbKurzausdruck.Visible = true;
                }
                else
                {
                    lblAntragstext.Text = "Antrag online erstellen (inkl. Risikoprüfung):";
                    rbGesamtausdruck.Visible = false;
                    rbKurzausdruck.Visible = false;
                }

                // RISIKOLEBEN hides the forms group, and with it the guideline, document and
                // diagnosis list buttons.
                if (cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN"))
                {
                    grpFormulare.Visible = false;
                }
                else
                {
                    grpFormulare.Visible = true;
                }
            }
        }
        
        /// <summary>
        /// Opens the BUS-specific info entry for Berufsunfähigkeitsschutz and the general entry for
        /// every other product.
        /// </summary>
        private void infoAntragserzeugung_Click(object sender, EventArgs e)
        {
            if (cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz"))
            {
                this.openInfoBox("InfoBioAntragserzeugungBUS", "Antragserzeugung", "Antragserzeugung");
            }
            else
            {
                this.openInfoBox("InfoBioAntragserzeugung", "Antragserzeugung", "Antragserzeugung");
            }
        }

        /// <summary>
        /// Same structure as btnAnnahmerichtlinien_Click but with a different ID table. Premium GFV
        /// gets a marker value instead of an ID.
        /// </summary>
        private void btnAntragsunterlagen_Click(object sender, EventArgs e)
        {
            bool bAntragsunterlageAbgerufen = true;
            string urlID = "0";

            if (cbProduktauswahl.Value.ToString().Equals("Grundfähigkeitsversicherung"))
            {
                urlID = "449";
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Premium Grundfähigkeitsschutz"))
            {
                // "-1" is a marker checked below: it sends Premium Grundfähigkeitsschutz to a
                // separate fixed page instead of the ID-based download.
                urlID = "-1";
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Schwere Krankheiten Vorsorge"))
            {
                urlID = "27";
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz"))
            {
                urlID = "10949";
            }
            else if (cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN"))
            {
                urlID = "11030";
            }
            else
            {
                bAntragsunterlageAbgerufen = false;
            }

            if (bAntragsunterlageAbgerufen)
            {
                try
                {
                    // The marker test comes before building the download address, so "-1" is never
                    // appended as an ID.
                    if (urlID == "-1")
                    {
                        Common_UI.Util.ExternProzessStarter.shellStart("https://www.insurer.example/as-premium-grundfaehigkeitsschutz");
                    }
                    else
                    {
                        Common_UI.Util.ExternProzessStarter.shellStart("https://partner.insurer.example/content/getdownloadlatestversion.jsp?id=" + urlID);
                    }
                }
                catch (Exception)
                {
                }
            }
            else
            {
                MessageBox.Show("Für das Produkt \"" + cbProduktauswahl.Value + "\" können keine Antragsunterlagen abgerufen werden!");
            }
        }

        /// <summary>
        /// Opens the applicant dialog for the product object that cmdAngebotErstellen_Click passes
        /// to generateOwnerClient for the same selection.
        /// </summary>
        private void btnAntragsteller_Click(object sender, EventArgs e)
        {
            // If the selection matches none of the branches below, this stays null and null is
            // handed to AntragstellerUI.
            Antragsteller antragsteller_ = null;

            // Both GFV labels share the single applicant of szenario.getGFV().
            if (cbProduktauswahl.Value.ToString().Equals("Grundfähigkeitsversicherung") ||
                cbProduktauswahl.Value.ToString().Equals("Premium Grundfähigkeitsschutz"))
            {
                antragsteller_ = szenario.getGFV().getAntragsteller();
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Schwere Krankheiten Vorsorge"))
            {
                antragsteller_ = szenario.getSKV().getAntragsteller();
            }
            else if (cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz"))
            {
                antragsteller_ = szenario.getBUS().getAntragsteller();
            }
            else if (cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN"))
            {
                antragsteller_ = szenario.getRLS().getAntragsteller();
            }

            AntragstellerUI antragstellerUI_ = new AntragstellerUI(antragsteller_, null);
            // Shown without an owner window, unlike the AntragPasswort dialog in btnAntrag_Click.
            antragstellerUI_.ShowDialog();
        }

		/// <summary>
		/// Opens one fixed download whatever the product. The button lives in grpFormulare, which
		/// is hidden for RISIKOLEBEN.
		/// </summary>
		private void btnDiagnoseliste_Click(object sender, EventArgs e)
		{
			Common_UI.Util.ExternProzessStarter.shellStart("https://www.insurer.example/getdownloadlatestversion/11158");
		}

		#region Component Designer generated code
		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pnlAusdruck = new Infragistics.Win.Misc.UltraPanel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoAntragserzeugung = new Common_UI.ButtonControls.InfoButton();
            this.btnAntrag = new Infragistics.Win.Misc.UltraButton();
            this.lblAntragstext = new Infragistics.Win.Misc.UltraLabel();
            this.grpFormulare = new Infragistics.Win.Misc.UltraGroupBox();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.btnAntragsunterlagen = new Infragistics.Win.Misc.UltraButton();
            this.btnAnnahmerichtlinien = new Infragistics.Win.Misc.UltraButton();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.grpAngebot = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAntragsteller = new Infragistics.Win.Misc.UltraButton();
            this.rbKurzausdruck = new System.Windows.Forms.RadioButton();
            this.rbGesamtausdruck = new System.Windows.Forms.RadioButton();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.cmdAngebotErstellen = new Infragistics.Win.Misc.UltraButton();
            this.chkVermittlerangaben = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.dokumentenAnsicht1 = new Common_UI.CustomControls.DokumentenAnsicht();
            this.btnDiagnoseliste = new Infragistics.Win.Misc.UltraButton();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.pnlAusdruck.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.grpFormulare.SuspendLayout();
            this.grpAngebot.SuspendLayout();
            this.grpHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // chkPersEinkommen
            // 
            this.chkPersEinkommen.Text = "Persönliche Daten";
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(19, 309);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            ultraTab1.Key = "uTabAngebot";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Angebot und Antrag";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1});
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.dokumentenAnsicht1);
            this.utabReport.Location = new System.Drawing.Point(-10000, -10000);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            this.utabReport.Controls.SetChildIndex(this.dokumentenAnsicht1, 0);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.pnlAusdruck);
            this.ultraTabPageControl1.Controls.Add(this.grpHinweis);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(775, 532);
            // 
            // pnlAusdruck.ClientArea
            // 
            this.pnlAusdruck.ClientArea.Controls.Add(this.groupBox2);
            this.pnlAusdruck.ClientArea.Controls.Add(this.grpFormulare);
            this.pnlAusdruck.ClientArea.Controls.Add(this.label7);
            this.pnlAusdruck.ClientArea.Controls.Add(this.cbProduktauswahl);
            this.pnlAusdruck.ClientArea.Controls.Add(this.grpAngebot);
            this.pnlAusdruck.Location = new System.Drawing.Point(3, 3);
            this.pnlAusdruck.Name = "pnlAusdruck";
            this.pnlAusdruck.Size = new System.Drawing.Size(756, 442);
            this.pnlAusdruck.TabIndex = 87;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.infoAntragserzeugung);
            this.groupBox2.Controls.Add(this.btnAntrag);
            this.groupBox2.Controls.Add(this.lblAntragstext);
            this.groupBox2.Location = new System.Drawing.Point(6, 177);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(434, 83);
            this.groupBox2.TabIndex = 84;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Antrag";
            // 
            // infoAntragserzeugung
            // 
            this.infoAntragserzeugung.BackColor = System.Drawing.Color.Red;
            this.infoAntragserzeugung.ForeColor = System.Drawing.Color.Red;
            this.infoAntragserzeugung.Location = new System.Drawing.Point(351, 20);
            this.infoAntragserzeugung.Name = "infoAntragserzeugung";
            this.infoAntragserzeugung.Size = new System.Drawing.Size(22, 22);
            this.infoAntragserzeugung.TabIndex = 89;
            this.infoAntragserzeugung.TabStop = false;
            this.infoAntragserzeugung.Tag = "infoButton";
            this.infoAntragserzeugung.Click += new System.EventHandler(this.infoAntragserzeugung_Click);
            // 
            // btnAntrag
            // 
            this.btnAntrag.BackColor = System.Drawing.Color.White;
            this.btnAntrag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnAntrag.Location = new System.Drawing.Point(18, 49);
            this.btnAntrag.Name = "btnAntrag";
            this.btnAntrag.Size = new System.Drawing.Size(188, 27);
            this.btnAntrag.TabIndex = 88;
            this.btnAntrag.TabStop = false;
            this.btnAntrag.Tag = "buttonDefault";
            this.btnAntrag.Text = "zur Antragserzeugung";
            this.btnAntrag.Click += new System.EventHandler(this.btnAntrag_Click);
            // 
            // lblAntragstext
            // 
            this.lblAntragstext.Location = new System.Drawing.Point(16, 20);
            this.lblAntragstext.Name = "lblAntragstext";
            this.lblAntragstext.Size = new System.Drawing.Size(322, 22);
            this.lblAntragstext.TabIndex = 87;
            this.lblAntragstext.Tag = "labelBold";
            this.lblAntragstext.Text = "Antrag online erstellen (inkl. Risikoprüfung):";
            // 
            // grpFormulare
            // 
            this.grpFormulare.Controls.Add(this.btnDiagnoseliste);
            this.grpFormulare.Controls.Add(this.label8);
            this.grpFormulare.Controls.Add(this.btnAntragsunterlagen);
            this.grpFormulare.Controls.Add(this.btnAnnahmerichtlinien);
            this.grpFormulare.Location = new System.Drawing.Point(6, 262);
            this.grpFormulare.Name = "grpFormulare";
            this.grpFormulare.Size = new System.Drawing.Size(434, 152);
            this.grpFormulare.TabIndex = 83;
            this.grpFormulare.TabStop = false;
            this.grpFormulare.Text = "Formulare";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(16, 20);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(346, 22);
            this.label8.TabIndex = 90;
            this.label8.Tag = "labelBold";
            this.label8.Text = "Formulare online herunterladen:";
            // 
            // btnAntragsunterlagen
            // 
            this.btnAntragsunterlagen.BackColor = System.Drawing.Color.White;
            this.btnAntragsunterlagen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnAntragsunterlagen.Location = new System.Drawing.Point(18, 49);
            this.btnAntragsunterlagen.Name = "btnAntragsunterlagen";
            this.btnAntragsunterlagen.Size = new System.Drawing.Size(188, 27);
            this.btnAntragsunterlagen.TabIndex = 89;
            this.btnAntragsunterlagen.TabStop = false;
            this.btnAntragsunterlagen.Tag = "buttonDefault";
            this.btnAntragsunterlagen.Text = "Antragsunterlagen";
            this.btnAntragsunterlagen.Click += new System.EventHandler(this.btnAntragsunterlagen_Click);
            // 
            // btnAnnahmerichtlinien
            // 
            this.btnAnnahmerichtlinien.BackColor = System.Drawing.Color.White;
            this.btnAnnahmerichtlinien.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnAnnahmerichtlinien.Location = new System.Drawing.Point(18, 82);
            this.btnAnnahmerichtlinien.Name = "btnAnnahmerichtlinien";
            this.btnAnnahmerichtlinien.Size = new System.Drawing.Size(188, 27);
            this.btnAnnahmerichtlinien.TabIndex = 88;
            this.btnAnnahmerichtlinien.TabStop = false;
            this.btnAnnahmerichtlinien.Tag = "buttonDefault";
            this.btnAnnahmerichtlinien.Text = "Annahmerichtlinien";
            this.btnAnnahmerichtlinien.Click += new System.EventHandler(this.btnAnnahmerichtlinien_Click);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(3, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(118, 22);
            this.label7.TabIndex = 81;
            this.label7.Text = "Produktauswahl:";
            // 
            // cbProduktauswahl
            // 
            this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem3.DataValue = "GENERATION private";
            valueListItem3.DisplayText = "GENERATION private";
            valueListItem4.DataValue = "GENERATION business";
            valueListItem4.DisplayText = "GENERATION business";
            this.cbProduktauswahl.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem3,
            valueListItem4});
            this.cbProduktauswahl.Location = new System.Drawing.Point(140, 0);
            this.cbProduktauswahl.Name = "cbProduktauswahl";
            this.cbProduktauswahl.Size = new System.Drawing.Size(245, 21);
            this.cbProduktauswahl.TabIndex = 80;
            this.cbProduktauswahl.ValueChanged += new System.EventHandler(this.cbProduktauswahl_SelectedIndexChanged);
            // 
            // grpAngebot
            // 
            this.grpAngebot.Controls.Add(this.btnAntragsteller);
            this.grpAngebot.Controls.Add(this.rbKurzausdruck);
            this.grpAngebot.Controls.Add(this.rbGesamtausdruck);
            this.grpAngebot.Controls.Add(this.label5);
            this.grpAngebot.Controls.Add(this.cmdAngebotErstellen);
            this.grpAngebot.Controls.Add(this.chkVermittlerangaben);
            this.grpAngebot.Location = new System.Drawing.Point(6, 29);
            this.grpAngebot.Name = "grpAngebot";
            this.grpAngebot.Size = new System.Drawing.Size(434, 146);
            this.grpAngebot.TabIndex = 82;
            this.grpAngebot.TabStop = false;
            this.grpAngebot.Text = "Angebot";
            // 
            // btnAntragsteller
            // 
            this.btnAntragsteller.BackColor = System.Drawing.Color.White;
            this.btnAntragsteller.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnAntragsteller.Location = new System.Drawing.Point(16, 110);
            this.btnAntragsteller.Name = "btnAntragsteller";
            this.btnAntragsteller.Size = new System.Drawing.Size(188, 27);
            this.btnAntragsteller.TabIndex = 91;
            this.btnAntragsteller.TabStop = false;
            this.btnAntragsteller.Tag = "buttonDefault";
            this.btnAntragsteller.Text = "Angaben Antragsteller";
            this.btnAntragsteller.Click += new System.EventHandler(this.btnAntragsteller_Click);
            // 
            // rbKurzausdruck
            // 
            this.rbKurzausdruck.Location = new System.Drawing.Point(230, 80);
            this.rbKurzausdruck.Name = "rbKurzausdruck";
            this.rbKurzausdruck.Size = new System.Drawing.Size(150, 22);
            this.rbKurzausdruck.TabIndex = 89;
            this.rbKurzausdruck.Text = "Kurzausdruck";
            // 
            // rbGesamtausdruck
            // 
            this.rbGesamtausdruck.Checked = true;
            this.rbGesamtausdruck.Location = new System.Drawing.Point(18, 80);
            this.rbGesamtausdruck.Name = "rbGesamtausdruck";
            this.rbGesamtausdruck.Size = new System.Drawing.Size(162, 22);
            this.rbGesamtausdruck.TabIndex = 88;
            this.rbGesamtausdruck.TabStop = true;
            this.rbGesamtausdruck.Text = "Gesamtausdruck";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(16, 20);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(346, 22);
            this.label5.TabIndex = 86;
            this.label5.Tag = "labelBold";
            this.label5.Text = "Angebot erstellen:";
            // 
            // cmdAngebotErstellen
            // 
            this.cmdAngebotErstellen.BackColor = System.Drawing.Color.White;
            this.cmdAngebotErstellen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.cmdAngebotErstellen.Location = new System.Drawing.Point(230, 110);
            this.cmdAngebotErstellen.Name = "cmdAngebotErstellen";
            this.cmdAngebotErstellen.Size = new System.Drawing.Size(188, 27);
            this.cmdAngebotErstellen.TabIndex = 80;
            this.cmdAngebotErstellen.TabStop = false;
            this.cmdAngebotErstellen.Tag = "buttonDefault";
            this.cmdAngebotErstellen.Text = "Angebot erstellen";
            this.cmdAngebotErstellen.Click += new System.EventHandler(this.cmdAngebotErstellen_Click);
            // 
            // chkVermittlerangaben
            // 
            this.chkVermittlerangaben.Checked = true;
            this.chkVermittlerangaben.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkVermittlerangaben.Location = new System.Drawing.Point(19, 50);
            this.chkVermittlerangaben.Name = "chkVermittlerangaben";
            this.chkVermittlerangaben.Size = new System.Drawing.Size(343, 22);
            this.chkVermittlerangaben.TabIndex = 75;
            this.chkVermittlerangaben.Text = "Vermittlerangaben auf Ausdruck";
            // 
            // grpHinweis
            // 
            this.grpHinweis.Controls.Add(this.label4);
            this.grpHinweis.Location = new System.Drawing.Point(3, 3);
            this.grpHinweis.Name = "grpHinweis";
            this.grpHinweis.Size = new System.Drawing.Size(379, 100);
            this.grpHinweis.TabIndex = 88;
            this.grpHinweis.TabStop = false;
            this.grpHinweis.Text = "Hinweis";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(15, 16);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(346, 69);
            this.label4.TabIndex = 0;
            this.label4.Text = "Es wurde kein Produkt umgesetzt, ein Angebotsdruck ist nicht möglich.";
            // 
            // dokumentenAnsicht1
            // 
            this.dokumentenAnsicht1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dokumentenAnsicht1.Location = new System.Drawing.Point(0, 0);
            this.dokumentenAnsicht1.Name = "dokumentenAnsicht1";
            this.dokumentenAnsicht1.Size = new System.Drawing.Size(775, 532);
            this.dokumentenAnsicht1.TabIndex = 69;
            this.dokumentenAnsicht1.Tag = "ignore";
            // 
            // btnDiagnoseliste
            // 
            this.btnDiagnoseliste.BackColor = System.Drawing.Color.White;
            this.btnDiagnoseliste.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnDiagnoseliste.Location = new System.Drawing.Point(18, 115);
            this.btnDiagnoseliste.Name = "btnDiagnoseliste";
            this.btnDiagnoseliste.Size = new System.Drawing.Size(188, 27);
            this.btnDiagnoseliste.TabIndex = 92;
            this.btnDiagnoseliste.TabStop = false;
            this.btnDiagnoseliste.Tag = "buttonDefault";
            this.btnDiagnoseliste.Text = "Diagnoseliste";
            this.btnDiagnoseliste.Click += new System.EventHandler(this.btnDiagnoseliste_Click);
            // 
            // Auswertung
            // 
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.pnlAusdruck.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.grpFormulare.ResumeLayout(false);
            this.grpAngebot.ResumeLayout(false);
            this.grpHinweis.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion

        /// <summary>
        /// Disposes the components container when managed resources are released, then lets the
        /// base class dispose the controls it manages.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // When disposing is false, this class releases nothing of its own, and the base call
            // below still runs.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
	}
}
