/*
 * Shows analysis tabs for one pension product (RentenProdukt) and one fund-switch product
 * (KapitalProdukt), letting the user pick either in a combo box. The pick decides which tabs are
 * visible and which of the two "current" fields is set; the other is always nulled. Data reaches a
 * tab's child control only when that tab is selected, through fillTabControl, which runs on every
 * tab change, product pick and radio toggle. RentenProdukt has to be assigned before
 * KapitalProdukt, because the KapitalProdukt setter copies RentenProdukt into the current pension
 * field. Each print button funnels into DruckeAuswahl, which builds a title and a file name and
 * opens a modal document view.
 */
using System;
using System.ComponentModel;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Infragistics.Documents.Report;
using Infragistics.Documents.Report.Section;
using Infragistics.Shared;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using Common_Base.Print;
using Common_Core.UserConfig;
using Common_Base.Application;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    /// <summary>
    /// Control, welches alle Detailanalysen für Fondswechselszenarien beinhaltet.
    /// </summary>
    public partial class DetailAnalysenFondswechel : UIBasisControl
    {
        /// <summary>
        /// Source products supplied by the host; the two "aktueller" fields below hold whichever of
        /// them the combo box currently shows, and at most one of those is non-null after a
        /// selection.
        /// </summary>
        private VersorgungswegRente mRentenProdukt;
        private VersorgungswegFondswechsel mKapitalProdukt;
        /// <summary>
        /// Current pension product; null while the fund-switch product is selected. Most branches
        /// in fillTabControl and DruckeAuswahl use its nullness to choose between the two products.
        /// </summary>
        private VersorgungswegRente aktuellerVersorgungsweg;
        /// <summary>
        /// Current fund-switch product; null while a pension product is selected.
        /// </summary>
        private VersorgungswegFondswechsel aktuellerVersorgungswegKapital;

        /// <summary>
        /// Plain storage with no side effects; it only takes effect when KapitalProdukt is set or
        /// ToggleRadio rebuilds the list.
        /// </summary>
        public VersorgungswegRente RentenProdukt
        {
            get { return mRentenProdukt; }
            set { mRentenProdukt = value; }
        }

        /// <summary>
        /// The attribute keeps the designer from writing this property into designer code, which
        /// matters because its setter reinitializes the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public VersorgungswegFondswechsel KapitalProdukt
        {
            get { return mKapitalProdukt; }
            // Setting the value resets the current selection to the pension product and refills
            // the selected tab. It is the point where the host's input becomes active.
            set
            {
                mKapitalProdukt = value;
                customInitialization();
                fillTabControl();
            }
        }

        /// <summary>
        /// Default caption for the net-return tab; the setter also renames that tab.
        /// </summary>
        private string mLblNettoRenditeProduktText = "Rendite nach Steuer";
        public string LblNettoRenditeProduktText
        {
            get { return mLblNettoRenditeProduktText; }
            set
            {
                mLblNettoRenditeProduktText = value;
                // Tab lookup by key; the key has to match the Key given to the tab in
                // InitializeComponent.
                uTabCrtlAnalyse.Tabs["utabNettorendite"].Text = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Second caption part; it is only stored here and reaches nettoRendite1 on the next
        /// fillTabControl while the net-return tab is selected.
        /// </summary>
        private string mLblNettoRenditeProduktText2 = " (und ggf. Sozialversicherung)";
        public string LblNettoRenditeProduktText2
        {
            get { return mLblNettoRenditeProduktText2; }
            set
            {
                mLblNettoRenditeProduktText2 = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gates the health/long-term-care notice on the benefit-phase tab; when false,
        /// fillTabControl always hides lblKVVersicherung.
        /// </summary>
        private bool mShowRentenLeistungsphaseTextKV;
        public bool ShowRentenLeistungsphaseTextKV
        {
            get { return mShowRentenLeistungsphaseTextKV; }
            set { mShowRentenLeistungsphaseTextKV = value; }
        }

        private bool mShowJahreswerte;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool ShowJahreswerte
        {
            get { return mShowJahreswerte; }
            set { mShowJahreswerte = value; }
        }

        private VIPA mShowVIPA;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public VIPA ShowVIPA
        {
            get { return mShowVIPA; }
            set { mShowVIPA = value; }
        }

        public DetailAnalysenFondswechel()
        {
            InitializeComponent();
            setVisualStyle();
        }

        /// <summary>
        /// Setzen benötigter Parameter.
        /// </summary>
        private void customInitialization()
        {
            // Skipped in the designer, where no products or customer data exist.
            if (DesignMode)
                return;

            // Produktauswahl
            cbProduktauswahl.DisplayMember = "Value";
            // Matches the KeyValuePairJN entries built in ToggleRadio: the product name is
            // displayed and the product object itself becomes the combo Value.
            cbProduktauswahl.ValueMember = "Key";

            // aktuelle Produkte initalisieren
            // Rentenprodukt
            aktuellerVersorgungsweg = RentenProdukt;
            // Kapitalprodukt
            aktuellerVersorgungswegKapital = null;

            // At this point the pension product is current and the fund-switch one is not, so on
            // Load ToggleRadio starts with the pension product whenever RentenProdukt is non-null.
            setVisualStyle();
            this.Refresh();
        }

        /// <summary>
        /// Befüllen des TabControls.
        /// </summary>
        private void fillTabControl()
        {
            // Nothing is pushed when no tab is selected; only the selected tab's control receives
            // data, so hidden tabs keep stale values until they are selected.
            if (uTabCrtlAnalyse.SelectedTab == null)
                return;
            // Angespartes Kapital Rentenprodukt
            if (uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Selected)
            {
                // Each branch below hands the current products to exactly one child control; the
                // else-if chain means only the first selected key matches.
                angespartesKapital1.Versorgungsweg = aktuellerVersorgungsweg;
            }
            // Angespartes Kapital Kapitalprodukt
            else if (uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Selected)
            {
                // The child control receives the fund-switch product, which is null while a
                // pension product is current.
                angespartesKapitalKapitalWerte1.VersorgungswegFondswechsel = aktuellerVersorgungswegKapital;
            }
            // Angespartes Kapital Kapitalprodukt
            else if (uTabCrtlAnalyse.Tabs["utabAngespartesKapitalPrivateRenteKapital"].Selected)
            {
                // The direct cast throws if the current pension product is not a
                // VersorgungswegKlassischeRenteKapital; a null value passes through. The selection
                // handler shows this tab only for the BETRIEBLICHE_RENTE_KAPITAL rent type.
                angespartesKapitalKapitalWerte2.VersorgungswegRenteKapital = (VersorgungswegKlassischeRenteKapital)aktuellerVersorgungsweg;
            }
            // Ansparphase
            else if (uTabCrtlAnalyse.Tabs["utabAnsparphase"].Selected)
            {
                beitraegeAnsparphase1.Versorgungsweg = aktuellerVersorgungsweg;
                // Single-premium mode forces yearly values only and sets
                // LocationFoerderQuoteOriginal; switching back clears OnlyJahreswerte but leaves
                // LocationFoerderQuoteOriginal as it was.
                if (rdbEinmalbeitrag.Checked)
                {
                    beitraegeAnsparphase1.LocationFoerderQuoteOriginal = true;
                    beitraegeAnsparphase1.OnlyJahreswerte = true;
                }
                else
                {
                    beitraegeAnsparphase1.OnlyJahreswerte = false;
                }
            }
            // Steuern Ansparphase
            else if (uTabCrtlAnalyse.Tabs["utabSteuernAnsparphase"].Selected)
            {
                // Only the fund-switch product goes to the tax tab; the selection handler hides
                // this tab for pension products.
                steuernAnsparphase1.VersorgungswegFondswechsel = aktuellerVersorgungswegKapital;
            }
            // Leistungsphase
            else if (uTabCrtlAnalyse.Tabs["utabRentenLeistungsphase"].Selected)
            {
                // Both products are passed; one of them is null, depending on the current
                // selection.
                rentenLeistungsphase1.Versorgungsweg = aktuellerVersorgungsweg;
                rentenLeistungsphase1.VersorgungswegFondswechsel = aktuellerVersorgungswegKapital;

                if (ShowRentenLeistungsphaseTextKV)
                {
                    // The social-insurance input is always built for VIPA.VP, using the year of
                    // that person's retirement start date, regardless of which product is current.
                    IInputSozialversicherung svinput = new InputSozialversicherung(Kunde, VIPA.VP, Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear());
                    VersicherungsstatusGKVPV versicherungsstatus = svinput.getInputGKV().getVersicherungsstatus();

                    // Both product branches apply the same rule: show the notice only when the
                    // status is KVPFLICHTIG. With no current product the notice stays hidden.
                    if (aktuellerVersorgungsweg != null)
                    {
                        if (versicherungsstatus == VersicherungsstatusGKVPV.KVPFLICHTIG)
                        {
                            lblKVVersicherung.Visible = true;
                        }
                        else
                        {
                            lblKVVersicherung.Visible = false;
                        }
                    }
                    else if (aktuellerVersorgungswegKapital != null)
                    {
                        if (versicherungsstatus == VersicherungsstatusGKVPV.KVPFLICHTIG)
                        {
                            lblKVVersicherung.Visible = true;
                        }
                        else
                        {
                            lblKVVersicherung.Visible = false;
                        }
                    }
                    else
                    {
                        lblKVVersicherung.Visible = false;
                    }
                }
                else
                {
                    lblKVVersicherung.Visible = false;
                }
                // The info button is re-evaluated each time this tab is filled, so changes to the
                // customer's data show on the next visit to the tab.
                setBtnDetailInfoKVPV();
            }
            // Nettorendite
            else if (uTabCrtlAnalyse.Tabs["utabNettorendite"].Selected)
            {
                // The captions are passed along with the products so the child control shows the
                // texts set through the two LblNettoRendite properties.
                nettoRendite1.Versorgungsweg = aktuellerVersorgungsweg;
                nettoRendite1.VersorgungswegFondswechsel = aktuellerVersorgungswegKapital;
                nettoRendite1.LblNettoRenditeProduktText = LblNettoRenditeProduktText;
                nettoRendite1.LblNettoRenditeProduktText2 = LblNettoRenditeProduktText2;
            }
            // Wirkungsgrad
            else if (uTabCrtlAnalyse.Tabs["utabWirkungsgrad"].Selected)
            {
                wirkungsgrad1.Versorgungsweg = aktuellerVersorgungsweg;
                wirkungsgrad1.VersorgungswegFondswechsel = aktuellerVersorgungswegKapital;
            }

            //wenn die entsprechende Einstellung gesetzt worden ist, ist der Test wenig nötig. Im Folgenden werden die textlichen Veränderungen
            //aber auch noch auf die anderen Tabs ausgeweitet
            if (ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().isBeruecksichtigungRenteBeiFreiwilligKrankenversichert())
            {
                // Runs after the tab branches, so with this application setting lblKVVersicherung
                // ends hidden whatever the benefit-phase branch decided.
                this.lblKVVersicherung.Visible = false;
            }
        }

        /// <summary>
        /// Anzeigen Button DetailInfo KV/PV.
        /// Für Person wird der Button angezeigt wenn Renteneinkommen SV pflichtig ist.
        /// </summary>
        private void setBtnDetailInfoKVPV()
        {
            // Hidden by default: the button stays hidden while a fund-switch product is current or
            // when the configuration turns detail info buttons off.
            btnDetailInfoKVPV.Visible = false;
            if (aktuellerVersorgungsweg != null &&
                ConfigManager.getInstance().getApplicationSettings().isHatDetailInfoButtons())
            {
                // Either spouse is enough: VP is always checked, and EP only when the customer is
                // married; the button never gets hidden again once one check succeeds.
                if (isRenteSVPflichtig(VIPA.VP))
                {
                    btnDetailInfoKVPV.Visible = true;
                }

                if (Kunde.isVerheiratet()
                    && isRenteSVPflichtig(VIPA.EP))
                {
                    btnDetailInfoKVPV.Visible = true;
                }
            }
        }

        /// <summary>
        /// Prüfen ob für Person Rente SV pflichtig ist.
        /// </summary>
        /// <returns>Wenn Rente SV pflichtig -> true, ansonsten false.</returns>
        private bool isRenteSVPflichtig(VIPA vipa)
        {
            // Returns false for anyone whose health insurance status is not GESETZLICH. Relies on
            // aktuellerVersorgungsweg being non-null, which setBtnDetailInfoKVPV checks first.
            bool erg = false;

            // Status of the given person, VP or EP, from the customer's social-insurance data.
            Krankenversicherung kvstatus = Kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung();
            if (kvstatus == Krankenversicherung.GESETZLICH)
            {
                // These five rent types count as liable directly for statutory insurance; any
                // other type falls to the application setting and the computed insurance status
                // below.
                if (aktuellerVersorgungsweg.getRententyp() == Rententyp.GESETZLICHE_RENTE
                    || aktuellerVersorgungsweg.getRententyp() == Rententyp.ANDERE_KASSEN
                    || aktuellerVersorgungsweg.getRententyp() == Rententyp.KV_REGIERUNGSKASSEN
                    || aktuellerVersorgungsweg.getRententyp() == Rententyp.PKV_KLASSISCHE_RENTE
                    || aktuellerVersorgungsweg.getRententyp() == Rententyp.PKV_DYNAMISCHE_RENTE)
                {
                    erg = true;
                }
                else
                {
                    // The input is built for the given person and that person's retirement start
                    // year, unlike the VP-only check in fillTabControl.
                    IInputSozialversicherung svinput = new InputSozialversicherung(Kunde, vipa, Kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear());
                    VersicherungsstatusGKVPV versicherungsstatus = svinput.getInputGKV().getVersicherungsstatus();

                    // For other rent types, liability is reported only when the application
                    // setting is on and the computed status is KVPFLICHTIG; with the setting off
                    // the result stays false.
                    if (ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().isBeruecksichtigungRenteBeiFreiwilligKrankenversichert())
                    {
                        if (Kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH
                            && versicherungsstatus == VersicherungsstatusGKVPV.KVPFLICHTIG)
                        {
                            erg = true;
                        }
                    }
                }
            }

            return erg;
        }

        #region ----- Drucken -----

        private void btnNettorenditeDrucken_Click(object sender, EventArgs e)
        {
            // Every print button maps to one AuswahlDetailAnalysen value; the designer also wires
            // the tax tab's print button to the Ansparphase handler.
            DruckeAuswahl(AuswahlDetailAnalysen.DRUCKE_NETTORENDITE);
        }

        private void btnRentenLeistungsphaseDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(AuswahlDetailAnalysen.DRUCKE_LEISTUNGSPHASE);
        }

        private void btnAngespartesKapitalDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(AuswahlDetailAnalysen.DRUCKE_KAPITAL);
        }

        private void btnBeitraegeAnsparphaseDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(AuswahlDetailAnalysen.DRUCKE_ANSPARPHASE);
        }

        /// <summary>
        /// Builds a title, a file name and a report generator for the chosen analysis, taking the
        /// pension product when one is current and the fund-switch product otherwise, then shows
        /// the document modally. Each else branch dereferences aktuellerVersorgungswegKapital, so
        /// one of the two products has to be current.
        /// </summary>
        private void DruckeAuswahl(AuswahlDetailAnalysen auswahl)
        {
            // Set only in the Ansparphase, Leistungsphase and Nettorendite cases; the other cases
            // pass false to the generator.
            bool monatswerte;

            string Filename = String.Empty;

            string title;

            DokumentenAnsichtDOC docAnsicht = null;

            // Taken from the radio button once up front, so every case passes the single-premium
            // flag even where it is not reassigned.
            bool einmalbeitrag = false;
            if (rdbEinmalbeitrag.Checked)
                einmalbeitrag = true;

            switch (auswahl)
            {
                // DRUCKE_KAPITAL comes from two buttons, the pension capital tab and the
                // fund-switch button on the capital-values tab; the pension button on the
                // PrivateRenteKapital tab is also wired to this handler.
                case AuswahlDetailAnalysen.DRUCKE_KAPITAL:
                    if (aktuellerVersorgungsweg != null)
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_AngespartesKapital";
                        title = "Angespartes Kapital " + aktuellerVersorgungsweg.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                            einmalbeitrag = true;
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungsweg, auswahl, false, einmalbeitrag), true, false);
                    }
                    else
                    {
                        // The fund-switch file name uses getProduktDruckName while the title uses
                        // getProdukt.
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProduktDruckName() + "_AngespartesKapital";
                        title = "Angespartes Kapital " + aktuellerVersorgungswegKapital.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        // Unlike the other fund-switch branches, the report takes its product from
                        // angespartesKapitalKapitalWerte1.VersorgungswegKapital rather than from
                        // aktuellerVersorgungswegKapital.
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(angespartesKapitalKapitalWerte1.VersorgungswegKapital, auswahl, false, einmalbeitrag), true, false);

                    }
                    break;

                // Used by the plain print button on the capital-values tab and by
                // btnAngespartesKaptialPrivateRenteDrucken; it differs from DRUCKE_KAPITAL only in
                // the selection value passed to the generator and in the fund-switch product
                // source.
                case AuswahlDetailAnalysen.DRUCKE_KAPITAL_VIA_KAPITAL:
                    if (aktuellerVersorgungsweg != null)
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_AngespartesKapital";
                        title = "Angespartes Kapital " + aktuellerVersorgungsweg.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                            einmalbeitrag = true;
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungsweg, auswahl, false, einmalbeitrag), true, false);
                    }
                    else
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProduktDruckName() + "_AngespartesKapital";
                        title = "Angespartes Kapital " + aktuellerVersorgungswegKapital.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungswegKapital, auswahl, false, einmalbeitrag), true, false);

                    }
                    break;

                case AuswahlDetailAnalysen.DRUCKE_ANSPARPHASE:
                    // Reads the monthly/yearly choice from the Ansparphase control even when the
                    // print comes from the tax tab.
                    monatswerte = beitraegeAnsparphase1.getMonatswerte();
                    if (aktuellerVersorgungsweg != null)
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_Ansparphase";
                        title = "Beiträge Ansparphase " + aktuellerVersorgungsweg.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungsweg, auswahl, monatswerte, einmalbeitrag), true, false);
                    }
                    else
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProduktDruckName() + "_Ansparphase";
                        // With a fund-switch product current this print comes from the tax tab, so
                        // it is titled "Steuern Ansparphase" but still uses the "_Ansparphase"
                        // file suffix.
                        title = "Steuern Ansparphase " + aktuellerVersorgungswegKapital.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungswegKapital, auswahl, monatswerte, einmalbeitrag), true, false);
                    }
                    break;

                case AuswahlDetailAnalysen.DRUCKE_LEISTUNGSPHASE:
                    // Monthly flag taken from the benefit-phase control as it currently stands.
                    monatswerte = rentenLeistungsphase1.Monatswerte;
                    if (aktuellerVersorgungsweg != null)
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_Leistungsphase";
                        title = "Renten Leistungsphase " + aktuellerVersorgungsweg.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungsweg, auswahl, monatswerte, einmalbeitrag), true, false);
                    }
                    else
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProduktDruckName() + "_Leistungsphase";
                        title = "Renten Leistungsphase " + aktuellerVersorgungswegKapital.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungswegKapital, auswahl, monatswerte, einmalbeitrag), true, false);
                    }
                    break;

                case AuswahlDetailAnalysen.DRUCKE_NETTORENDITE:
                    // Monthly flag taken from the net-return control.
                    monatswerte = nettoRendite1.Monatswerte;
                    if (aktuellerVersorgungsweg != null)
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_Rendite_nach_Steuer";
                        title = "Rendite nach Steuer " + aktuellerVersorgungsweg.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungsweg, auswahl, monatswerte, einmalbeitrag), true, false);
                    }
                    else
                    {
                        // Here and in the Wirkungsgrad case, the fund-switch file name uses
                        // getProdukt instead of getProduktDruckName.
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProdukt() + "_Rendite_nach_Steuer";
                        title = "Rendite nach Steuer " + aktuellerVersorgungswegKapital.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungswegKapital, auswahl, monatswerte, einmalbeitrag), true, false);
                    }
                    break;

                case AuswahlDetailAnalysen.DRUCKE_WIRKUNGSGRAD:
                    // Efficiency prints always pass false for monthly values.
                    if (aktuellerVersorgungsweg != null)
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_Wirkungsgrad";
                        title = "Wirkungsgrad " + aktuellerVersorgungsweg.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungsweg, auswahl, false, einmalbeitrag), true, false);
                    }
                    else
                    {
                        Filename = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProdukt() + "_Wirkungsgrad";
                        title = "Wirkungsgrad " + aktuellerVersorgungswegKapital.getProdukt();
                        if (rdbEinmalbeitrag.Checked)
                        {
                            title = title + " Einmalbeitrag";
                        }
                        docAnsicht = new DokumentenAnsichtDOC(title, new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(aktuellerVersorgungswegKapital, auswahl, false, einmalbeitrag), true, false);
                    }
                    break;
            }

            // Deckblatt auf der Basis der Benutzereinstellungen setzen.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            // Grafikfarben
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

            // Reached when the selection matched no case; the print settings above have already
            // been applied by then.
            if (docAnsicht == null)
                return;

            // Example: DRUCKE_ANSPARPHASE for a pension product with Einmalbeitrag checked gives
            // "<Name>_<Vorname>_<Produkt>_Ansparphase_Einmalbeitrag_<Berechnungsdatum>", the last
            // part being the short date string of the calculation date.
            if (rdbEinmalbeitrag.Checked)
            {
                Filename += "_Einmalbeitrag";
            }

            Filename = Filename + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            docAnsicht.DocumentName = Filename;
            // Modal with this control as owner, so the caller stays blocked until the document
            // view closes.
            docAnsicht.ShowDialog(this);
        }
        #endregion

        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Wired to the combo's ValueChanged; the value's runtime type decides between pension
            // mode and fund-switch mode.
            if (DesignMode)
                return;
            if (cbProduktauswahl.Value is VersorgungswegRente)
            {
                // Selecting a pension product clears the fund-switch field, keeping only one
                // product current.
                aktuellerVersorgungsweg = (VersorgungswegRente)cbProduktauswahl.Value;
                aktuellerVersorgungswegKapital = null;

                // switch Tab visible
                uTabCrtlAnalyse.Tabs["utabAngespartesKapitalPrivateRenteKapital"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabSteuernAnsparphase"].Visible = false;

                // A capital-type company pension gets only the PrivateRenteKapital and Ansparphase
                // tabs; the tax print button is made visible even though the tax tab is hidden.
                if (aktuellerVersorgungsweg.getRententyp() == Rententyp.BETRIEBLICHE_RENTE_KAPITAL)
                {
                    uTabCrtlAnalyse.Tabs["utabRentenLeistungsphase"].Visible = false;
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Visible = false;
                    uTabCrtlAnalyse.Tabs["utabNettorendite"].Visible = false;
                    uTabCrtlAnalyse.Tabs["utabWirkungsgrad"].Visible = false;
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapitalPrivateRenteKapital"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapitalPrivateRenteKapital"].Selected = true;
                    btnSteuerenAnsparphaseDrucken.Visible = true;
                }
                else
                {
                    uTabCrtlAnalyse.Tabs["utabRentenLeistungsphase"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabNettorendite"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabWirkungsgrad"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Visible = true;
                    // Selecting a tab here keeps the selection off hidden tabs, so fillTabControl
                    // at the end fills a visible one.
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Selected = true;
                    btnSteuerenAnsparphaseDrucken.Visible = false;
                }
                uTabCrtlAnalyse.Tabs["utabAnsparphase"].Visible = true;
                btnBeitraegeAnsparphaseDrucken.Visible = true;

                btnAngespartesKaptialKapitalwerteDrucken.Visible = false;
            }
            else
            {
                // Any non-pension value is cast to VersorgungswegFondswechsel; a value of another
                // type would throw here.
                aktuellerVersorgungswegKapital = (VersorgungswegFondswechsel)cbProduktauswahl.Value;
                aktuellerVersorgungsweg = null;

                // switch Tab visible
                uTabCrtlAnalyse.Tabs["utabAnsparphase"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabAngespartesKapitalPrivateRenteKapital"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabRentenLeistungsphase"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabNettorendite"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabWirkungsgrad"].Visible = false;

                uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Visible = true;
                uTabCrtlAnalyse.Tabs["utabSteuernAnsparphase"].Visible = true;

                // Reads RentenProdukt, which has to be non-null in fund-switch mode. Unless the
                // pension is a capital-type company pension, the benefit, net-return and
                // efficiency tabs are shown so both products can be compared.
                if (RentenProdukt.getRententyp() != Rententyp.BETRIEBLICHE_RENTE_KAPITAL) // komplettes Kapitalszenario --> Kunde Hat rente und mache double werte
                {
                    uTabCrtlAnalyse.Tabs["utabRentenLeistungsphase"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabNettorendite"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabWirkungsgrad"].Visible = true;
                }

                uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Selected = true;

                btnBeitraegeAnsparphaseDrucken.Visible = false;

                btnAngespartesKaptialKapitalwerteDrucken.Visible = true;
                btnSteuerenAnsparphaseDrucken.Visible = true;
            }
            // Called explicitly so the newly selected tab receives the new product, rather than
            // relying on the tab-change event alone.
            fillTabControl();
        }

        /// <summary>
        /// Rebuilds the combo list from the two source products and re-selects the same kind of
        /// product that was current. Example: with RentenProdukt set, customInitialization made it
        /// current, so the list has the pension product first and it stays selected; with
        /// RentenProdukt null the fund-switch product becomes current.
        /// </summary>
        private void ToggleRadio()
        {
            // At most two entries, pension first; a null product is left out.
            IListJN<KeyValuePairJN<object, string>> theData = new ListJN<KeyValuePairJN<object, string>>();

            if (RentenProdukt != null)
            {
                theData.add(new KeyValuePairJN<object, string>(RentenProdukt, RentenProdukt.getProdukt()));
            }

            if (KapitalProdukt != null)
            {
                theData.add(new KeyValuePairJN<object, string>(KapitalProdukt, KapitalProdukt.getProdukt()));
            }

            // Replacing the data source drops the old selection, which is why the current product
            // is re-assigned to Value below.
            cbProduktauswahl.DataSource = theData;

            // Only the kind of product is preserved; the field is reloaded from the source
            // properties, so replaced products take effect.
            if (aktuellerVersorgungsweg != null)
            {
                aktuellerVersorgungsweg = RentenProdukt;
                aktuellerVersorgungswegKapital = null;
            }
            else
            {
                aktuellerVersorgungsweg = null;
                aktuellerVersorgungswegKapital = KapitalProdukt;
            }

            // Assigning Value selects the matching entry; the tab visibility itself is set in
            // cbProduktauswahl_SelectedIndexChanged, which the designer wires to ValueChanged.
            if (aktuellerVersorgungsweg != null)
                cbProduktauswahl.Value = aktuellerVersorgungsweg;
            else
                cbProduktauswahl.Value = aktuellerVersorgungswegKapital;

            fillTabControl();
        }

        private void DetailAnalysen_Load(object sender, EventArgs e)
        {
            // In the designer no products exist, so the list is not built there.
            if (!DesignMode)
                ToggleRadio();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The three analysis controls are disposed explicitly before the base class runs its
            // own disposal.
            if (disposing)
            {
                beitraegeAnsparphase1.Dispose();
                rentenLeistungsphase1.Dispose();
                steuernAnsparphase1.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Both radio buttons share one container, so a switch raises CheckedChanged on the one
        /// unchecked and the one checked, and ToggleRadio runs twice.
        /// </summary>
        private void rdbSparplan_CheckedChanged(object sender, EventArgs e)
        {
            ToggleRadio();
        }

        private void rdbEinmalbeitrag_CheckedChanged(object sender, EventArgs e)
        {
            ToggleRadio();
        }

        #region ----- Drucken (Gegenüberstellungen einzeln Private Rente) -----

        private void btnWirkungsgradDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(AuswahlDetailAnalysen.DRUCKE_WIRKUNGSGRAD);
        }

        /// <summary>
        /// Fund-switch print on the capital-values tab; it shares DRUCKE_KAPITAL with the pension
        /// capital tab.
        /// </summary>
        private void btnAngespartesKaptialKapitalwerteDruckenFondswechsel_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(AuswahlDetailAnalysen.DRUCKE_KAPITAL);
        }

        private void btnAngespartesKaptialKapitalwerteDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(AuswahlDetailAnalysen.DRUCKE_KAPITAL_VIA_KAPITAL);
        }

        /// <summary>
        /// Despite the name, the designer attaches this handler to
        /// btnAngespartesKaptialPrivateRenteDrucken, while the Teil1 button uses the DRUCKE_KAPITAL
        /// handler.
        /// </summary>
        private void btnAngespartesKaptialPrivateRenteDruckenTeil1_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(AuswahlDetailAnalysen.DRUCKE_KAPITAL_VIA_KAPITAL);
        }

        #endregion

        private void btnDetailInfoKVPV_Click_1(object sender, EventArgs e)
        {
            // Opens a modal info box, 700 wide, with the content key and two caption texts given
            // here; it has no owner window.
            new HTMLInfoBox("UeberblickKVPVBeitraegeAufBetrieblichePrivateRenten", "Kranken-/Pflegeversicherungsbeiträge auf betriebliche und private Renten", "Informationen zu Kranken-/Pflegeversicherungsbeiträge auf betriebliche und private Renten", 700).ShowDialog();
        }

        /// <summary>
        /// Any tab change, whether by the user or by the selection handler setting Selected,
        /// refills the newly selected tab.
        /// </summary>
        private void uTabCrtlAnalyse_SelectedTabChanged(object sender, Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs e)
        {
            fillTabControl();
        }
    }
}
