/*
 * Shows one of several retirement analyses of the current customer's scenario in a grid, and
 * prints the analysis that is selected. A combobox holds the analyses as key/value pairs whose key
 * object carries the Name that the switch statements match on. Every change of the combobox, the
 * person radios or the month/year radios ends in fillTabelleMitComboBoxAuswahl, which passes the
 * selected key to FillTabelle, and FillTabelle picks one builder method. Each builder fetches rows
 * from the scenario's tables using the shared factor anzeigeMonatJahr (12 or 1), turns them into
 * object arrays in column order and hands both to the grid. The print button builds a report for
 * the same selected item and factor and shows it in a modal document view.
 */
using Common_Base.Application;
using Common_Base.Print;
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Print;
using Common_Print.Interfaces;
using Common_Print.TextGenerators;
using Infragistics.Win.Misc;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using static Common_UI.ApplicationImplementation.Base.UIBasis;
using static Common_UI.Components.Grids.GridColumnDescription;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Common_UI.Components.Grids;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationControls
{
    /// <summary>
    /// FillCombobox, FillTabelle and the print methods are protected virtual, and the combobox,
    /// binding source and grid are protected, so a subclass can offer other analyses through the
    /// same selection and refresh path.
    /// </summary>
    public class VersorgungsAuswertungTabelle : UIBasis
    {
        /// <summary>
        /// Container created in InitializeComponent that owns the binding source.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// ValueMember is "Key", so Value returns the AuswertungDataObjekt of the selected pair and
        /// not its display text.
        /// </summary>
        protected UltraComboEditor cmbAuswahlTabelle;
        private SplitContainer splitContainer1;
        /// <summary>
        /// Holds the Interessent/Partner radios. It is visible only for the health insurance table
        /// of a married customer.
        /// </summary>
        private UltraPanel panelEheleute;
        private RadioButton radioEhePartner;
        private RadioButton radioInteressent;
        private UltraPanel panel1;
        private RadioButton radioJahr;
        private RadioButton radioMonat;
        public PrintButton btnDrucken;
        /// <summary>
        /// Holds KeyValuePair&lt;AuswertungDataObjekt, string&gt; items added in FillCombobox. The
        /// combobox shows each pair's Value.
        /// </summary>
        protected BindingSource bindingAuswahlTabelle;
        /// <summary>
        /// setData replaces the whole column layout and all rows each time a builder runs.
        /// </summary>
        protected MainGrid flexTabelle;

        /// <summary>
        /// Factor passed to every table query and to the report. The default of 12 matches
        /// radioMonat, which the designer presets as checked. This class only sets 12 or 1, but the
        /// setter accepts any int.
        /// </summary>
        private int anzeigeMonatJahr = 12;

        public VersorgungsAuswertungTabelle()
        {
            InitializeComponent();
            // Registers the base class key handling for this control.
            registerKeyEventHandler(this);
            AppContextProvider.getApplicationContext();

        }

        protected override void OnLoad(EventArgs e) // wird auch aufgerufen wenn man im Design-Modus ist, deswegen dort die Prüfung.
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                // The early return also skips base.OnLoad, so the Load event is not raised in this
                // case.
                return;
            }

            // FillCombobox sets SelectedIndex before ValueChanged is subscribed on the next line,
            // so the handler does not run for the initial item. checkEhePartnerPanelVisible
            // therefore does not run either, and the panel keeps its hidden designer state.
            FillCombobox();

            cmbAuswahlTabelle.ValueChanged += cmbAuswahlTabelle_SelectedValueChanged;

            // Because the month/year handlers are attached only here, the Checked preset in
            // InitializeComponent causes no refresh before the combobox has items.
            registerEventHandler();

            // Tabelle wird über "Bindung/Event" gefüllt
            fillTabelleMitComboBoxAuswahl();

            // Called last, so Load event subscribers see a filled grid.
            base.OnLoad(e);
        }

        /// <summary>
        /// Setzt die Anzeige pro Monat oder pro Jahr
        /// </summary>
        /// <param name="value">12 für pro Monat, 1 für pro Jahr</param>
        public void setAnzeigeMonatJahr(int value)
        {
            // Does no range check and no refresh. radioMonatJahr_CheckedChanged refills the grid
            // right after calling this.
            anzeigeMonatJahr = value;
        }

        /// <summary>
        /// Es wird der aktuelle Anzeigefaktor ausgelesen
        /// </summary>
        /// <returns>12 für pro Monat, 1 für pro Jahr</returns>
        public int getAnzeigeMonatJahr()
        {
            return anzeigeMonatJahr;
        }


        /// <summary>
        /// The order of the Add calls is the order shown in the combobox, and index 0 becomes the
        /// first table displayed. Each name passed here must equal a case label in FillTabelle and
        /// DruckeVersorgungssituation. Otherwise nothing is drawn for it and the print title stays
        /// empty.
        /// </summary>
        protected virtual void FillCombobox()
        {
            AuswertungTabellenData auswertungTabellenData = new AuswertungTabellenData();

            // a) Nettoversorgung im (%) Alter X (aus Alter Ext. % in KO Reiter "Alter")
            AuswertungDataObjekt auswertungsObjekt = auswertungTabellenData.getAnalyseVersorgungssituationAlter("NETTOVERSORGUNG_ALTER");
            // The key is the data object itself and the value is its Text, which the combobox
            // displays through DisplayMember "Value".
            this.bindingAuswahlTabelle.Add(new KeyValuePair<AuswertungDataObjekt, string>(auswertungsObjekt, auswertungsObjekt.Text));

            // b) Kosten Krankenversicherung im Alter V nach Eintritt ins Rentenalter
            auswertungsObjekt = auswertungTabellenData.getAnalyseVersorgungssituationAlter("KRANKENPFLEGEVERSICHERUNG");
            this.bindingAuswahlTabelle.Add(new KeyValuePair<AuswertungDataObjekt, string>(auswertungsObjekt, auswertungsObjekt.Text));

            // c) Ermittlung zu versteuerndes Einkommen
            auswertungsObjekt = auswertungTabellenData.getAnalyseVersorgungssituationAlter("ZU_VERSTEUERNDES_EINKOMMEN");
            this.bindingAuswahlTabelle.Add(new KeyValuePair<AuswertungDataObjekt, string>(auswertungsObjekt, auswertungsObjekt.Text));

            // d) Steuerlast im Alter
            auswertungsObjekt = auswertungTabellenData.getAnalyseVersorgungssituationAlter("STEUERLAST_ALTER");
            this.bindingAuswahlTabelle.Add(new KeyValuePair<AuswertungDataObjekt, string>(auswertungsObjekt, auswertungsObjekt.Text));

            // Selects the first entry. During OnLoad this happens before any ValueChanged handler
            // is attached.
            cmbAuswahlTabelle.SelectedIndex = 0;
        }



        // selectedComboBoxItem ist vom Typ AuswertungDataObjekt !
        public void fillTabelleMitComboBoxAuswahl()
        {
            if (cmbAuswahlTabelle.SelectedIndex != -1) // nichts ausgewählt in der Combobox, Eventauslösung duch Änderung (neu auswählen) in der Combobox (ValueChanged)
            {
                // The cast relies on ValueMember "Key". Any other item type in the binding source
                // would throw here.
                AuswertungDataObjekt itemChosen = (AuswertungDataObjekt)cmbAuswahlTabelle.Value;
                FillTabelle(itemChosen); // "cmbAuswahlTabelle.SelectedValue" ist vom Typ AuswertungsObjekt
            }
        }

        /// <summary>
        /// A Name with no matching case leaves the grid unchanged, so the previous table stays
        /// visible.
        /// </summary>
        protected virtual void FillTabelle(AuswertungDataObjekt selectedComboBoxItem)
        {
            switch (selectedComboBoxItem.Name)
            {
                case "NETTOVERSORGUNG_ALTER":
                    // a)
                    createColumnInfoVersorgungNettoImAlter();
                    break;

                case "STEUERLAST_ALTER":
                    // d)
                    createColumnInfoSteuerlastImAlter();
                    break;

                case "ZU_VERSTEUERNDES_EINKOMMEN":
                    // c)
                    createColumnInfoZuVersteuerndesEinkommen();
                    break;

                // First the person is chosen from the radios, then the layout from that person's
                // insurance status. Any status other than GESETZLICH gets the private layout. For
                // example, a privately insured Interessent with a statutory partner gets 4
                // columns, and switching to Partner rebuilds the grid with 7.
                case "KRANKENPFLEGEVERSICHERUNG":
                    // b)
                    if (radioInteressent.Checked)
                    {
                        if (Kunde.getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH)
                        {
                            createColumnInfoKrankenPflegeVersicherungGesetzlich(VIPA.INTERESSENT);
                        }
                        else
                        {
                            createColumnInfoKrankenPflegeVersicherungPrivat(VIPA.INTERESSENT);
                        }
                    }
                    else
                    {
                        // With neither radio checked, the grid is left unchanged.
                        if (radioEhePartner.Checked)
                        {
                            if (Kunde.getEhegatte().getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH)
                            {
                                createColumnInfoKrankenPflegeVersicherungGesetzlich(VIPA.EHEGATTE);
                            }
                            else
                            {
                                createColumnInfoKrankenPflegeVersicherungPrivat(VIPA.EHEGATTE);
                            }
                        }
                    }
                    break;
            }
        }

        /// <summary>
        /// Attached in InitializeComponent to radioEhePartner only. Both radios share one panel, so
        /// checking either one flips the partner's Checked state and raises this once per switch.
        /// </summary>
        private void radioEheleute_CheckedChanged(object sender, EventArgs e) // Radios für "Interessent" und "Ehepartner"
        {
            fillTabelleMitComboBoxAuswahl();
        }

        /// <summary>
        /// Attached to both radios, so a single switch can raise it twice. Each run reads the
        /// Checked state at that moment and refills the grid.
        /// </summary>
        private void radioMonatJahr_CheckedChanged(object sender, EventArgs e)
        {
            if (radioMonat.Checked)
            {
                setAnzeigeMonatJahr(12); // auf Monat umstellen um 12 multiplizieren
            }
            if (radioJahr.Checked)
            {
                setAnzeigeMonatJahr(1); // auf Jahr umstellen um 1 multiplizieren
            }
            // gleich Tabelle aktualisieren ...
            fillTabelleMitComboBoxAuswahl();
        }

        /// <summary>
        /// In Abhängigkeit vom Familienstatus des Interessenten wird festgelegt,
        /// ob ein Panel mit Radio-Buttons zur Auswahl, Tabelle für den 
        /// Interessenten oder die Ehefrau dargestellt wird. Wenn der Interessent
        /// keinen Ehepartner hat, dann wird das Panel mit den Radio-Button ausgeblendet
        /// </summary>
        private void checkEhePartnerPanelVisible() // Interessent (nicht verheiratet) hat keinen Ehepartner
        {
            // Called only from cmbAuswahlTabelle_SelectedValueChanged, after its null check on
            // Value.
            AuswertungDataObjekt itemChosen = (AuswertungDataObjekt)cmbAuswahlTabelle.Value;
            if (itemChosen.Name.Equals("KRANKENPFLEGEVERSICHERUNG")) // "Kranken-Pflegeversicherung" getrennt für Interessent oder Ehefrau
            {
                if (Kunde.isVerheiratet()) // für einen verheiratesn Interessen verram Interessent und Ehepartner
                {
                    panelEheleute.Visible = true; // panel für Interessent und Ehepartner anzeigen
                }
                else
                {
                    panelEheleute.Visible = false;
                }
            }
            else // nur Interessent (egal verheiratet oder nicht)
            {
                // Hiding the panel does not reset the radios. Returning to the health insurance
                // table reuses the person chosen earlier.
                panelEheleute.Visible = false;
            }

        }

        /// <summary>
        /// Called from OnLoad after the combobox is filled.
        /// </summary>
        private void registerEventHandler()
        {
            radioJahr.CheckedChanged += radioMonatJahr_CheckedChanged;
            radioMonat.CheckedChanged += radioMonatJahr_CheckedChanged;
        }

        private void createColumnInfoVersorgungNettoImAlter()
        {
            // 1. GridColumnDescription erzeugen
            IListJN<GridColumnDescription> gridColumnDescriptions = new ListJN<GridColumnDescription>();
            // Arguments include header text, column type, a width (0 in this table and in the tax
            // burden table, explicit in the others) and the format "C2", which .NET renders as
            // currency with two decimals. The remaining arguments are the same for every column in
            // this file.
            gridColumnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 0, string.Empty, true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Bruttoversorgung", typeof(decimal), 0, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Sozialversicherung", typeof(decimal), 0, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Steuerbelastung", typeof(decimal), 0, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Nettoversorgung", typeof(decimal), 0, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));

            // 2. IListJN<object[]> erzeugen
            IListJN<object[]> tabellenZeilen = new ListJN<object[]>();
            // The factor goes to the scenario query, which returns the rows. This method does no
            // scaling of its own.
            IListJN<VersorgungNettoImAlter> tabelleVersorgungNettoImAlter = Kunde.getSzenario().getTabellen().getTabelleVersorgungNettoImAlter(getAnzeigeMonatJahr());
            foreach (VersorgungNettoImAlter zeile in tabelleVersorgungNettoImAlter)
            {
                // The array order must match the column descriptions one to one. The
                // Sozialversicherung column is filled from getKrankenpflegeVersicherung.
                tabellenZeilen.add(new object[] { zeile.getJahr(), zeile.getBruttoversorgung(), zeile.getKrankenpflegeVersicherung(), zeile.getSteuern(), zeile.getNettoVersorgung() });
            }

            // 3. Tabelle füllen
            flexTabelle.setData(gridColumnDescriptions, tabellenZeilen);
        }

        private void createColumnInfoSteuerlastImAlter()
        {
            // 1. GridColumnDescription erzeugen
            IListJN<GridColumnDescription> gridColumnDescriptions = new ListJN<GridColumnDescription>();
            gridColumnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 0, string.Empty, true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("zu versteuerndes Einkommen", typeof(decimal), 0, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Einkommensteuer", typeof(decimal), 0, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Kirchensteuer", typeof(decimal), 0, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Solidaritätszuschlag", typeof(decimal), 0, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));

            // 2. IListJN<object[]> erzeugen
            IListJN<object[]> tabellenZeilen = new ListJN<object[]>();
            // Same pattern as above: rows already carry values for the chosen monthly or yearly
            // factor.
            IListJN<SteuerlastImAlter> tabelleSteurlastImAlter = Kunde.getSzenario().getTabellen().getTabelleSteuerlastImAlter(getAnzeigeMonatJahr());
            foreach (SteuerlastImAlter zeile in tabelleSteurlastImAlter)
            {
                // Five values for five columns, in header order.
                tabellenZeilen.add(new object[] { zeile.getJahr(), zeile.getZuVersteuerndesEinkommen(), zeile.getEinkommensteuer(), zeile.getKirchensteuer(), zeile.getSolidaritaetszuschlag() });
            }

            // 3. Tabelle füllen
            flexTabelle.setData(gridColumnDescriptions, tabellenZeilen);
        }

        private void createColumnInfoZuVersteuerndesEinkommen()
        {
            IListJN<GridColumnDescription> gridColumnDescriptions = new ListJN<GridColumnDescription>();
            // Unlike the two tables above, this layout gives each column a fixed width.
            gridColumnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 35, string.Empty, true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Summe der Einkünfte", typeof(decimal), 129, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Altersentl.betrag", typeof(decimal), 94, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Vorsorgeaufwend.", typeof(decimal), 110, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Sonderausgaben: KiSt, Pauschale", typeof(decimal), 196, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("zu verst. Einkommen", typeof(decimal), 127, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));

            IListJN<object[]> tabellenZeilen = new ListJN<object[]>();
            IListJN<ErmittlungZuVersteuerndesEinkommen> tabelleErmittlungZuVersteuerndesEinkommen = Kunde.getSzenario().getTabellen().getTabelleErmittlungZuVersteuerndesEinkommen(getAnzeigeMonatJahr());
            foreach (ErmittlungZuVersteuerndesEinkommen zeile in tabelleErmittlungZuVersteuerndesEinkommen)
            {
                // Six values for six columns. The Sonderausgaben column is filled from
                // getSonderausgabenOhneVorsorgeaufwendungen.
                tabellenZeilen.add(new object[] { zeile.getJahr(), zeile.getSummeEinkuenfte(), zeile.getAltersentlastungsbetrag(), zeile.getVorsorgeaufwendungen(), zeile.getSonderausgabenOhneVorsorgeaufwendungen(), zeile.getZuVersteuerndesEinkommen() });
            }

            flexTabelle.setData(gridColumnDescriptions, tabellenZeilen);
        }

        /// <summary>
        /// vipa selects whether the rows belong to the Interessent or the Ehegatte, as decided in
        /// FillTabelle.
        /// </summary>
        private void createColumnInfoKrankenPflegeVersicherungGesetzlich(VIPA vipa)
        {
            IListJN<GridColumnDescription> gridColumnDescriptions = new ListJN<GridColumnDescription>();
            gridColumnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 35, string.Empty, true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Gesetzliche Rente", typeof(decimal), 110, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Landw. Alterskasse", typeof(decimal), 115, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Versorgungsbezüge", typeof(decimal), 120, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Sonstige Bezüge", typeof(decimal), 120, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("BBG Krankenvers.", typeof(decimal), 113, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("zu zahlender Beitrag", typeof(decimal), 125, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));

            IListJN<object[]> tabellenZeilen = new ListJN<object[]>();
            IListJN<KrankenPflegeVersicherungGesetzlich> tabelleKrankenPflegeVersicherungGesetzlich = Kunde.getSzenario().getTabellen().getTabelleKrankenPflegeVersicherungGesetzlich(vipa, getAnzeigeMonatJahr());
            foreach (KrankenPflegeVersicherungGesetzlich zeile in tabelleKrankenPflegeVersicherungGesetzlich)
            {
                // Seven values in header order, ending with the contribution that is actually due.
                tabellenZeilen.add(new object[] { zeile.getJahr(), zeile.getGesetzlicheAltersRente(), zeile.getLandwirtschaftlicheAlterkasse(), zeile.getSozialversicherungsVersorgungsbezuege(), zeile.getSonstigeBezuege(), zeile.getBeitragsbemessungsgrenzeKrankenversicherung(), zeile.getBeitragKrankenPflegeVersicherung() });
            }

            flexTabelle.setData(gridColumnDescriptions, tabellenZeilen);
        }

        /// <summary>
        /// Used for every health insurance status other than GESETZLICH.
        /// </summary>
        private void createColumnInfoKrankenPflegeVersicherungPrivat(VIPA vipa)
        {
            IListJN<GridColumnDescription> gridColumnDescriptions = new ListJN<GridColumnDescription>();
            gridColumnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 44, string.Empty, true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Versicherungsbeitrag", typeof(decimal), 130, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("Zuschuss Rentenversicherungsträger", typeof(decimal), 215, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));
            gridColumnDescriptions.add(new GridColumnDescription("zu zahlender Beitrag", typeof(decimal), 138, "C2", true, TextAlignment.RIGHT, null, false, TextAlignment.LEFT));

            IListJN<object[]> tabellenZeilen = new ListJN<object[]>();
            IListJN<KrankenPflegeVersicherungPrivat> tabelleKrankenPflegeVersicherungPrivat = Kunde.getSzenario().getTabellen().getTabelleKrankenPflegeVersicherungPrivat(vipa, getAnzeigeMonatJahr());
            foreach (KrankenPflegeVersicherungPrivat zeile in tabelleKrankenPflegeVersicherungPrivat)
            {
                // Four values: contribution, subsidy from the pension insurer, and resulting
                // payable amount.
                tabellenZeilen.add(new object[] { zeile.getJahr(), zeile.getBeitragPrivateKrankenPflegeVersicherung(), zeile.getZuschussPrivateKrankenPflegeRentenversicherungstraeger(), zeile.getBeitragKrankenPflegeVersicherung() });
            }

            flexTabelle.setData(gridColumnDescriptions, tabellenZeilen);
        }

        protected virtual void btnDrucken_Click(object sender, EventArgs e)
        {
            // This class passes no gap list. A subclass can override the click handler or the
            // print method to supply one.
            DruckeVersorgungssituation(null);
        }

        protected virtual void DruckeVersorgungssituation(IListJN<VersorgungsLueckeImAlter> versorgungsluecke)
        {
            string title = string.Empty;
            string name = string.Empty;
            // The type test is also false for null, so nothing is printed without a selection.
            if (!(cmbAuswahlTabelle.Value is AuswertungDataObjekt))
            {
                return;
            }
            AuswertungDataObjekt itemChosen = (AuswertungDataObjekt)cmbAuswahlTabelle.Value;
            switch (itemChosen.Name)
            {
                case "NETTOVERSORGUNG_ALTER":
                    {
                        title = "Nettoversorgung im Alter";
                        name = "Nettoversorgung im Alter";
                    }
                    break;

                case "STEUERLAST_ALTER":
                    {
                        title = "Steuerlast im Alter";
                        name = "Steuerlast im Alter";
                    }
                    break;

                case "ZU_VERSTEUERNDES_EINKOMMEN":
                    {
                        title = "Ermittlung zu versteuerndes Einkommen";
                        name = "Ermittlung zu versteuerndes Einkommen";
                    }
                    break;

                case "KRANKENPFLEGEVERSICHERUNG":
                    {
                        title = "Kranken-/Pflegeversicherung";
                        // Title and name differ only here: the document name leaves out the slash
                        // used in the title.
                        name = "Kranken-Pflegeversicherung";
                    }
                    break;

                // This name is not added by FillCombobox in this class, so this case is reached
                // only when a subclass adds that item.
                case "VERSORGUNGSLUECKE_ALTER":
                    {
                        title = "Versorgungslücke im Alter";
                        name = "Versorgungslücke im Alter";
                    }
                    break;
            }

            // The report gets the same selected item and factor as the grid, so it shows monthly
            // or yearly values just as the screen does.
            ITXTextGenerator textGenerator = new TXTextGenReportVersorgungssituation(itemChosen, getAnzeigeMonatJahr(), versorgungsluecke);
            var dokumentenAnsicht = new DokumentenAnsichtDOC(title, textGenerator, true, false);

            // Print settings are a shared instance. They are copied from the user configuration on
            // every print, so changed settings apply the next time.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

            // Gives a name of the form "<Name>_<Vorname>_Steuerlast im Alter_<short calculation
            // date>".
            dokumentenAnsicht.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + name + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            // Modal: the method returns only after the document view is closed.
            dokumentenAnsicht.ShowDialog(this);
        }

        private void cmbAuswahlTabelle_SelectedValueChanged(object sender, EventArgs e)
        {
            // Both calls below cast Value and read its Name, so a null Value must stop here.
            if (this.cmbAuswahlTabelle.Value == null)
            {
                return;
            }
            // Panel visibility is set before the refill, so the displayed radios match the table
            // being built.
            checkEhePartnerPanelVisible();
            fillTabelleMitComboBoxAuswahl();
        }

        /// <summary>
        /// Designer layout. It binds the combobox to bindingAuswahlTabelle (Key as value, Value as
        /// text), presets radioMonat and radioInteressent as checked, and starts panelEheleute
        /// hidden. It wires only the print button and radioEhePartner handlers; the month/year
        /// handlers are added in registerEventHandler.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            this.cmbAuswahlTabelle = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuswahlTabelle = new System.Windows.Forms.BindingSource(this.components);
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.radioJahr = new System.Windows.Forms.RadioButton();
            this.radioMonat = new System.Windows.Forms.RadioButton();
            this.panelEheleute = new Infragistics.Win.Misc.UltraPanel();
            this.radioEhePartner = new System.Windows.Forms.RadioButton();
            this.radioInteressent = new System.Windows.Forms.RadioButton();
            this.flexTabelle = new Common_UI.Components.Grids.MainGrid();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlTabelle)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panelEheleute.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.flexTabelle)).BeginInit();
            this.SuspendLayout();
            // 
            // cmbAuswahlTabelle
            // 
            this.cmbAuswahlTabelle.DataSource = this.bindingAuswahlTabelle;
            this.cmbAuswahlTabelle.DisplayMember = "Value";
            this.cmbAuswahlTabelle.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cmbAuswahlTabelle.Location = new System.Drawing.Point(3, 4);
            this.cmbAuswahlTabelle.Name = "cmbAuswahlTabelle";
            this.cmbAuswahlTabelle.Size = new System.Drawing.Size(277, 21);
            this.cmbAuswahlTabelle.TabIndex = 2;
            this.cmbAuswahlTabelle.ValueMember = "Key";
            // 
            // bindingAuswahlTabelle
            // 
            this.bindingAuswahlTabelle.DataSource = typeof(System.Collections.Generic.KeyValuePair<Common_Core.Model.SzenarioDaten.AuswertungDataObjekt, string>);
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1;
            this.splitContainer1.IsSplitterFixed = true;
            this.splitContainer1.Location = new System.Drawing.Point(0, 0);
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.btnDrucken);
            this.splitContainer1.Panel1.Controls.Add(this.panel1);
            this.splitContainer1.Panel1.Controls.Add(this.panelEheleute);
            this.splitContainer1.Panel1.Controls.Add(this.cmbAuswahlTabelle);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.flexTabelle);
            this.splitContainer1.Size = new System.Drawing.Size(777, 222);
            this.splitContainer1.SplitterDistance = 31;
            this.splitContainer1.TabIndex = 4;
            // 
            // btnDrucken
            // 
            this.btnDrucken.BackColor = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Location = new System.Drawing.Point(679, 2);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(95, 25);
            this.btnDrucken.TabIndex = 37;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.radioJahr);
            this.panel1.ClientArea.Controls.Add(this.radioMonat);
            this.panel1.Location = new System.Drawing.Point(480, 2);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(170, 25);
            this.panel1.TabIndex = 4;
            // 
            // radioJahr
            // 
            this.radioJahr.Location = new System.Drawing.Point(97, 0);
            this.radioJahr.Name = "radioJahr";
            this.radioJahr.Size = new System.Drawing.Size(70, 25);
            this.radioJahr.TabIndex = 1;
            this.radioJahr.Text = "pro Jahr";
            // 
            // radioMonat
            // 
            this.radioMonat.Checked = true;
            this.radioMonat.Location = new System.Drawing.Point(12, 0);
            this.radioMonat.Name = "radioMonat";
            this.radioMonat.Size = new System.Drawing.Size(79, 25);
            this.radioMonat.TabIndex = 0;
            this.radioMonat.TabStop = true;
            this.radioMonat.Text = "pro Monat";
            // 
            // panelEheleute
            // 
            this.panelEheleute.ClientArea.Controls.Add(this.radioEhePartner);
            this.panelEheleute.ClientArea.Controls.Add(this.radioInteressent);
            this.panelEheleute.Location = new System.Drawing.Point(288, 2);
            this.panelEheleute.Name = "panelEheleute";
            this.panelEheleute.Size = new System.Drawing.Size(192, 25);
            this.panelEheleute.TabIndex = 3;
            this.panelEheleute.Visible = false;
            // 
            // radioEhePartner
            // 
            this.radioEhePartner.Location = new System.Drawing.Point(101, 0);
            this.radioEhePartner.Name = "radioEhePartner";
            this.radioEhePartner.Size = new System.Drawing.Size(86, 25);
            this.radioEhePartner.TabIndex = 1;
            this.radioEhePartner.TabStop = true;
            this.radioEhePartner.Text = "Partner";
            this.radioEhePartner.CheckedChanged += new System.EventHandler(this.radioEheleute_CheckedChanged);
            // 
            // radioInteressent
            // 
            this.radioInteressent.Checked = true;
            this.radioInteressent.Location = new System.Drawing.Point(5, 0);
            this.radioInteressent.Name = "radioInteressent";
            this.radioInteressent.Size = new System.Drawing.Size(87, 25);
            this.radioInteressent.TabIndex = 0;
            this.radioInteressent.TabStop = true;
            this.radioInteressent.Text = "Interessent";
            // 
            // flexTabelle
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.flexTabelle.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.flexTabelle.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.flexTabelle.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexTabelle.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexTabelle.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.flexTabelle.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexTabelle.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexTabelle.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.flexTabelle.DisplayLayout.MaxColScrollRegions = 1;
            this.flexTabelle.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexTabelle.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexTabelle.DisplayLayout.Override.ActiveRowAppearance = appearance9;
            this.flexTabelle.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.flexTabelle.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.flexTabelle.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.flexTabelle.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.flexTabelle.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.flexTabelle.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.flexTabelle.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.flexTabelle.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.flexTabelle.DisplayLayout.Override.CellAppearance = appearance11;
            this.flexTabelle.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.flexTabelle.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.flexTabelle.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = System.Drawing.SystemColors.Control;
            appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.flexTabelle.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.flexTabelle.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.flexTabelle.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.flexTabelle.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            appearance16.BorderColor = System.Drawing.Color.Silver;
            this.flexTabelle.DisplayLayout.Override.RowAppearance = appearance16;
            this.flexTabelle.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.flexTabelle.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexTabelle.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexTabelle.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
            this.flexTabelle.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
            this.flexTabelle.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.flexTabelle.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.flexTabelle.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.flexTabelle.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.flexTabelle.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.flexTabelle.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.flexTabelle.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flexTabelle.Location = new System.Drawing.Point(0, 0);
            this.flexTabelle.Name = "flexTabelle";
            this.flexTabelle.ShowContextMenuExportToExcel = false;
            this.flexTabelle.ShowContextMenuExportToPdf = false;
            this.flexTabelle.Size = new System.Drawing.Size(777, 187);
            this.flexTabelle.TabIndex = 0;
            this.flexTabelle.Text = "mainGrid1";
            this.flexTabelle.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.flexTabelle.UseOwnExport = false;
            // 
            // VersorgungsAuswertungTabelle
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.splitContainer1);
            this.Name = "VersorgungsAuswertungTabelle";
            this.Size = new System.Drawing.Size(777, 222);
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlTabelle)).EndInit();
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panelEheleute.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.flexTabelle)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
