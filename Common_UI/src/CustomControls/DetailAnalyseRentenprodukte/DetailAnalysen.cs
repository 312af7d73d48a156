/*
 * Shows a tabbed detail analysis for either a pension route (VersorgungswegRente) or a capital
 * route (VersorgungswegKapital), picked from lists the caller assigns. Assigning a list runs
 * customInitialization, which lays out the header and sets the radio buttons, then fillTabControl,
 * which hands the current route only to the control on the selected tab. The radio handlers and
 * Load run ToggleRadio, which rebinds the product combo, picks the first product, swaps the
 * kind-specific tabs and refills. The combo and tab-change handlers refill too. The two
 * current-route fields are shared by all of these, and choosing one kind sets the other route to
 * null. Print buttons funnel into DruckeAuswahl.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using Infragistics.Win.UltraWinEditors;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;
using Common_Base.Print;
using Common_UI.ButtonControls;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    public partial class DetailAnalysen : UIBasisControl
    {
        #region Attribute
        // Versorgungsweg für das aktuell angezeigte Rentenprodukt
        private VersorgungswegRente aktuellerVersorgungsweg;

        // Versorgungsweg für das aktuell angezeigte Kapitalprodukt
        private VersorgungswegKapital aktuellerVersorgungswegKapital;

        // Rentenprodukte, die im Wechsel angezeigt werden
        private IListJN<VersorgungswegRente> rentenProdukte = new ListJN<VersorgungswegRente>();


        // Kapitalprodukte, die im Wechsel angezeigt werden
        private IListJN<VersorgungswegKapital> kapitalProdukte = new ListJN<VersorgungswegKapital>();

        /// <summary>
        /// Anzeige der Jahreswerte in Detailanalysen
        /// </summary>
        private bool showJahreswerte;

        // Gibt an, ob nur Jahreswerte angezeigt werden sollen
        private bool onlyJahreswerte;

        // Welcher Ausgangswert wird angezeigt (VIPA)
        private VIPA showVIPA;

        // Kapitalstart anzeigen
        private bool showKapitalStart;

        // Angespartes Kapital wird angezeigt
        private bool showAnlageKapital = true;

        // Rensenleistungsphase wird angezeigt
        private bool showRentenLeistungsphase = true;

        // Nettorendite wird angezeigt
        private bool showNettorendite = true;

        // Wirkungsgrad wird angezeigt
        private bool showWirkungsgrad = false;

        // Text der im Tab Nettorendite angezeigt wird.
        private string lblNettoRenditeProduktText = "Rendite nach Steuer";

        // Text2 der im Tab Nettorendite angezeigt wird.
        private string lblNettoRenditeProduktText2 = " (und Sozialversicherung)";

        // Druckbuttons werden angezeigt
        private bool showPrintButtons = true;

        // Opion "Betrackchete Produkt" wird angezeigt
        private bool showLabelBasisrente = true;




        /// <summary>
        /// Anzeige der Erträgen in den Tabellenblättern
        /// </summary>
        private bool showErtraege = true;

        #endregion Attribute

        #region Constructors and Destructors

        /// <summary>
        /// Konstruktor
        /// </summary>
        public DetailAnalysen()
        {
            // Builds the seven tab pages and wires every event handler below, so it has to run
            // before any property setter touches uTabCrtlAnalyse.Tabs or the buttons.
            InitializeComponent();

            // Without an application context the visual style is not applied here;
            // uTabCrtlAnalyse_SelectedTabChanged makes the same check before refilling.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            setVisualStyle();
        }

        #endregion Constructors and Destructors

        #region Methods

        /// <summary>
        /// Setzt die Liste der Rentenprodukte
        /// </summary>
        /// <value>The rentenprodukte.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public IListJN<VersorgungswegRente> RentenProdukte
        {
            get
            {
                // Returns the live list; nothing observes it, so changes made through this
                // reference take effect only when the setter is called again.
                return rentenProdukte;
            }
            set
            {
                // A null assignment is ignored and the previous list stays. Any other value, even
                // an empty list, reruns the layout and the refill. When both lists are set, the
                // first setter runs customInitialization while the other list still holds its
                // earlier content, and the second setter then redoes the layout with both.
                if (value != null)
                {
                    rentenProdukte = value;
                    customInitialization();
                    fillTabControl();
                }
            }
        }

        /// <summary>
        /// Setzt die Liste der Kapitalprodukte
        /// </summary>
        /// <value>The kapitalprodukte.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public IListJN<VersorgungswegKapital> KapitalProdukte
        {
            get
            {
                return kapitalProdukte;
            }
            set
            {
                // Unlike RentenProdukte, null is not just ignored: the field keeps its old list,
                // but the Renten/Kapital radio panel is hidden, and
                // pnlProduktauswahl_VisibleChanged then moves the combo to the panel's position.
                if (value != null)
                {
                    kapitalProdukte = value;
                    customInitialization();
                    fillTabControl();
                }
                else
                {
                    pnlProduktauswahl.Visible = false;
                }
            }
        }

        /// <summary>
        /// Setzt die Anzeige, dass alle Arbeitstabellen Monatswerte enthalten sollen.
        /// </summary>
        /// <value><c>true</c> if [only jahreswerte]; otherwise, <c>false</c>.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool OnlyJahreswerte
        {
            get
            {
                return onlyJahreswerte;
            }
            set
            {
                // Only stored here; beitraegeAnsparphase1, rentenLeistungsphase1 and nettoRendite1
                // get it on the next fillTabControl for the selected tab, so set it before the
                // lists or expect it to apply on the next refill.
                onlyJahreswerte = value;
            }
        }

        /// <summary>
        /// Setzt de Produktname.
        /// </summary>
        /// <value><c>Text</c></value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public string LblNettoRenditeProduktText
        {
            get
            {
                return lblNettoRenditeProduktText;
            }
            set
            {
                // The same text becomes the Nettorendite tab caption, is passed to nettoRendite1
                // on refill, and forms the suffix of the printed document name and the start of
                // its title in DruckeAuswahl.
                lblNettoRenditeProduktText = value;
                // Tabs are looked up by the keys given in InitializeComponent, so renaming a tab
                // key breaks this and every other lookup by string in this control.
                uTabCrtlAnalyse.Tabs["utabNettorendite"].Text = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Setzt de Produktname.
        /// </summary>
        /// <value><c>Text</c></value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public string LblNettoRenditeProduktText2
        {
            get
            {
                return lblNettoRenditeProduktText2;
            }
            set
            {
                // Unlike the first text, this one does not change the tab caption; nettoRendite1
                // receives it only on a refill while the Nettorendite tab is selected.
                lblNettoRenditeProduktText2 = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Setzt de Produktname.
        /// </summary>
        /// <value><c>true</c> Anzeige.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowLabelBasisrente
        {
            get
            {
                return showLabelBasisrente;
            }
            set
            {
                // Forwarded to angespartesKapital1 only when its tab is selected during
                // fillTabControl; the Refresh alone does not pass it on.
                showLabelBasisrente = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Setz die Anzeige der Sparphase ein-/ausschalten.
        /// </summary>
        /// <value><c>true</c> Anzeige.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowAnlageKapital
        {
            get
            {
                return showAnlageKapital;
            }
            set
            {
                showAnlageKapital = value;
                // Hiding removes both capital tabs, the pension one and the capital-value one.
                // Showing restores only the pension one, because the capital-value tab belongs to
                // Kapital mode, where ToggleRadio shows it. ToggleRadio also reads this flag to
                // pick the start tab in Rente mode.
                if (!showAnlageKapital)
                {
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Visible = false;
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Visible = false;
                }
                else
                {
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Visible = true;
                }
                setVisualStyle();
            }
        }

        /// <summary>
        /// Setz die Anzeige der Rentenphase ein-/ausschalten.
        /// </summary>
        /// <value><c>true</c> Anzeige.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowRentenLeistungsphase
        {
            get
            {
                return showRentenLeistungsphase;
            }
            set
            {
                showRentenLeistungsphase = value;
                // ToggleRadio never touches this tab, so the visibility set here holds across
                // switches between Rente and Kapital mode.
                uTabCrtlAnalyse.Tabs["utabRentenLeistungsphase"].Visible = showRentenLeistungsphase;
                setVisualStyle();
            }
        }

        /// <summary>
        /// Setz die Anzeige der Nettorendite ein-/ausschalten.
        /// </summary>
        /// <value><c>true</c> Anzeige.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowNettorendite
        {
            get
            {
                return showNettorendite;
            }
            set
            {
                showNettorendite = value;
                // Like the Leistungsphase tab, ToggleRadio leaves this one alone, so the value set
                // here survives kind switches.
                uTabCrtlAnalyse.Tabs["utabNettorendite"].Visible = showNettorendite;
                setVisualStyle();
            }
        }

        /// <summary>
        /// Setzt die Anzeige der Wirkungsgrades ein-/ausschalten.
        /// </summary>
        /// <value><c>true</c> Anzeige.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowWirkungsgrad
        {
            get
            {
                return showWirkungsgrad;
            }
            set
            {
                showWirkungsgrad = value;
                // Also untouched by ToggleRadio, so this visibility stays as set when the kind
                // changes.
                uTabCrtlAnalyse.Tabs["utabWirkungsgrad"].Visible = showWirkungsgrad;
                setVisualStyle();
            }
        }

        /// <summary>
        /// Setzt de Sichtbarkeit der Druckbutons.
        /// </summary>
        /// <value><c>showPrintButtons</c></value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowPrintButtons
        {
            get
            {
                return showPrintButtons;
            }
            set
            {
                // Covers six of the print buttons. ToggleRadio later sets the contributions,
                // capital-value and taxes buttons again by mode; in Kapital mode the capital-value
                // and taxes buttons are shown regardless of this flag.
                showPrintButtons = value;
                btnAngespartesKapitalDrucken.Visible = showPrintButtons;
                btnBeitraegeAnsparphaseDrucken.Visible = showPrintButtons;
                btnRentenLeistungsphaseDrucken.Visible = showPrintButtons;
                btnNettorenditeDrucken.Visible = showPrintButtons;
                btnAngespartesKaptialKapitalwerteDrucken.Visible = showPrintButtons;
                btnWirkungsgradDrucken.Visible = showPrintButtons;
                this.Refresh();
            }
        }

        /// <summary>
        /// Setzt die Anzeige, dass die Zahlen als Monatswerte angezeigt werden sollen
        /// </summary>
        /// <value><c>true</c> uses MonatsWerte.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowJahreswerte
        {
            get
            {
                return showJahreswerte;
            }
            set
            {
                showJahreswerte = value;
            }
        }

        /// <summary>
        /// Setzt den anzuzeigenden VIPA (normal ist die Jahresgröße)
        /// </summary>
        /// <value>The show VIPA.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public VIPA ShowVIPA
        {
            get
            {
                return showVIPA;
            }
            set
            {
                showVIPA = value;
            }
        }

        /// <summary>
        /// Setzt das das KapitalStart bzw. VorsorgeStart angezeigt werden soll
        /// </summary>
        /// <value><c>true</c> Anzeige.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowKapitalStart
        {
            get
            {
                return showKapitalStart;
            }
            set
            {
                // customInitialization reads this when both kinds have products, to decide whether
                // Kapital mode is checked first, so set it before assigning the lists.
                showKapitalStart = value;
            }
        }

        /// <summary>
        /// Erträge anzeigen oder nicht.
        /// </summary>
        /// <value><c>true</c> Anzeige.</value>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public bool ShowErtraege
        {
            get
            {
                return showErtraege;
            }
            set
            {
                // Forwarded on refill as ShowZinsen of angespartesKapital1 and as ShowKapital of
                // beitraegeAnsparphase1.
                showErtraege = value;
            }
        }

        /// <summary>
        /// Is called in the sourcecode after the InitializeComponent() method.
        /// Is used to call some logic like generating the tabstrip-control
        /// </summary>
        private void customInitialization()
        {
            // In design mode the layout stays exactly as InitializeComponent built it.
            if (this.DesignMode)
            {
                return;
            }

            // The combo binds KeyValuePairJN items: Key holds the route object, which becomes the
            // combo's Value, and Value holds the product name that is shown.
            cbProduktauswahl.DisplayMember = "Value";
            cbProduktauswahl.ValueMember = "Key";

            // Case one: more than one product of each kind. The whole header, the radio panel and
            // the combo are shown, and ShowKapitalStart decides which kind starts checked.
            if (rentenProdukte.size() > 1 && kapitalProdukte.size() > 1)
            {
                // Clearing first makes the next assignment a real change, so CheckedChanged fires
                // and ToggleRadio rebuilds the combo for the new lists even when the same kind
                // stays checked.
                rdbRentenprodukte.Checked = false;
                rdbRentenprodukte.Checked = !ShowKapitalStart;
                rdbKapitalprodukte.Checked = ShowKapitalStart;

                pnlTop.Visible = true;
                pnlProduktauswahl.Visible = true;
                this.Refresh();
                cbProduktauswahl.Visible = true;
            }
            else if (kapitalProdukte.size() > 0 && rentenProdukte.size() > 0)
            {
                // Case two: both kinds present, but at least one has a single product. The combo
                // is shown here when either list has more than one entry, but the radio
                // assignments below run ToggleRadio, which then sets it by the count of the
                // checked kind alone. Example: 1 pension and 3 capital products with
                // ShowKapitalStart false show the combo here, then ToggleRadio hides it for the
                // single pension product.
                pnlTop.Visible = true;
                pnlProduktauswahl.Visible = true;
                if (kapitalProdukte.size() > 1 || rentenProdukte.size() > 1)
                {
                    cbProduktauswahl.Visible = true;
                }
                else
                {
                    cbProduktauswahl.Visible = false;
                }

                rdbRentenprodukte.Checked = false;

                rdbRentenprodukte.Checked = !ShowKapitalStart;
                rdbKapitalprodukte.Checked = ShowKapitalStart;
            }
            else
            {
                // Case three: at most one kind has products, so no radio choice is offered. The
                // header stays hidden unless that kind has several products to choose from. If
                // both lists are empty, only the header is hidden and both current routes keep
                // their earlier values.
                pnlTop.Visible = false;
                if (rentenProdukte.size() > 0)
                {
                    aktuellerVersorgungsweg = rentenProdukte.get(0);
                }
                // Kapital only: Kapital mode is checked so later handlers read the right kind, the
                // radio panel is hidden, and the combo is bound and preset to the first capital
                // product. The pension route is set to null. With a single product the whole
                // header stays hidden.
                if (kapitalProdukte.size() > 0 && rentenProdukte.size() <= 0)
                {
                    rdbRentenprodukte.Checked = false;
                    rdbKapitalprodukte.Checked = true;
                    pnlProduktauswahl.Visible = false;
                    if (kapitalProdukte.size() > 1)
                    {
                        pnlTop.Visible = true;
                        cbProduktauswahl.Visible = true;
                    }
                    else
                    {
                        pnlTop.Visible = false;
                        cbProduktauswahl.Visible = false;
                    }
                    aktuellerVersorgungswegKapital = kapitalProdukte.get(0);

                    // Each entry pairs the route with its product name, matching the member names
                    // set above; assigning Value afterwards selects the entry whose Key is the
                    // first route.
                    IListJN<KeyValuePairJN<VersorgungswegKapital, string>> dataSourceKapitalProdukte = new ListJN<KeyValuePairJN<VersorgungswegKapital, string>>();

                    foreach (VersorgungswegKapital vwKap in kapitalProdukte)
                    {
                        dataSourceKapitalProdukte.add(new KeyValuePairJN<VersorgungswegKapital, string>(vwKap, vwKap.getProdukt()));
                    }

                    cbProduktauswahl.DataSource = dataSourceKapitalProdukte;

                    aktuellerVersorgungswegKapital = kapitalProdukte.get(0);
                    cbProduktauswahl.Value = aktuellerVersorgungswegKapital;
                    aktuellerVersorgungsweg = null;
                }
                // Rente only: mirrors the Kapital-only block, presetting the first pension product
                // and setting the capital route to null.
                if (rentenProdukte.size() > 0 && kapitalProdukte.size() <= 0)
                {
                    rdbRentenprodukte.Checked = true;
                    rdbKapitalprodukte.Checked = false;
                    pnlProduktauswahl.Visible = false;
                    if (rentenProdukte.size() > 1)
                    {
                        pnlTop.Visible = true;
                        cbProduktauswahl.Visible = true;
                    }
                    else
                    {
                        pnlTop.Visible = false;
                        cbProduktauswahl.Visible = false;
                    }
                    aktuellerVersorgungsweg = rentenProdukte.get(0);

                    IListJN<KeyValuePairJN<VersorgungswegRente, string>> dataSourceRenteProdukte = new ListJN<KeyValuePairJN<VersorgungswegRente, string>>();

                    foreach (VersorgungswegRente vwRente in rentenProdukte)
                    {
                        dataSourceRenteProdukte.add(new KeyValuePairJN<VersorgungswegRente, string>(vwRente, vwRente.getProdukt()));
                    }

                    cbProduktauswahl.DataSource = dataSourceRenteProdukte;

                    aktuellerVersorgungsweg = rentenProdukte.get(0);
                    cbProduktauswahl.Value = aktuellerVersorgungsweg;
                    aktuellerVersorgungswegKapital = null;
                }
            }

            // Visible reads false while pnlTop is hidden too, because a WinForms control reports
            // hidden when its parent is. When the radio panel is not shown, the combo takes its
            // slot at the left of the header; otherwise it sits to the right of the radios.
            if (!pnlProduktauswahl.Visible)
            {
                cbProduktauswahl.Location = pnlProduktauswahl.Location;
            }
            else
            {
                cbProduktauswahl.Location = new Point(456, 3);
            }

            cbProduktauswahl.DisplayMember = "Value";
            cbProduktauswahl.ValueMember = "Key";

        }

        /// <summary>
        /// Setzt die Daten in den TabControl.
        /// </summary>
        private void fillTabControl()
        {
            // Only the selected tab's control receives data, and the first matching branch wins.
            // The others keep what they were given last until uTabCrtlAnalyse_SelectedTabChanged
            // calls this again after a switch.
            if (uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Selected)
            {
                // This tab gets only the pension route, which is null in Kapital mode.
                angespartesKapital1.ShowZinsen = ShowErtraege;
                angespartesKapital1.Versorgungsweg = aktuellerVersorgungsweg;
                angespartesKapital1.ShowLabelBasisrente = ShowLabelBasisrente;
            }
            else if (uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Selected)
            {
                // The capital-value and taxes tabs take only the capital route; ToggleRadio shows
                // them only in Kapital mode.
                angespartesKapitalKapitalWerte1.VersorgungswegKapital = aktuellerVersorgungswegKapital;
            }
            else if (uTabCrtlAnalyse.Tabs["utabAnsparphase"].Selected)
            {
                beitraegeAnsparphase1.ShowKapital = ShowErtraege;
                beitraegeAnsparphase1.OnlyJahreswerte = OnlyJahreswerte;
                beitraegeAnsparphase1.Versorgungsweg = aktuellerVersorgungsweg;
            }
            else if (uTabCrtlAnalyse.Tabs["utabSteuernAnsparphase"].Selected)
            {
                steuernAnsparphase1.VersorgungswegKapital = aktuellerVersorgungswegKapital;
            }
            else if (uTabCrtlAnalyse.Tabs["utabRentenLeistungsphase"].Selected)
            {
                // The Leistungsphase, Nettorendite and Wirkungsgrad controls take both routes, one
                // of which is always null after ToggleRadio, so each of them must cope with either
                // kind.
                rentenLeistungsphase1.OnlyJahreswerte = OnlyJahreswerte;
                rentenLeistungsphase1.Versorgungsweg = aktuellerVersorgungsweg;
                rentenLeistungsphase1.VersorgungswegKapital = aktuellerVersorgungswegKapital;
            }
            else if (uTabCrtlAnalyse.Tabs["utabNettorendite"].Selected)
            {
                nettoRendite1.OnlyJahreswerte = OnlyJahreswerte;
                nettoRendite1.Versorgungsweg = aktuellerVersorgungsweg;
                nettoRendite1.VersorgungswegKapital = aktuellerVersorgungswegKapital;
                nettoRendite1.LblNettoRenditeProduktText = LblNettoRenditeProduktText;
                nettoRendite1.LblNettoRenditeProduktText2 = LblNettoRenditeProduktText2;
            }
            else if (uTabCrtlAnalyse.Tabs["utabWirkungsgrad"].Selected)
            {
                wirkungsgrad1.Versorgungsweg = aktuellerVersorgungsweg;
                wirkungsgrad1.VersorgungswegKapital = aktuellerVersorgungswegKapital;
            }

            // Controlsfarbe einstellen
            setVisualStyle();
        }

        #region Druckroutinen

        /// <summary>
        /// Erzeugt ein Dokument zur Nettorendite und zeigt dieses an
        /// </summary>
        /// <param name="sender">Objekt, welches den Aufruf ausgelöst hat</param>
        /// <param name="e">Rueckgabeparameter</param>
        private void btnNettorenditeDrucken_Click(object sender, EventArgs e)
        {
            // Title and file name use lblNettoRenditeProduktText, so a changed caption also
            // changes the document name.
            DruckeAuswahl(
                AuswahlDetailAnalysen.Nettorendite);
        }

        /// <summary>
        /// DruckeAuswahl reads the monthly or annual choice from rentenLeistungsphase1.Monatswerte
        /// for this print.
        /// </summary>
        private void btnRentenLeistungsphaseDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(
                AuswahlDetailAnalysen.Leistung);
        }

        /// <summary>
        /// InitializeComponent attaches this handler to btnAngespartesKaptialKapitalwerteDrucken on
        /// the capital-value tab, not to btnAngespartesKapitalDrucken.
        /// </summary>
        private void btnAngespartesKapitalDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(
                AuswahlDetailAnalysen.Standard);
        }

        /// <summary>
        /// Both the contributions button and the taxes button on the Steuern tab use this handler.
        /// In Kapital mode only the taxes button is visible, which is why the Kapital branch of the
        /// Beitraege case titles the document as taxes.
        /// </summary>
        private void btnBeitraegeAnsparphaseDrucken_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(
                AuswahlDetailAnalysen.Beitraege);
        }

        /// <summary>
        /// Builds the document title and file name for the chosen analysis, then creates the report
        /// generator for whichever route the radios select. It copies the cover variant and graphic
        /// color into PrintSettings and shows the document dialog modally. The route used is the
        /// pension route when rdbRentenprodukte is checked and the capital route otherwise,
        /// matching how ToggleRadio nulls the other one.
        /// </summary>
        private void DruckeAuswahl(
            AuswahlDetailAnalysen auswahl)
        {
            // monatsWerte stays false unless the case reads the toggle from its tab control; only
            // Beitraege, Leistung and Nettorendite do so.
            bool monatsWerte = false;
            string pdfDocumentName = string.Empty;
            string controlTitel = string.Empty;

            switch (auswahl)
            {
                case AuswahlDetailAnalysen.Anlagevolumen:
                    {
                        if (rdbRentenprodukte.Checked)
                        {
                            // Name example: interessent name N, first name V and product P give
                            // N_V_P_AngespartesKapital, which the date suffix below extends. In
                            // the Kapital branch the file name uses getProduktDruckName while the
                            // title uses getProdukt.
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_AngespartesKapital";
                            controlTitel = "Angespartes Kapital " + aktuellerVersorgungsweg.getProdukt();
                        }
                        else
                        {
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProduktDruckName() + "_AngespartesKapital";
                            controlTitel = "Angespartes Kapital " + aktuellerVersorgungswegKapital.getProdukt();
                        }
                    }
                    break;
                case AuswahlDetailAnalysen.Beitraege:
                    {
                        // Read from the contributions control in both modes.
                        monatsWerte = beitraegeAnsparphase1.getMonatswerte();

                        if (rdbRentenprodukte.Checked)
                        {
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_Ansparphase";
                            controlTitel = "Beiträge Ansparphase " + aktuellerVersorgungsweg.getProdukt();
                        }
                        else
                        {
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProduktDruckName() + "_Ansparphase";
                            controlTitel = "Steuern Ansparphase " + aktuellerVersorgungswegKapital.getProdukt();
                        }
                    }
                    break;
                case AuswahlDetailAnalysen.Leistung:
                    {
                        monatsWerte = rentenLeistungsphase1.Monatswerte;
                        if (rdbRentenprodukte.Checked)
                        {
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_Leistungsphase";
                            controlTitel = "Renten Leistungsphase " + aktuellerVersorgungsweg.getProdukt();
                        }
                        else
                        {
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProduktDruckName() + "_Leistungsphase";
                            controlTitel = "Renten Leistungsphase " + aktuellerVersorgungswegKapital.getProdukt();
                        }
                    }
                    break;
                case AuswahlDetailAnalysen.Nettorendite:
                    {
                        monatsWerte = nettoRendite1.Monatswerte;
                        if (rdbRentenprodukte.Checked)
                        {
                            // Here the caption text itself becomes the suffix; with the default
                            // caption the name is N_V_P_Rendite nach Steuer, spaces included.
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_" + lblNettoRenditeProduktText;
                            controlTitel = lblNettoRenditeProduktText + " " + aktuellerVersorgungsweg.getProdukt();
                        }
                        else
                        {
                            // For Nettorendite and Wirkungsgrad the Kapital file name is built
                            // from getProdukt, not getProduktDruckName.
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProdukt() + "_" + lblNettoRenditeProduktText;
                            controlTitel = lblNettoRenditeProduktText + " " + aktuellerVersorgungswegKapital.getProdukt();
                        }
                    }
                    break;
                case AuswahlDetailAnalysen.Wirkungsgrad:
                    {
                        if (rdbRentenprodukte.Checked)
                        {
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_Wirkungsgrad";
                            controlTitel = "Wirkungsgrad " + aktuellerVersorgungsweg.getProdukt();
                        }
                        else
                        {
                            pdfDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungswegKapital.getProdukt() + "_Wirkungsgrad";
                            controlTitel = "Wirkungsgrad " + aktuellerVersorgungswegKapital.getProdukt();
                        }
                    }
                    break;
            }
            DokumentenAnsichtDOC dokumentenAnsicht;
            // The generator gets the same route the name was built from, chosen by the same radio
            // check, together with the selection and the monthly flag.
            if (rdbRentenprodukte.Checked)
            {
                dokumentenAnsicht = new DokumentenAnsichtDOC(
                    controlTitel,
                    new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(
                        aktuellerVersorgungsweg,
                        auswahl,
                        monatsWerte, false),
                     true,
                     false);
            }
            else
            {
                dokumentenAnsicht = new DokumentenAnsichtDOC(
                    controlTitel,
                    new Common_Print.TextGenerators.TXTextGenReportDetailanalysen(
                        aktuellerVersorgungswegKapital,
                        auswahl,
                        monatsWerte, false),
                     true,
                     false);
            }

            // Cover variant and graphic color are copied from the user's custom settings into the
            // shared PrintSettings instance before the dialog opens.
            PrintSettings.getInstance().setDeckblattVariante(
                Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getDeckblatt());

            PrintSettings.getInstance().setGrafikfarbe(
                Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            // PrintButton: DocumentName auswerten
            pdfDocumentName = pdfDocumentName + "_" +
                              AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            // Final name example: N_V_P_Ansparphase_ followed by the short date string of the
            // application context's calculation date, which is not necessarily today's date.
            dokumentenAnsicht.DocumentName = pdfDocumentName;

            // Modal, with this control as owner; the method returns only after the dialog closes.
            dokumentenAnsicht.ShowDialog(this);
        }
        #endregion Druckroutinen

        /// <summary>
        /// Wired to the combo's ValueChanged event in InitializeComponent. The radio state decides
        /// the cast: Value is the Key of the selected pair, a route of the checked kind. The route
        /// of the other kind is cleared before the refill.
        /// </summary>
        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (rdbRentenprodukte.Checked)
            {
                aktuellerVersorgungsweg = (VersorgungswegRente)cbProduktauswahl.Value;
                aktuellerVersorgungswegKapital = null;
            }
            else
            {
                aktuellerVersorgungsweg = null;
                aktuellerVersorgungswegKapital = (VersorgungswegKapital)cbProduktauswahl.Value;
            }
            fillTabControl();
        }

        /// <summary>
        /// Fires on both checking and unchecking, so one switch of the radios runs ToggleRadio from
        /// both handlers. Both runs see the same final radio state and build the same result.
        /// </summary>
        private void rdbRentenprodukte_CheckedChanged(object sender, EventArgs e)
        {
            ToggleRadio();
        }

        /// <summary>
        /// Setzt Control(lbl,cbobox) abh. von der Sichtbarkeit des Parentpanels in die richtige Position
        /// </summary>
        /// <param name="sender">Objekt, welches den Aufruf ausgelöst hat</param>
        /// <param name="e">Rueckgabeparameter</param>
        private void pnlProduktauswahl_VisibleChanged(object sender, EventArgs e)
        {
            // Keeps the combo beside the radios while the panel shows. When the panel hides, for
            // example after KapitalProdukte is set to null, the combo moves into the panel's slot
            // at the left.
            if (!pnlProduktauswahl.Visible)
            {
                cbProduktauswahl.Location = pnlProduktauswahl.Location;
            }
            else
            {
                cbProduktauswahl.Location = new Point(465, 3);
            }
        }

        /// <summary>
        /// Skipped in design mode, as in DetailAnalysen_Load.
        /// </summary>
        private void rdbKapitalprodukte_CheckedChanged(object sender, EventArgs e)
        {
            if (!this.DesignMode)
            {
                ToggleRadio();
            }
        }

        /// <summary>
        /// Switches the whole control to the kind whose radio is checked. It rebinds the combo to
        /// that kind's products, shows the combo only for more than one product, selects the first
        /// product and nulls the other route. It then swaps the kind-specific tabs and print
        /// buttons, restyles and refills. It reads element 0 of the chosen list, so that list must
        /// hold at least one product whenever this runs.
        /// </summary>
        private void ToggleRadio()
        {
            if (rdbRentenprodukte.Checked)
            {
                IListJN<KeyValuePairJN<VersorgungswegRente, string>> dataSourceRenteProdukte = new ListJN<KeyValuePairJN<VersorgungswegRente, string>>();

                foreach (VersorgungswegRente vwRente in rentenProdukte)
                {
                    dataSourceRenteProdukte.add(new KeyValuePairJN<VersorgungswegRente, string>(vwRente, vwRente.getProdukt()));
                }

                cbProduktauswahl.DataSource = dataSourceRenteProdukte;
                // Example: two pension products show the combo, while a single one hides it
                // because there is nothing to choose.
                if (rentenProdukte.size() > 1)
                {
                    cbProduktauswahl.Visible = true;
                }
                else
                {
                    cbProduktauswahl.Visible = false;
                }

                aktuellerVersorgungsweg = rentenProdukte.get(0);
                cbProduktauswahl.Value = aktuellerVersorgungsweg;
                aktuellerVersorgungswegKapital = null;

                // The capital-value and taxes pages belong to Kapital mode only.
                uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabSteuernAnsparphase"].Visible = false;

                // With ShowAnlageKapital false the saved capital tab stays hidden and the
                // contributions tab is shown and selected instead.
                if (ShowAnlageKapital)
                {
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabAnsparphase"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Selected = true;
                }
                else
                {
                    uTabCrtlAnalyse.Tabs["utabAnsparphase"].Visible = true;
                    uTabCrtlAnalyse.Tabs["utabAnsparphase"].Selected = true;
                }

                // The contributions button follows ShowPrintButtons, while the capital-value and
                // taxes buttons are hidden in this mode.
                btnBeitraegeAnsparphaseDrucken.Visible = ShowPrintButtons;
                btnAngespartesKaptialKapitalwerteDrucken.Visible = false;
                btnSteuerenAnsparphaseDrucken.Visible = false;
            }
            else
            {
                IListJN<KeyValuePairJN<VersorgungswegKapital, string>> dataSourceKapitalProdukte = new ListJN<KeyValuePairJN<VersorgungswegKapital, string>>();

                foreach (VersorgungswegKapital vwKap in kapitalProdukte)
                {
                    dataSourceKapitalProdukte.add(new KeyValuePairJN<VersorgungswegKapital, string>(vwKap, vwKap.getProdukt()));
                }

                cbProduktauswahl.DataSource = dataSourceKapitalProdukte;

                if (kapitalProdukte.size() > 1)
                {
                    cbProduktauswahl.Visible = true;
                }
                else
                {
                    cbProduktauswahl.Visible = false;
                }

                aktuellerVersorgungswegKapital = kapitalProdukte.get(0);
                cbProduktauswahl.Value = aktuellerVersorgungswegKapital;

                aktuellerVersorgungsweg = null;

                // The pension-capital and contributions pages are hidden here regardless of
                // ShowAnlageKapital, and the capital-value page becomes the start tab.
                uTabCrtlAnalyse.Tabs["utabAnsparphase"].Visible = false;
                uTabCrtlAnalyse.Tabs["utabAngespartesKapital"].Visible = false;

                uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Visible = true;
                uTabCrtlAnalyse.Tabs["utabSteuernAnsparphase"].Visible = true;
                uTabCrtlAnalyse.Tabs["utabAngespartesKapitalKapitalWerte"].Selected = true;


                btnBeitraegeAnsparphaseDrucken.Visible = false;
                // These two are shown in Kapital mode regardless of ShowPrintButtons.
                btnAngespartesKaptialKapitalwerteDrucken.Visible = true;
                btnSteuerenAnsparphaseDrucken.Visible = true;
            }
            // The refill runs last, after the tab selection above, so data reaches the selected
            // tab even when selecting it raised no SelectedTabChanged because it was already
            // selected.
            setVisualStyle();
            fillTabControl();
        }

        /// <summary>
        /// Runs ToggleRadio once at load, so the tabs, combo and current route match the radio
        /// state that customInitialization left. It does not run in design mode.
        /// </summary>
        private void DetailAnalysen_Load(object sender, EventArgs e)
        {
            if (!this.DesignMode)
            {
                ToggleRadio();
            }
        }

        /// <summary>
        /// Zerstört das Control.
        /// </summary>
        /// <param name="disposing">Gibt an ob gerade dispose aufgerufen wurde.</param>
        protected override void Dispose(bool disposing)
        {
            // components is the designer container and stays null unless components were added to
            // it.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            if (disposing)
            {
                // These four child analysis controls are disposed explicitly before the base class
                // disposes the rest.
                beitraegeAnsparphase1.Dispose();
                rentenLeistungsphase1.Dispose();
                steuernAnsparphase1.Dispose();
                wirkungsgrad1.Dispose();
            }

            base.Dispose(disposing);
        }


        /// <summary>
        /// Erzeugt ein Dokument zum Wirkungsgrad und zeigt dieses an
        /// </summary>
        /// <param name="sender">Objekt, welches den Aufruf ausgelöst hat</param>
        /// <param name="e">Rueckgabeparameter</param>
        private void btnWirkungsgradDrucken_Click(object sender, EventArgs e)
        {
            // Prints the Wirkungsgrad selection, named after the pension or capital route
            // according to the radio state.
            DruckeAuswahl(
                AuswahlDetailAnalysen.Wirkungsgrad);
        }

        /// <summary>
        /// InitializeComponent attaches this to btnAngespartesKapitalDrucken on the pension capital
        /// tab and to btnAngespartesKaptialPrivateRenteDruckenTeil1 on the capital-value tab. Both
        /// print the Anlagevolumen selection, named after the pension or capital route according to
        /// the radio state.
        /// </summary>
        private void btnAngespartesKaptialPrivateRenteDruckenTeil1_Click(object sender, EventArgs e)
        {
            DruckeAuswahl(
                AuswahlDetailAnalysen.Anlagevolumen);
        }

        private void btnDetailInfoKVPV_Click(object sender, EventArgs e)
        {
            // Opens the KV/PV information box modally; its content does not depend on the current
            // route or the selected product.
            new HTMLInfoBox("UeberblickKVPVBeitraegeAufBetrieblichePrivateRenten",
                "Kranken-/Pflegeversicherungsbeiträge auf betriebliche und private Renten",
                "Informationen zu Kranken-/Pflegeversicherungsbeiträge auf betriebliche und private Renten", 700).ShowDialog();
        }

        private void uTabCrtlAnalyse_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
        {
            // Returns early when no application context exists, matching the constructor.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Refills the newly selected tab, because fillTabControl feeds only the selected one.
            fillTabControl();

        }
        #endregion Methods

    }
}
