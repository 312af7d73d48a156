/*
 * Provides the result tab control for one customer scenario. On top of the inherited report,
 * protocol and table tabs, it adds an offer-and-application tab. There the user picks one of up to
 * four calculated products, prints an offer, starts an online application, edits the applicant or
 * opens product forms through ExternProzessStarter.shellStart. The constructor reads the scenario
 * from the inherited customer and fills the product combo with display strings, and every click
 * handler branches on exactly those strings. The Load handler copies user print settings into the
 * shared PrintSettings instance before generating the report document.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;
using Common_UI.CustomControls;
using BriroBex.Common;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Printing;
using Common_UI.Util;
using BriroBex;
using Common_Core.UserConfig;
using Common_Base.Print;
using Common_Base;
using Common_Core.Util;
using EvnoTo.BIO.Model.SzenarioDaten;

namespace DrateMex.BOPT.ApplicationControls {
    /// <summary>
    /// Steuerung für Ergebnis-Tabs
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung {
        /// <summary>
        /// Kunden Szenario
        /// </summary>
        private EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario szenario;

        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Page control of the "uTabAngebot" tab that InitializeComponent creates; the constructor
        /// finds that tab by this key to move it behind the report tab.
        /// </summary>
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        /// <summary>
        /// Holds every offer, application and form control. The constructor makes it visible only
        /// when at least one product was added to the combo, and otherwise shows grpHinweis, which
        /// sits at the same position.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlAusdruck;
        private Infragistics.Win.Misc.UltraLabel label7;
        /// <summary>
        /// Its Value string selects the product in every click handler. Because the drop-down style
        /// allows free text, a value may match none of the product strings, which the handlers
        /// answer with a message box.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahl;
        private Infragistics.Win.Misc.UltraGroupBox grpAngebot;
        private Infragistics.Win.Misc.UltraButton cmdAngebotErstellen;
        /// <summary>
        /// Starts checked and is copied into PrintOptions.PrintBroker when an offer is created.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVermittlerangaben;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweis;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label5;
        /// <summary>
        /// The two radio buttons share grpAngebot, so WinForms keeps exactly one checked. They are
        /// shown and read only for "Berufsunfähigkeitsschutz", where they select the short or full
        /// printout type.
        /// </summary>
        private System.Windows.Forms.RadioButton rbKurzausdruck;
        private System.Windows.Forms.RadioButton rbGesamtausdruck;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraGroupBox grpFormulare;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraButton btnAntragsunterlagen;
        private Infragistics.Win.Misc.UltraButton btnAnnahmerichtlinien;
        private Infragistics.Win.Misc.UltraLabel lblAntragstext;
        private Common_UI.ButtonControls.InfoButton infoAntragserzeugung;
        private Infragistics.Win.Misc.UltraButton btnAntrag;
        private Common_UI.CustomControls.DokumentenAnsicht dokumentenAnsicht1;
        private Infragistics.Win.Misc.UltraButton btnAntragsteller;
        private Infragistics.Win.Misc.UltraButton btnDiagnoseliste;

        public Auswertung ()
            : base () {
            // The layout must exist before the rest of the constructor, because every step below
            // touches controls created there.
            InitializeComponent();
            // Without an application context the scenario and images are not available, so the
            // control keeps only the layout built in InitializeComponent.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) {
                return;
            }

            // The chained assignment gives five buttons the same PDF image object.
            btnAnnahmerichtlinien.Appearance.Image =
                btnAntragsunterlagen.Appearance.Image =
                cmdAngebotErstellen.Appearance.Image =
                btnAntrag.Appearance.Image =
                btnDiagnoseliste.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("PDF.png");
            btnAntragsteller.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("New Edit16.png");

            // The inherited tables tab is hidden for this product line, while its page is still
            // created and laid out.
            this.utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            this.setVisualStyle();
            this.registerKeyEventHandler(this);

            //Der Angebots-Tab wird hinter den Report gesetzt.
            this.utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(this.utabReport.Tab, Infragistics.Win.RelativePosition.AfterTab);

            // The cast assumes the customer's scenario is a BIOSzenario; the fields and handlers
            // below read product data only through this reference.
            szenario = (EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario) base.Kunde.getSzenario();

            // Removes the two placeholder items that InitializeComponent put into the combo, so
            // only products of this scenario remain.
            cbProduktauswahl.Items.Clear();

            // A product is offered only when both isUmsetzen and isBerechnung are true. For
            // example, a calculated but not converted SKV adds nothing. The order of these checks
            // sets the combo order and therefore which product becomes SelectedIndex 0.
            if (szenario.getSKV().isUmsetzen() && szenario.getSKV().isBerechnung()) {
                cbProduktauswahl.Items.Add("Schwere Krankheiten Vorsorge");
            }
            if (szenario.getBUS().isUmsetzen() && szenario.getBUS().isBerechnung()) {
                cbProduktauswahl.Items.Add("Berufsunfähigkeitsschutz");
            }
            if (szenario.getGFV().isUmsetzen() && szenario.getGFV().isBerechnung()) {
                // The GFV product appears under one of two names depending on isPremium. Every
                // handler accepts both names and uses the GFV part of the scenario for either,
                // except where download ids differ.
                if (szenario.getGFV().isPremium()) {
                    cbProduktauswahl.Items.Add("Premium Grundfähigkeitsschutz");
                } else {
                    cbProduktauswahl.Items.Add("Grundfähigkeitsversicherung");
                }
            }
            if (szenario.getRLS().isUmsetzen() && szenario.getRLS().isBerechnung()) {
                cbProduktauswahl.Items.Add("RISIKOLEBEN");
            }

            // Selecting index 0 changes the combo Value and so raises ValueChanged. That runs
            // cbProduktauswahl_SelectedIndexChanged, which sets the group and button visibility
            // for the first product.
            if (cbProduktauswahl.Items.Count > 0) {
                cbProduktauswahl.SelectedIndex = 0;
                this.grpHinweis.Visible = false;
                this.pnlAusdruck.Visible = true;
            } else {
                this.grpHinweis.Visible = true;
                this.pnlAusdruck.Visible = false;
            }
        }

        protected override void Auswertung_Load (object sender, EventArgs e) {
            // The base Load runs first, so inherited tab setup is complete before the personal
            // data check and report generation below.
            base.Auswertung_Load(sender, e);

            Common_UI.ApplicationFrames.DetailMaskePersonendaten.CheckPersonendaten(base.Kunde);


            // The viewer stays hidden while settings are applied and the report is generated, and
            // is shown again only after GenerateReport returns.
            this.dokumentenAnsicht1.Visible = false;

            // Cover sheet variant and chart colour are copied from the user's custom settings into
            // the PrintSettings singleton before the text generator is created and the report is
            // generated.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

            // One generator instance is assigned to both this control and the viewer, so they
            // share it.
            this.TextGenerator = this.dokumentenAnsicht1.TextGenerator = new DrateMex.BIO.Print.TXTextGenReportBOPT(null, false);
            // The file name joins the interested party's surname and the current programme name
            // with an underscore, e.g. "Beispiel" and "Demo" give "Beispiel_Demo".
            this.dokumentenAnsicht1.DocumentName = base.Kunde.getInteressent().getName() + "_" + base.Kunde.getAktuellesProgramm().getProgrammName();
            this.dokumentenAnsicht1.UseDisclaimer = true;
            this.dokumentenAnsicht1.GenerateReport();

            this.dokumentenAnsicht1.Visible = true;
        }

        /// <summary>
        /// Angebot erstellen:
        /// - liste mit Parametern füllen
        /// - Valberel klasse für die Berechnung mit den parametern aufrufen
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cmdAngebotErstellen_Click (object sender, EventArgs e) {
            // Stays true unless the selected text matches none of the four branches; only then is
            // the error box shown instead of opening the file.
            Boolean success = true;
            OfferParameter param = new OfferParameter();
            // A new GUID per click gives each offer its own file in the temp folder, e.g.
            // "<temp>\<guid>.pdf". Repeated clicks therefore never reuse a name, and the path
            // combined here is the one opened at the end.
            param.getPrintOptions().OutputFileName = Guid.NewGuid() + ".pdf";
            param.getPrintOptions().OutputPath = System.IO.Path.GetTempPath();

            // Both occupation entries are looked up before branching. GFV, SKV and RLS use the
            // GFV/SKV entry, and only BUS uses the BU entry.
            EvnoTo.BIO.Model.SzenarioDaten.OccupationList.OccupationGFVSKV occupationGFVSKV =
                szenario.getOccupcationList().getOccupationGFVSKV(szenario.getBerufGFVSKV());
            EvnoTo.BIO.Model.SzenarioDaten.OccupationList.OccupationBU occupationBU =
                szenario.getOccupcationList().getOccupationBU(szenario.getBerufBU());
            // Builds the insured person from the interested party's data. The fixed desk work and
            // education values are replaced only in the BUS branch, which copies them from the BUS
            // part of the scenario.
            Client client = CLHelper.generateClient(
                false,
                0,
                base.Kunde.getInteressent().getGeschlecht(),
                base.Kunde.getInteressent().isRaucher(),
                false,
                base.Kunde.getInteressent().getTitel(),
                base.Kunde.getInteressent().getVorname(),
                base.Kunde.getInteressent().getName(),
                base.Kunde.getInteressent().getGeburtsdatum(),
                base.Kunde.getAdresse(),
                base.Kunde.getKontaktdaten(),
                string.Empty,
                -1,
                -1,
                base.Kunde.isVerheiratet(),
                base.Kunde.getInteressent().getBerufsgruppe(),
                base.Kunde.getInteressent().getNationalitaet(),
                base.Kunde.getInteressent().getGeburtsland(),
                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Median, //  Wird im Angebot nicht verwendet, wird erst im Antrag im PreInfo angegeben
                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.Abitur_oder_ä,//Wird im Angebot nicht verwendet, wird erst im Antrag im PreInfo angegeben
                67
                );

            param.setClient(client);
            param.setBroker(CLHelper.generateBroker(false));
            // Follows the checkbox, which starts checked, so broker details are printed unless the
            // user clears it.
            param.getPrintOptions ().PrintBroker = this.chkVermittlerangaben.Checked;

            // Both GFV display names lead here and use the GFV data. The GFV occupation group
            // comes from the scenario, using the GFV value of the occupation entry.
            if (this.cbProduktauswahl.Value.ToString ().Equals ("Grundfähigkeitsversicherung") || this.cbProduktauswahl.Value.ToString ().Equals ("Premium Grundfähigkeitsschutz")) {
                // Every branch sets Age to the exact age at that product's insurance start, so the
                // same person can get different ages for different products.
                param.getClient ().Age = base.Kunde.getInteressent ().getAlterExakt (szenario.getGFV ().getVersicherungsbeginn ());
                param.getClient ().OccupationDetails.OccupationGroup = szenario.getGFV().getOccupationGroup(occupationGFVSKV.GFV);
                param.getClient ().OccupationDetails.Occupation = occupationGFVSKV.Name;

                // Each branch adds the owner client before calling PrintOffer, so the offer
                // receives insured person, broker and owner together.
                generateOwnerClient(param, szenario.getGFV ().getAntragsteller ());
                szenario.getGFV ().PrintOffer (param, null);
            }
            else if (this.cbProduktauswahl.Value.ToString ().Equals ("Schwere Krankheiten Vorsorge")) {
                param.getClient().Age = base.Kunde.getInteressent().getAlterExakt(szenario.getSKV().getVersicherungsbeginn());
                // SKV sets an occupation class instead of a group, taken from the SKV value of the
                // same occupation entry used by GFV.
                param.getClient().OccupationDetails.OccupationClass = occupationGFVSKV.SKV;
                param.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;

                generateOwnerClient(param, szenario.getSKV().getAntragsteller());
                szenario.getSKV().PrintOffer(param, null);
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz")) {
                param.getClient().Age = base.Kunde.getInteressent().getAlterExakt(szenario.getBUS().getVersicherungsbeginn());
                // BUS is the only branch that fills class, hazardous-substance group, desk share,
                // education and maximum retirement age, all from the BUS data and the BU
                // occupation entry.
                param.getClient().OccupationDetails.OccupationClass = szenario.getBUS().getBerufClassBU(occupationBU.Name);
                param.getClient().OccupationDetails.OccupationGroup = occupationBU.Gefahrenstoffe;
                param.getClient().OccupationDetails.Occupation = occupationBU.Name;
                param.getClient().OccupationDetails.DeskWorkAllocation = szenario.getBUS().getDeskWorkAllocation();
                param.getClient().OccupationDetails.Education = szenario.getBUS().getEducation();
                param.getClient().OccupationDetails.MaxRetirementAge = szenario.getBUS().getVersicherungsalter();

                // The printout type is set only here, so the radio buttons have no effect for
                // other products, matching their visibility.
                if (rbGesamtausdruck.Checked) {
                    param.getPrintOptions().PrintoutType = PrintoutType.Fullversion;
                } else {
                    param.getPrintOptions().PrintoutType = PrintoutType.Shortversion;
                }
                
                generateOwnerClient(param, szenario.getBUS().getAntragsteller());
                szenario.getBUS().PrintOffer(param, null);
            } else if (this.cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN")) {

                param.getClient().Age = base.Kunde.getInteressent().getAlterExakt(szenario.getRLS().getVersicherungsbeginn());
                // The motorcyclist flag is taken from the RLS data. The occupation name reuses the
                // GFV/SKV entry, as no RLS-specific occupation is looked up.
                param.getClient().IsMotorcyclist = szenario.getRLS().isMotorcyclist();
                param.getClient().OccupationDetails.Occupation = occupationGFVSKV.Name;

                generateOwnerClient(param, szenario.getRLS().getAntragsteller());
                szenario.getRLS().PrintOffer(param, null);
            } else {
                success = false;
            }

            if (success) {
                try {
                    // The output path and file name set at the start are combined again, so the
                    // file opened is the one named for PrintOffer. Any exception from starting the
                    // process is caught without a message.
                    Common_UI.Util.ExternProzessStarter.shellStart(System.IO.Path.Combine(param.getPrintOptions().OutputPath, param.getPrintOptions().OutputFileName));
                }
                catch (Exception) {}
            } else {
                MessageBox.Show("Für das Produkt \"" + this.cbProduktauswahl.Value + "\" kann kein Angebot erstellt werden!");
            }
        }

        /// <summary>
        /// Owner-Client Daten generieren
        /// </summary>
        /// <param name="offerParameter"></param>
        /// <param name="antragsteller"></param>
        private void generateOwnerClient (OfferParameter offerParameter, Common_Core.Model.SzenarioDaten.Antragsteller antragsteller) {
            // Converts the product's applicant into a Client through CLHelper and stores it as the
            // offer's owner client; the insured client set earlier is left as it is.
            Client ownerClient = CLHelper.generateOwnerClient(antragsteller);
            offerParameter.setOwnerclient(ownerClient);
        }

        /// <summary>
        /// Erzeugt einen Antrag und zeigt den Abrufcode an
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnAntrag_Click(object sender, EventArgs e) {
            // The wait cursor covers only the application fill call, and the cursor is reset
            // before the result is checked.
            this.Cursor = Cursors.WaitCursor;
            // The selected display string is passed to fillAntragBIO as the product key, so it
            // must use the same strings this constructor adds.
            ProposalParameter param = Common.Antragsbefuellung.fillAntragBIO(base.Kunde, (string) this.cbProduktauswahl.Value);
            this.Cursor = Cursors.Default;

            // A null result or an empty retrieval code both count as failure and lead to the same
            // message.
            if (param != null && param.getRetrievalCode().Length > 0) {
                String code = param.getRetrievalCode();
                // The code is put on the clipboard before the modal dialog opens, so it can be
                // pasted while the dialog is shown.
                Clipboard.SetText(code);

                Form antragFrm = new DrateMex.ApplicationFrames.AntragPasswort(code);
                // The dialog is shown modally with this control as owner and receives the same
                // code.
                antragFrm.ShowDialog(this);
            } else {
                MessageBox.Show("Für das Produkt \"" + this.cbProduktauswahl.Value + "\" kann kein Antrag erstellt werden!");
                return;
            }
        }

        /// <summary>
        /// Es wird je nach Produkt die Seite mit den Annahmerichtlinien geöffnet
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnAnnahmerichtlinien_Click(object sender, EventArgs e) {
            Boolean success = true;
            // Starts as "0" and is used only when a branch matched, so the default never reaches
            // the link.
            String syraNorID = "0";
            // Each product string maps to its own download id. The two GFV names get different ids
            // here, although the offer treats them alike.
            if (this.cbProduktauswahl.Value.ToString().Equals("Grundfähigkeitsversicherung")) {
                syraNorID = "48";
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Premium Grundfähigkeitsschutz")) {
                syraNorID = "11289";
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Schwere Krankheiten Vorsorge")) {
                syraNorID = "49";
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz")) {
                syraNorID = "10938";
            } else if (this.cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN")) {
                syraNorID = "10939";
            } else {
                success = false;
            }

            if (success) {
                try {
                    // The id is appended as the query value of the download link. Any exception
                    // from starting the process is caught without a message.
                    Common_UI.Util.ExternProzessStarter.shellStart("https://partner.insurer.example/content/getdownloadlatestversion.jsp?id=" + syraNorID);
                } catch (Exception) {
                }
            } else {
                MessageBox.Show("Für das Produkt \"" + this.cbProduktauswahl.Value + "\" kann keine Annahmerichtlinie abgerufen werden!");
            }
        }

        /// <summary>
        /// Steuert das Visible der Elemente zum Ausdruck
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e) {
            // A negative index, e.g. after typing free text, leaves all visibility as it was.
            if (this.cbProduktauswahl.SelectedIndex >= 0) {
                this.grpAngebot.Visible = true;

                // Only BUS shows the radio buttons and the label text without the risk check note;
                // every other product gets the label text that matches the designer default.
                if (this.cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz")) {
                    this.lblAntragstext.Text = "Antrag online erstellen:";
                    this.rbGesamtausdruck.Visible = true;
                    this.rbKurzausdruck.Visible = true;
                } else {
                    this.lblAntragstext.Text = "Antrag online erstellen (inkl. Risikoprüfung):";
                    this.rbGesamtausdruck.Visible = false;
                    this.rbKurzausdruck.Visible = false;
                }

                // Hiding grpFormulare for RISIKOLEBEN also hides the guideline, document and
                // diagnosis list buttons inside it.
                if (this.cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN")) {
                    this.grpFormulare.Visible = false;
                } else {
                    this.grpFormulare.Visible = true;
                }
            }
        }

        /// <summary>
        /// Infobereich zum Punkt Antragserzeugung
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void infoAntragserzeugung_Click(object sender, EventArgs e) {
            // Only the info box key differs between BUS and all other products; title and heading
            // are the same.
            if (this.cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz")) {
                this.openInfoBox("InfoBioAntragserzeugungBUS", "Antragserzeugung", "Antragserzeugung");
            } else {
                this.openInfoBox("InfoBioAntragserzeugung", "Antragserzeugung", "Antragserzeugung");
            }
        }

        /// <summary>
        /// Es wird je nach Produkt die Seite mit den Antragsunterlagen geöffnet
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnAntragsunterlagen_Click(object sender, EventArgs e) {
            Boolean success = true;
            String syraNorID = "0";
            if (this.cbProduktauswahl.Value.ToString().Equals("Grundfähigkeitsversicherung")) {
                syraNorID = "449";
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Premium Grundfähigkeitsschutz")) {
                // "-1" does not appear in any download link. It selects the branch below that
                // opens a product page instead of the download link with an id.
                syraNorID = "-1";
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Schwere Krankheiten Vorsorge")) {
                syraNorID = "27";
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz")) {
                syraNorID = "10949";
            } else if (this.cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN")) {
                syraNorID = "11030";
            } else {
                success = false;
            }

            if (success) {
                try {
                    // The comparison uses string equality on the value set above, so only the
                    // Premium GFV choice takes this branch.
                    if(syraNorID == "-1") {
                        Common_UI.Util.ExternProzessStarter.shellStart("https://www.insurer.example/as-premium-grundfaehigkeitsschutz");
                    } else {
                        Common_UI.Util.ExternProzessStarter.shellStart("https://partner.insurer.example/content/getdownloadlatestversion.jsp?id=" + syraNorID);
                    }
                } catch (Exception) {
                }
            } else {
                MessageBox.Show("Für das Produkt \"" + this.cbProduktauswahl.Value + "\" können keine Antragsunterlagen abgerufen werden!");
            }
        }

        private void btnAntragsteller_Click(object sender, EventArgs e) {
            Common_Core.Model.SzenarioDaten.Antragsteller antragsteller = null;


            // Picks the applicant of the selected product's part of the scenario, with both GFV
            // names sharing the GFV applicant.
            if (this.cbProduktauswahl.Value.ToString().Equals("Grundfähigkeitsversicherung") || this.cbProduktauswahl.Value.ToString().Equals("Premium Grundfähigkeitsschutz")) {
                antragsteller = szenario.getGFV().getAntragsteller();
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Schwere Krankheiten Vorsorge")) {
                antragsteller = szenario.getSKV().getAntragsteller();
            } else if (this.cbProduktauswahl.Value.ToString().Equals("Berufsunfähigkeitsschutz")) {
                antragsteller = szenario.getBUS().getAntragsteller();
            } else if (this.cbProduktauswahl.Value.ToString().Equals("RISIKOLEBEN")) {
                antragsteller = szenario.getRLS().getAntragsteller();
            }

            // The applicant object is handed to the dialog, and the dialog is shown modally.
            Form frmAntragsteller = new DrateMex.ApplicationFrames.AntragstellerUI(antragsteller, null);
            frmAntragsteller.ShowDialog();
        }

        private void btnDiagnoseliste_Click(object sender, EventArgs e) {
            // Opens the fixed diagnosis list link regardless of the selected product. Its button
            // is reachable only while grpFormulare is visible, so never for RISIKOLEBEN.
            Common_UI.Util.ExternProzessStarter.shellStart("https://www.insurer.example/getdownloadlatestversion/11158");
        }

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose (bool disposing) {
            // Disposes the component container only on explicit disposal and only if it exists;
            // base.Dispose always runs afterwards.
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent () {
            // Two placeholder combo items and one new tab are created here. The constructor clears
            // the items later, while the tab stays and is moved behind the report tab.
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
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
            // Layout of the inherited and new containers is suspended so the many property changes
            // below cause no intermediate layouts. Every container suspended here is resumed at
            // the end of the method.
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
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(19, 309);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            // The key "uTabAngebot" must match the constructor's lookup, which reorders tabs by
            // this key.
            ultraTab1.Key = "uTabAngebot";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Angebot und Antrag";
            // Adds the new tab after the inherited tabs; the constructor later moves it directly
            // after the report tab.
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1});
            // Each call moves a page to child index 0. After the four calls, the front-to-back
            // order is utabReport, utabBeratungsprotokoll, utabTabellen, ultraTabPageControl1.
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.dokumentenAnsicht1);
            // The report page is placed far outside the visible area.
            this.utabReport.Location = new System.Drawing.Point(-10000, -10000);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // Moved to index 0 last, so the viewer ends in front of the print options, contents
            // group and document view button.
            this.utabReport.Controls.SetChildIndex(this.dokumentenAnsicht1, 0);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.pnlAusdruck);
            // pnlAusdruck and grpHinweis both start at (3, 3) on the same page; the constructor
            // makes exactly one of them visible.
            this.ultraTabPageControl1.Controls.Add(this.grpHinweis);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(775, 532);
            // 
            // pnlAusdruck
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
            this.infoAntragserzeugung.Location = new System.Drawing.Point(396, 20);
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
            this.btnAntrag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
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
            // Matches the text the selection handler sets for every product except BUS, so the
            // label is correct before any selection.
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
            this.btnAntragsunterlagen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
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
            this.btnAnnahmerichtlinien.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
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
            this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            // These two items never reach the user when an application context exists, because the
            // constructor clears the list before adding products.
            valueListItem1.DataValue = "GENERATION private";
            valueListItem1.DisplayText = "GENERATION private";
            valueListItem2.DataValue = "GENERATION business";
            valueListItem2.DisplayText = "GENERATION business";
            this.cbProduktauswahl.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2});
            this.cbProduktauswahl.Location = new System.Drawing.Point(140, 0);
            this.cbProduktauswahl.Name = "cbProduktauswahl";
            this.cbProduktauswahl.Size = new System.Drawing.Size(245, 21);
            this.cbProduktauswahl.TabIndex = 80;
            // The handler is named for SelectedIndexChanged but is wired to ValueChanged, so it
            // runs on every value change, including the constructor's selection of index 0.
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
            this.btnAntragsteller.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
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
            this.cmdAngebotErstellen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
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
            // Shown only when the constructor added no product to the combo.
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
            this.btnDiagnoseliste.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            // Placed below the two form buttons inside grpFormulare, so it shares that group's
            // visibility.
            this.btnDiagnoseliste.Location = new System.Drawing.Point(18, 115);
            this.btnDiagnoseliste.Name = "btnDiagnoseliste";
            this.btnDiagnoseliste.Size = new System.Drawing.Size(188, 27);
            this.btnDiagnoseliste.TabIndex = 91;
            this.btnDiagnoseliste.TabStop = false;
            this.btnDiagnoseliste.Tag = "buttonDefault";
            this.btnDiagnoseliste.Text = "Diagnoseliste";
            this.btnDiagnoseliste.Click += new System.EventHandler(this.btnDiagnoseliste_Click);
            // 
            // Auswertung
            // 
            this.Name = "Auswertung";
            // Layouts are resumed without an immediate layout pass, except for utabReport, which
            // gets an explicit PerformLayout after its children were reordered.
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
            // The control's own layout resumes last, after all child containers, so it lays out
            // against their final settings.
            this.ResumeLayout(false);
        }
    }
}
