/*
 * Shows one pension layer of a customer's provision situation in a grid and lets the user add,
 * edit, delete and print its provision entries. A host calls setData, which stores the customer,
 * layer, allowed types and title, then calls DataUpdated; DataUpdated rebuilds the rows through
 * setGridGUI. Each button handler opens a type-specific input dialog, changes the customer's
 * Versorgungssituation and then calls DataUpdated again, so the grid always shows the model after
 * the change. Grid rows map back to entries through ActiveRow.ListIndex into the list that
 * setGridGUI rebuilds on every refresh.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_Print.Interfaces;
using Common_Print.TextGenerators;
using UIBasis = Common_UI.ApplicationImplementation.Base.UIBasis;
using Common_UI;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.EingabeVersorgungswege;
using Common_UI.ButtonControls;
using Common_UI.Components;
using Common_UI.Components.Grids;
using Common_UI.Versorgungssituation;
using Infragistics;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_UI.Versorgungssituation {
    public class SchichtenBasis : UIBasis {
        /// <summary>
        /// Selected layer; it decides which grid columns get a true setting in setGridGUI and which
        /// report name and title btnDrucken_Click uses.
        /// </summary>
        private Common_Base_Calc.Types.Enums.VersorgungsSchicht auswahlSchicht;
        /// <summary>
        /// Controls the boolean setting of the monthly gross contribution column in setGridGUI;
        /// setData defaults it to false.
        /// </summary>
        private bool basisrenteInSchicht2;
        /// <summary>
        /// Heading handed to the AuswahlVersorgungsweg selection dialog in btnNeu_Click.
        /// </summary>
        private String titeltext = String.Empty;
        /// <summary>
        /// Re-entrancy flag for DataUpdated, so a refresh that triggers another DataUpdated call
        /// does not rebuild the grid again.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Entries shown in the grid, in row order; setGridGUI replaces it on every refresh, so an
        /// index taken before a refresh may point elsewhere afterwards.
        /// </summary>
        private IListJN<VersorgungswegBestand> versorgungswegBestaende;
        /// <summary>
        /// Entry types this view may create; btnNeu_Click offers them in a dialog, or uses the
        /// single one directly.
        /// </summary>
        private IListJN<Common_Base_Calc.Types.Enums.VersorgungswegType> versorgungswege;
        /// <summary>
        /// Types hidden in the selection dialog; may be null when setData gets no list.
        /// </summary>
        private IListJN<Common_Base_Calc.Types.Enums.VersorgungswegType> versorgungswegeAusblenden;
        public Infragistics.Win.Misc.UltraButton btnNeu;
        public Infragistics.Win.Misc.UltraButton btnLoeschen;
        public Infragistics.Win.Misc.UltraButton btnBearbeiten;
        public SplitContainer splitContainer1;
        public PrintButton btnDrucken;
        private IContainer components;
        /// <summary>
        /// Protected so derived views can reach the grid from an override of setGridGUI.
        /// </summary>
        protected MainGrid fgSchichtenUebersicht;

        /// <summary>
        /// Images and key handling are set up only when an application context exists; without one
        /// the constructor stops after InitializeComponent and leaves the plain designer layout.
        /// </summary>
        public SchichtenBasis() {
            InitializeComponent();
            if (AppContextProvider.getApplicationContext() == null) {
                return;
            }
            btnNeu.Appearance.Image = ResourceHelper.getResourceImage("NeuerKunde.png");
            btnLoeschen.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
            btnBearbeiten.Appearance.Image = ResourceHelper.getResourceImage("Stift.png");
            registerKeyEventHandler(this);
        }

        /// <summary>
        /// aktualisiert die Eingabemaske bei änderungen im Datenmodell
        /// </summary>
        public override void DataUpdated() {
            // A nested call made while setGridGUI runs returns at once instead of rebuilding the
            // grid again.
            if (updating) {
                return;
            }
            updating = true;
            setGridGUI();
            updating = false;
        }

        /// <returns> the versorgungswegBestaende </returns>
        public IListJN<VersorgungswegBestand> getVersorgungswegBestaende() {
            return versorgungswegBestaende;
        }

        public IListJN<Common_Base_Calc.Types.Enums.VersorgungswegType> getVersorgungswege() {
            return versorgungswege;
        }

        /// <summary>
        /// Sets the customer first and calls DataUpdated last, because setGridGUI reads Kunde,
        /// auswahlSchicht, basisrenteInSchicht2 and the type list; calling DataUpdated earlier
        /// would build the grid from stale fields.
        /// </summary>
        public void setData(Kunde kunde,
                            Common_Base_Calc.Types.Enums.VersorgungsSchicht versorgungsSchicht,
                            IListJN<Common_Base_Calc.Types.Enums.VersorgungswegType> wege, String titel,
                            bool basisrenteSchicht2 = false,
                            IListJN<Common_Base_Calc.Types.Enums.VersorgungswegType> ausblendenList = null) {
            setKunde(kunde);
            auswahlSchicht = versorgungsSchicht;
            setVersorgungswege(wege);
            versorgungswegeAusblenden = ausblendenList;
            basisrenteInSchicht2 = basisrenteSchicht2;
            titeltext = titel;
            DataUpdated();
        }

        /// <param name="value">                   the versorgungswegBestaende to set </param>
        public void setVersorgungswegBestaende(IListJN<VersorgungswegBestand> value) {
            versorgungswegBestaende = value;
        }

        public void setVersorgungswege(IListJN<Common_Base_Calc.Types.Enums.VersorgungswegType> value) {
            versorgungswege = value;
        }

        /// <summary>
        /// Rebuilds the column layout and every row from the model; it is virtual so a derived
        /// layer view can supply its own columns, and it must keep versorgungswegBestaende in the
        /// same order as the rows or ListIndex lookups fail.
        /// </summary>
        protected virtual void setGridGUI() {
            IListJN<GridColumnDescription> columnDescriptionList = new ListJN<GridColumnDescription>();
            // Each description gives header, data type, width in pixels and format string ("C2"
            // currency, "P2" percent, empty for none), followed by a flag and alignment settings.
            columnDescriptionList.add(new GridColumnDescription("fällig", typeof (int), 38, String.Empty, true, null, false));
            columnDescriptionList.add(new GridColumnDescription("Art", typeof (string), 133, String.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT));
            columnDescriptionList.add(new GridColumnDescription("Bezeichnung", typeof (string), 134, String.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT));
            // The flag here follows basisrenteInSchicht2, while the two capital columns below pass
            // true only for SCHICHT_DREI; every other column passes true.
            columnDescriptionList.add(new GridColumnDescription("Bruttobeitrag pro Monat", typeof (decimal), 110, "C2", basisrenteInSchicht2, null, false));
            columnDescriptionList.add(new GridColumnDescription("Kapitalleistung", typeof (decimal), 86, "C2", auswahlSchicht == Common_Base_Calc.Types.Enums.VersorgungsSchicht.SCHICHT_DREI, null, false));
            columnDescriptionList.add(new GridColumnDescription("Kapital zu Rentenbeginn", typeof (decimal), 134, "C2",
                                                                auswahlSchicht == Common_Base_Calc.Types.Enums.VersorgungsSchicht.SCHICHT_DREI, null, false));
            columnDescriptionList.add(new GridColumnDescription("Rente pro Monat", typeof (decimal), 97, "C2", true, null, false));
            columnDescriptionList.add(new GridColumnDescription("Steigerung", typeof (decimal), 65, "P2", true, null, false));
            columnDescriptionList.add(new GridColumnDescription("Zuordnung", typeof (string), 66, String.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT));
            IListJN<object[]> values = new ListJN<object[]>();
            // The list is built from the customer's complete Versorgungsweg list together with the
            // types allowed for this view, and stored so the click handlers can map a grid row
            // back to its entry.
            setVersorgungswegBestaende(ListUtil.getVersorgungswegBestandListe(Kunde.getVersorgungssituation().getVersorgungswegListe(), getVersorgungswege(), true));
            // Each object array must match the column order above, one value per column, nine
            // values in all.
            foreach (VersorgungswegBestand versorgungswegBestand in getVersorgungswegBestaende()) {
                values.add(new object[] {
                                            versorgungswegBestand.getFaellig(),
                                            EnumTextPairProvider.getEnumTextPair(versorgungswegBestand.getVersorgungswegType()).getText(),
                                            versorgungswegBestand.getBezeichnung(),
                                            (versorgungswegBestand.getSparleistung() + versorgungswegBestand.getSparleistung_BAVAG()) / 12,
                                            versorgungswegBestand.getKapitalwertAnsparEndJahrFuerMaske(),
                                            versorgungswegBestand.getKapitalwertRentenStartJahrFuerMaske(),
                                            versorgungswegBestand.getBruttoeinnahmen() / 12, versorgungswegBestand.getRentensteigerung(),
                                            EnumTextPairProvider.getEnumTextPair(versorgungswegBestand.getVipa()).getText()
                                        });
            }
            // The font is set after the data is loaded, so every rebuild ends with the same font
            // settings.
            fgSchichtenUebersicht.setData(columnDescriptionList, values);
            fgSchichtenUebersicht.DisplayLayout.Appearance.FontData.Name = "Microsoft Sans Serif";
            fgSchichtenUebersicht.DisplayLayout.Appearance.FontData.SizeInPoints = 8.25f;
            fgSchichtenUebersicht.Refresh();
        }

        /// <summary>
        /// Also wired to the grid's DoubleClick, so a double-click on a row edits it the same way
        /// as this button.
        /// </summary>
        private void btnBearbeiten_Click(object sender, EventArgs e) {
            // Activates the only row when the customer has exactly one entry, otherwise warns when
            // nothing is selected; with no active row afterwards, the edit is skipped and only the
            // refresh runs.
            checkFgSchichtenUebersichtRowSel();
            if (fgSchichtenUebersicht.ActiveRow != null) {
                // ListIndex is the row's index in the bound list, so it selects the matching entry
                // in versorgungswegBestaende even after the user has sorted by a header.
                VersorgungswegBestand versorgungsweg = getVersorgungswegBestaende().get(fgSchichtenUebersicht.ActiveRow.ListIndex);
                // The case groups must stay in step with the ones in btnNeu_Click, so a type is
                // created and edited with the same dialog; a type that no case lists opens no
                // dialog but is still marked dirty below.
                switch (versorgungsweg.getVersorgungswegType()) {
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_RENTE:
                        editGRV(versorgungsweg);
                        break;
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_RENTE_SCH:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_ERWERBSMINDERUNGSRENTE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_WITWENRENTE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_WAISENRENTE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_BASISRENTE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_STAATLICH_GEFOERDERTE_RENTE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_BEAMTENVERSORGUNG:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_ZUSATZVERSORGUNG_OED:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_PENSIONSZUSAGE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_BETRIEBSRENTE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_VERSORGUNGSWERK:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_LEIBRENTE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_BU_RENTE:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_EU_RENTE:
                        editVersorgungswegRente(versorgungsweg);
                        break;
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_MIETEINNAHMEN:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_UNTERHALTSANSPRUCH:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_VERMOEGEN:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_PACHT:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_SONSTIGE:
                        editVersorgungswegSonstigeErloese(versorgungsweg);
                        break;
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_KLV:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_VERMOEGEN_SOFORT:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_VERMOEGEN_FLEX:    
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_PKV:
                        editVersorgungswegEinmalbeitrag(versorgungsweg);
                        break;
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_ZPV:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_bAV:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_R:
                        editVersorgungswegSparplan(versorgungsweg);
                        break;
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_RLV:
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.R_RLP:
                        editVersorgungswegKLV(versorgungsweg);
                        break;
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_DV40B:
                        editVersorgungswegDV40bKapital(versorgungsweg);
                        break;
                    case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_LAK:
                        editVersorgungswegLAK(versorgungsweg);
                        break;
                }

                // Marked dirty whether the dialog was confirmed or cancelled, so its values are
                // calculated again before the refresh below reads them.
                versorgungsweg.setDirty(true); //um neu berechnen zu lassen
            }

            // Runs even when no row was active, which redraws the grid from the current model.
            DataUpdated();
        }

        private void btnDrucken_Click(object sender, EventArgs e) {
            String titel = String.Empty;
            AuswertungDataObjekt data = new AuswertungDataObjekt();
            // Each known layer sets the report name used by the text generator and the document
            // title; any other value leaves the title empty and the name unset.
            switch (auswahlSchicht) {
                case Common_Base_Calc.Types.Enums.VersorgungsSchicht.SCHICHT_EINS:
                    data.Name = "SCHICHT_EINS";
                    titel = "bestehende Basisversorgung";
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungsSchicht.SCHICHT_ZWEI:
                    data.Name = "SCHICHT_ZWEI";
                    titel = "bestehende Zusatzversorgung";
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungsSchicht.SCHICHT_DREI:
                    data.Name = "SCHICHT_DREI";
                    titel = "bestehende private Versorgung";
                    break;
            }

            // The cover page variant and chart colour are copied from the user settings into the
            // print settings before the dialog is shown, so the report uses the current
            // preferences.
            DokumentenAnsichtDOC doc = new DokumentenAnsichtDOC(titel, new TXTextGenReportBestehendeVersorgung(data), true, false);
            Common_Base.Print.PrintSettings.getInstance()
                                            .setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            Common_Base.Print.PrintSettings.getInstance()
                                            .setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            // The file name is built as last name, first name, title and calculation date joined
            // by underscores, for example "Name_Vorname_bestehende Basisversorgung_" followed by
            // the short date.
            titel = titel + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            doc.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() +
                               "_" + titel;
            doc.ShowDialog(this);
        }

        /// <summary>
        /// Löscht den aktiven Versorgungweg (falls vorhanden) aus der Versorgungsübersicht.
        /// HINWEIS:
        /// Die gesetzliche Altersrente muss als Ganzes immer verplant sein. Die Berechnung
        /// getVoelligeEinkommenDeckung() kann nicht berechnen, wenn nur die Rente für die VIPA1
        /// definiert ist, eigentlicher Rentenbezieher aber VIPA2 ist. Deshalb muss der Versorgungsweg
        /// Gesetzliche Altersrente P1 immer in Verbindung mit Gesetzliche Altersrente P2 gelöscht werden.
        /// </summary>
        private void btnLoeschen_Click(object sender, EventArgs e) {
            // May activate the single row, which fires AfterRowActivate and updates
            // btnLoeschen.Enabled before the check below reads it.
            checkFgSchichtenUebersichtRowSel();
            // The button starts disabled and is only enabled by AfterRowActivate, so nothing is
            // deleted until a row has been activated and passed
            // checkGesetzlicheAltersrenteForDelete.
            if (!btnLoeschen.Enabled) {
                return;
            }
            if (fgSchichtenUebersicht.ActiveRow == null) {
                return;
            }
            VersorgungswegBestand versorgungsweg = getVersorgungswegBestaende().get(fgSchichtenUebersicht.ActiveRow.ListIndex);
            // When the check returns false, every statutory pension of that person is removed
            // through removeGesetzlicheRenten; otherwise only this one entry is removed.
            if (!checkGesetzlicheAltersrenteForDelete(versorgungsweg)) {
                Kunde.getVersorgungssituation().removeGesetzlicheRenten(versorgungsweg.getVipa());
            } else {
                Kunde.getVersorgungssituation().removeVersorgungsweg(versorgungsweg);
            }

            // Refresh rebuilds versorgungswegBestaende, so the deleted entry's row and index
            // disappear together.
            DataUpdated();
        }

        /// <summary>
        /// Fügt eine neuen Versorgungsweg hinzu
        /// </summary>
        private void btnNeu_Click(object sender, EventArgs e) {
            Common_Base_Calc.Types.Enums.VersorgungswegType versorgungswegGewaehlt;
            // With more than one allowed type the user chooses in a dialog and a result other than
            // OK cancels; with exactly one the type is taken without asking.
            if (getVersorgungswege().size() > 1) {
                AuswahlVersorgungsweg av = new AuswahlVersorgungsweg(getVersorgungswege(), titeltext, versorgungswegeAusblenden);
                DialogResult dialogResult = av.ShowDialog();
                av.Dispose();
                if (dialogResult != DialogResult.OK) {
                    return;
                }

                // The chosen type is read from the selection dialog after it has been closed.
                versorgungswegGewaehlt = av.VersorgungswegGewaehlt;
            } else {
                versorgungswegGewaehlt = getVersorgungswege().get(0);
            }

            // Each group of types is sent to a creation method that shows the matching input
            // dialog and adds the entry only when that dialog returns OK.
            switch (versorgungswegGewaehlt) {
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_RENTE:
                    neuGRV();
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_RENTE_SCH:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_ERWERBSMINDERUNGSRENTE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_WITWENRENTE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_WAISENRENTE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_BASISRENTE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_STAATLICH_GEFOERDERTE_RENTE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_BEAMTENVERSORGUNG:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_ZUSATZVERSORGUNG_OED:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_PENSIONSZUSAGE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_BETRIEBSRENTE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_VERSORGUNGSWERK:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_LEIBRENTE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_BU_RENTE:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_EU_RENTE:
                    neuVersorgungswegRente(versorgungswegGewaehlt);
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_MIETEINNAHMEN:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_UNTERHALTSANSPRUCH:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_VERMOEGEN:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_PACHT:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_SONSTIGE:
                    neuVersorgungswegSonstigeErloese(versorgungswegGewaehlt);
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_KLV:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_VERMOEGEN_SOFORT:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_VERMOEGEN_FLEX:    
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_PKV:
                    neuVersorgungswegEinmalbeitrag(versorgungswegGewaehlt);
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_ZPV:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_bAV:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_R:
                    neuVersorgungswegSparplan(versorgungswegGewaehlt);
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_RLV:
                case Common_Base_Calc.Types.Enums.VersorgungswegType.R_RLP:
                    neuVersorgungswegKLV(versorgungswegGewaehlt);
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_DV40B:
                    neuVersorgungswegDV40bKapital(versorgungswegGewaehlt);
                    break;
                case Common_Base_Calc.Types.Enums.VersorgungswegType.VW_LAK:
                    neuVersorgungswegLAK(versorgungswegGewaehlt);
                    break;
            }

            // Refreshes even after a cancelled input dialog, which leaves the grid unchanged
            // because the model was not changed.
            DataUpdated();
        }

        /// <summary>
        /// Counts the entries of the whole Versorgungssituation, not only those of this layer, when
        /// deciding whether to activate the first row automatically.
        /// </summary>
        private void checkFgSchichtenUebersichtRowSel() {
            if (fgSchichtenUebersicht.ActiveRow == null && Kunde.getVersorgungssituation().getVersorgungswegListe().size() == 1 &&
                fgSchichtenUebersicht.Rows.Count > 0) {
                // Activating the row fires AfterRowActivate, which sets btnLoeschen.Enabled for
                // that entry; the method then returns without a message.
                fgSchichtenUebersicht.Rows[0].Activate();
                return;
            }

            if (fgSchichtenUebersicht.ActiveRow == null) {
                new CustomMessageBox("Bitte wählen Sie einen Versorgungsweg aus.", "Hinweis").ShowDialog();
            }
        }

        /// <summary>
        /// Returns false only for a statutory pension entry whose person is in one of the three
        /// listed occupational groups and has DITVERSORGUNGSWERK as compulsory provision; every
        /// other entry returns true. The person is looked up from the entry's VIPA value.
        /// </summary>
        private bool checkGesetzlicheAltersrenteForDelete(VersorgungswegBestand versorgungswegBestand) {
            if (versorgungswegBestand.getVersorgungswegType() == Common_Base_Calc.Types.Enums.VersorgungswegType.VW_GESETZLICHE_RENTE &&
                (Kunde.getPerson(versorgungswegBestand.getVipa()).getBerufsgruppe() == Berufsgruppe.GESETZLICHRENTENVERSICHERTE ||
                 Kunde.getPerson(versorgungswegBestand.getVipa()).getBerufsgruppe() == Berufsgruppe.NORMALE_FREIBERUFLER ||
                 Kunde.getPerson(versorgungswegBestand.getVipa()).getBerufsgruppe() == Berufsgruppe.SOZIALE_BILDENDEKUENSTLER) &&
                Kunde.getPerson(versorgungswegBestand.getVipa()).getPflichtversorgung() == Pflichtversorgung.DITVERSORGUNGSWERK) {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Statutory pensions are edited in ErfassungGRV for the entry's person, with the person
        /// choice hidden.
        /// </summary>
        private void editGRV(VersorgungswegBestand versorgungsweg) {
            showEingabeGesetzlicheRente(versorgungsweg.getVipa(), false);
        }

        /// <summary>
        /// Unlike the other edit methods, this one hands the customer only to the dialog and does
        /// not call setKunde on the entry first.
        /// </summary>
        private void editVersorgungswegDV40bKapital(VersorgungswegBestand versorgungsweg) {
            EingabeVersorgungswegDV40b eingabeDv40B = new EingabeVersorgungswegDV40b(versorgungsweg, Kunde);
            eingabeDv40B.ShowDialog();
        }

        /// <summary>
        /// Each edit method below sets the customer on the entry before opening its dialog, so the
        /// dialog and the later calculation see the same Kunde; the dialog result is not checked
        /// here.
        /// </summary>
        private void editVersorgungswegEinmalbeitrag(VersorgungswegBestand versorgungsweg) {
            versorgungsweg.setKunde(Kunde);
            EingabeVersorgungswegEinmalbeitrag eingabeEmb = new EingabeVersorgungswegEinmalbeitrag(versorgungsweg, Kunde);
            eingabeEmb.ShowDialog();
        }

        private void editVersorgungswegKLV(VersorgungswegBestand versorgungsweg) {
            versorgungsweg.setKunde(Kunde);
            EingabeVersorgungswegKLV eingabeKlv = new EingabeVersorgungswegKLV(versorgungsweg, Kunde);
            eingabeKlv.ShowDialog();
        }

        private void editVersorgungswegLAK(VersorgungswegBestand versorgungsweg) {
            versorgungsweg.setKunde(Kunde);
            // Passes false for the flag that neuVersorgungswegLAK names editVipa.
            EingabeVersorgungswegLAK eingabeLAK = new EingabeVersorgungswegLAK(versorgungsweg, false, Kunde);
            eingabeLAK.ShowDialog();
        }

        private void editVersorgungswegRente(VersorgungswegBestand versorgungsweg) {
            versorgungsweg.setKunde(Kunde);
            // Opens the same pension dialog with the same true flag as neuVersorgungswegRente.
            EingabeVersorgungswegRente eingabeRente = new EingabeVersorgungswegRente(versorgungsweg, true, Kunde);
            eingabeRente.ShowDialog();
        }

        private void editVersorgungswegSonstigeErloese(VersorgungswegBestand versorgungsweg) {
            versorgungsweg.setKunde(Kunde);
            EingabeSonstigeErloese eingabeSonstigeErloese = new EingabeSonstigeErloese(versorgungsweg, Kunde);
            eingabeSonstigeErloese.ShowDialog();
        }

        private void editVersorgungswegSparplan(VersorgungswegBestand versorgungsweg) {
            versorgungsweg.setKunde(Kunde);
            EingabeVersorgungswegSparplan eingabeSparplan = new EingabeVersorgungswegSparplan(versorgungsweg, Kunde);
            eingabeSparplan.ShowDialog();
        }

        /// <summary>
        /// Runs on each row activation, including the one made by checkFgSchichtenUebersichtRowSel,
        /// and keeps btnLoeschen.Enabled equal to the result of
        /// checkGesetzlicheAltersrenteForDelete for the active entry.
        /// </summary>
        private void fgSchichtenUebersicht_AfterRowActivate(object sender, EventArgs e) {
            VersorgungswegBestand versorgungsweg = getVersorgungswegBestaende().get(fgSchichtenUebersicht.ActiveRow.ListIndex);
            if (!checkGesetzlicheAltersrenteForDelete(versorgungsweg)) {
                btnLoeschen.Enabled = false;
            } else {
                btnLoeschen.Enabled = true;
            }
        }

        /// <summary>
        /// Adds the statutory pension for whichever person is still missing it: a single customer
        /// needs only VIPA1, a married one needs both. The entry is created first with
        /// fillGesetzlicheRenten, then the dialog is shown, and a Cancel result removes what was
        /// just created, so a cancelled dialog leaves the model as before.
        /// </summary>
        private void neuGRV() {
            bool grvP1 = Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
            bool grvP2 = Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(Common_Base_Calc.Types.Enums.VIPA.VIPA2);
            // Nothing is left to add: married with both persons covered, or single with VIPA1
            // covered.
            if ((Kunde.isVerheiratet() && grvP1 && grvP2) || (!Kunde.isVerheiratet() && grvP1)) {
                new CustomMessageBox("Es sind bereits alle Daten für die gesetzliche Rente eingegeben.", "Hinweis").ShowDialog();
                return;
            }
            // Married with only VIPA1 covered creates VIPA2, and married with only VIPA2 covered
            // creates VIPA1, each without the person choice.
            if (Kunde.isVerheiratet() && grvP1 && !grvP2) {
                Kunde.getVersorgungssituation().fillGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA2);
                if (showEingabeGesetzlicheRente(Common_Base_Calc.Types.Enums.VIPA.VIPA2, false) == DialogResult.Cancel) {
                    Kunde.getVersorgungssituation().removeGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA2);
                }
            } else if (Kunde.isVerheiratet() && !grvP1 && grvP2) {
                Kunde.getVersorgungssituation().fillGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
                if (showEingabeGesetzlicheRente(Common_Base_Calc.Types.Enums.VIPA.VIPA1, false) == DialogResult.Cancel) {
                    Kunde.getVersorgungssituation().removeGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
                }
            } else if (!Kunde.isVerheiratet() && !grvP1) {
                Kunde.getVersorgungssituation().fillGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
                if (showEingabeGesetzlicheRente(Common_Base_Calc.Types.Enums.VIPA.VIPA1, false) == DialogResult.Cancel) {
                    Kunde.getVersorgungssituation().removeGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
                }
            } else if (Kunde.isVerheiratet() && !grvP1 && !grvP2) {
                Kunde.getVersorgungssituation().fillGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
                if (showEingabeGesetzlicheRente(Common_Base_Calc.Types.Enums.VIPA.VIPA1, true) == DialogResult.Cancel) {
                    Kunde.getVersorgungssituation().removeGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
                    Kunde.getVersorgungssituation().removeGesetzlicheRenten(Common_Base_Calc.Types.Enums.VIPA.VIPA2);
                }
            }
        }

        /// <summary>
        /// The creation methods below share one order: create an entry of the chosen type, set the
        /// customer, show its dialog, and add the entry only on OK; any other result drops the new
        /// entry.
        /// </summary>
        private void neuVersorgungswegDV40bKapital(Common_Base_Calc.Types.Enums.VersorgungswegType versorgungswegGewaehlt) {
            VersorgungswegBestand versorgungsweg = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungsweg.setKunde(Kunde);
            EingabeVersorgungswegDV40b eingabeDv40B = new EingabeVersorgungswegDV40b(versorgungsweg, Kunde);
            DialogResult dialogResult = eingabeDv40B.ShowDialog();
            if (dialogResult != DialogResult.OK) {
                return;
            }

            // Marking dirty and then reading getZinseinnahmen makes the entry calculate its values
            // before it is added.
            eingabeDv40B.Versorgungsweg.setDirty(true);
            eingabeDv40B.Versorgungsweg.getZinseinnahmen(); //löst Berechnung aus...
            Kunde.getVersorgungssituation().addVersorgungsweg(eingabeDv40B.Versorgungsweg);
        }

        private void neuVersorgungswegEinmalbeitrag(Common_Base_Calc.Types.Enums.VersorgungswegType versorgungswegGewaehlt) {
            VersorgungswegBestand versorgungsweg = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungsweg.setKunde(Kunde);
            EingabeVersorgungswegEinmalbeitrag eingabeEmb = new EingabeVersorgungswegEinmalbeitrag(versorgungsweg, Kunde);
            DialogResult dialogResult = eingabeEmb.ShowDialog();
            if (dialogResult != DialogResult.OK) {
                return;
            }

            // The dirty flag must be set before getZinseinnahmen is read so the calculation
            // actually runs.
            eingabeEmb.Versorgungsweg.setDirty(true); //Um die Berechnung auszulösen
            eingabeEmb.Versorgungsweg.getZinseinnahmen(); //löst Berechnung aus...
            Kunde.getVersorgungssituation().addVersorgungsweg(eingabeEmb.Versorgungsweg);
        }

        private void neuVersorgungswegKLV(Common_Base_Calc.Types.Enums.VersorgungswegType versorgungswegGewaehlt) {
            VersorgungswegBestand versorgungsweg = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungsweg.setKunde(Kunde);
            EingabeVersorgungswegKLV eingabeRLV = new EingabeVersorgungswegKLV(versorgungsweg, Kunde);
            DialogResult dialogResult = eingabeRLV.ShowDialog();
            if (dialogResult != DialogResult.OK) {
                return;
            }

            eingabeRLV.Versorgungsweg.setDirty(true);
            // Reading getZinseinnahmen here also calculates the entry before it is added to the
            // model.
            eingabeRLV.Versorgungsweg.getZinseinnahmen();
            Kunde.getVersorgungssituation().addVersorgungsweg(eingabeRLV.Versorgungsweg);
        }

        /// <summary>
        /// Each person can have one agricultural pension fund entry; a single customer is limited
        /// to VIPA1, a married one to VIPA1 and VIPA2.
        /// </summary>
        private void neuVersorgungswegLAK(Common_Base_Calc.Types.Enums.VersorgungswegType versorgungswegGewaehlt) {
            bool lak1 = Kunde.getVersorgungssituation().hatLAK(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
            bool lak2 = Kunde.getVersorgungssituation().hatLAK(Common_Base_Calc.Types.Enums.VIPA.VIPA2);
            if ((Kunde.isVerheiratet() && lak1 && lak2) || (!Kunde.isVerheiratet() && lak1)) {
                new CustomMessageBox("Es sind bereits alle Daten für die landwirtschaftliche Alterkasse eingegeben.", "Hinweis").ShowDialog();
                return;
            }

            VersorgungswegBestand versorgungsweg = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungsweg.setKunde(Kunde);
            bool editVipa = true;
            // When one person already has an entry, the new one is fixed to the other person and
            // the person choice is turned off; with neither covered editVipa stays true.
            if (lak1) {
                versorgungsweg.setVipa(Common_Base_Calc.Types.Enums.VIPA.VIPA2);
                editVipa = false;
            }
            if (lak2) {
                versorgungsweg.setVipa(Common_Base_Calc.Types.Enums.VIPA.VIPA1);
                editVipa = false;
            }
            EingabeVersorgungswegLAK eingabeLAK = new EingabeVersorgungswegLAK(versorgungsweg, editVipa, Kunde);
            DialogResult dialogResult = eingabeLAK.ShowDialog();
            if (dialogResult != DialogResult.OK) {
                return;
            }

            // Calculated in the same dirty-then-read order as the other creation methods before
            // being added.
            eingabeLAK.Versorgungsweg.setDirty(true);
            eingabeLAK.Versorgungsweg.getZinseinnahmen();
            Kunde.getVersorgungssituation().addVersorgungsweg(eingabeLAK.Versorgungsweg);
        }

        /// <summary>
        /// Uses the same dialog as editVersorgungswegRente, and the new entry reaches the model
        /// only after a confirmed dialog.
        /// </summary>
        private void neuVersorgungswegRente(Common_Base_Calc.Types.Enums.VersorgungswegType versorgungswegGewaehlt) {
            VersorgungswegBestand versorgungsweg = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungsweg.setKunde(Kunde);
            EingabeVersorgungswegRente eingabeRente = new EingabeVersorgungswegRente(versorgungsweg, true, Kunde);
            DialogResult dialogResult = eingabeRente.ShowDialog();
            if (dialogResult != DialogResult.OK) {
                return;
            }

            eingabeRente.Versorgungsweg.setDirty(true);
            eingabeRente.Versorgungsweg.getZinseinnahmen();
            Kunde.getVersorgungssituation().addVersorgungsweg(eingabeRente.Versorgungsweg);
        }

        /// <summary>
        /// Covers rent, maintenance, assets, lease and other income, which all share the
        /// EingabeSonstigeErloese dialog.
        /// </summary>
        private void neuVersorgungswegSonstigeErloese(Common_Base_Calc.Types.Enums.VersorgungswegType versorgungswegGewaehlt) {
            VersorgungswegBestand versorgungsweg = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungsweg.setKunde(Kunde);
            EingabeSonstigeErloese eingabeSonstigeErloese = new EingabeSonstigeErloese(versorgungsweg, Kunde);
            DialogResult dialogResult = eingabeSonstigeErloese.ShowDialog();
            if (dialogResult != DialogResult.OK) {
                return;
            }

            eingabeSonstigeErloese.Versorgungsweg.setDirty(true);
            eingabeSonstigeErloese.Versorgungsweg.getZinseinnahmen();
            Kunde.getVersorgungssituation().addVersorgungsweg(eingabeSonstigeErloese.Versorgungsweg);
        }

        private void neuVersorgungswegSparplan(Common_Base_Calc.Types.Enums.VersorgungswegType versorgungswegGewaehlt) {
            VersorgungswegBestand versorgungsweg = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungsweg.setKunde(Kunde);
            // Only the savings plan entry is flagged as calculated before its dialog opens; the
            // other creation methods leave this flag as it is.
            versorgungsweg.setBerechnet(true);
            EingabeVersorgungswegSparplan eingabeSparplan = new EingabeVersorgungswegSparplan(versorgungsweg, Kunde);
            DialogResult dialogResult = eingabeSparplan.ShowDialog();
            if (dialogResult != DialogResult.OK) {
                return;
            }

            // After OK the entry is still marked dirty, so it is calculated again before being
            // added.
            eingabeSparplan.Versorgungsweg.setDirty(true);
            eingabeSparplan.Versorgungsweg.getZinseinnahmen();
            Kunde.getVersorgungssituation().addVersorgungsweg(eingabeSparplan.Versorgungsweg);
        }

        /// <summary>
        /// Shows ErfassungGRV for the given person, with the person choice shown only when showVIPA
        /// is true, and returns the result so neuGRV can undo its prepared entries on Cancel.
        /// </summary>
        private DialogResult showEingabeGesetzlicheRente(Common_Base_Calc.Types.Enums.VIPA? vipa1, bool showVIPA) {
            ErfassungGRV eingabeGRV = new ErfassungGRV(vipa1, showVIPA);
            // The dialog's result is returned without further checks; editGRV ignores it.
            return eingabeGRV.ShowDialog();
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. Der Inhalt der Methode InitializeComponent muss nicht verändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand5 = new Infragistics.Win.UltraWinGrid.UltraGridBand("",
                                                                                                                         -1);
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            this.btnNeu = new Infragistics.Win.Misc.UltraButton();
            this.btnLoeschen = new Infragistics.Win.Misc.UltraButton();
            this.btnBearbeiten = new Infragistics.Win.Misc.UltraButton();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.fgSchichtenUebersicht = new Common_UI.Components.Grids.MainGrid();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgSchichtenUebersicht)).BeginInit();
            this.SuspendLayout();
            // 
            // btnNeu
            // 
            this.btnNeu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom
                                                                        | System.Windows.Forms.AnchorStyles.Left)));
            this.btnNeu.BackColor = System.Drawing.SystemColors.Window;
            this.btnNeu.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))),
                                                                               ((int)(((byte)(185)))));
            this.btnNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.btnNeu.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnNeu.Location = new System.Drawing.Point(3, 2);
            this.btnNeu.Name = "btnNeu";
            this.btnNeu.Size = new System.Drawing.Size(106, 23);
            this.btnNeu.TabIndex = 1;
            this.btnNeu.Tag = "buttonDefault";
            this.btnNeu.Text = "Neu";
            this.btnNeu.Click += new System.EventHandler(this.btnNeu_Click);
            // 
            // btnLoeschen
            // 
            this.btnLoeschen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom
                                                                             | System.Windows.Forms.AnchorStyles.Left)));
            this.btnLoeschen.BackColor = System.Drawing.SystemColors.Window;
            this.btnLoeschen.Enabled = false;
            this.btnLoeschen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))),
                                                                                    ((int)(((byte)(185)))));
            this.btnLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.btnLoeschen.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnLoeschen.Location = new System.Drawing.Point(241, 2);
            this.btnLoeschen.Name = "btnLoeschen";
            this.btnLoeschen.Size = new System.Drawing.Size(106, 23);
            this.btnLoeschen.TabIndex = 3;
            this.btnLoeschen.Tag = "buttonDefault";
            this.btnLoeschen.Text = "Löschen";
            this.btnLoeschen.Click += new System.EventHandler(this.btnLoeschen_Click);
            // 
            // btnBearbeiten
            // 
            this.btnBearbeiten.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom
                                                                               | System.Windows.Forms.AnchorStyles.Left)));
            this.btnBearbeiten.BackColor = System.Drawing.SystemColors.Window;
            this.btnBearbeiten.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))),
                                                                                      ((int)(((byte)(185)))));
            this.btnBearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.btnBearbeiten.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnBearbeiten.Location = new System.Drawing.Point(122, 2);
            this.btnBearbeiten.Name = "btnBearbeiten";
            this.btnBearbeiten.Size = new System.Drawing.Size(106, 23);
            this.btnBearbeiten.TabIndex = 2;
            this.btnBearbeiten.Tag = "buttonDefault";
            this.btnBearbeiten.Text = "Bearbeiten";
            this.btnBearbeiten.Click += new System.EventHandler(this.btnBearbeiten_Click);
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2;
            this.splitContainer1.IsSplitterFixed = true;
            this.splitContainer1.Location = new System.Drawing.Point(0, 0);
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.fgSchichtenUebersicht);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.btnDrucken);
            this.splitContainer1.Panel2.Controls.Add(this.btnLoeschen);
            this.splitContainer1.Panel2.Controls.Add(this.btnNeu);
            this.splitContainer1.Panel2.Controls.Add(this.btnBearbeiten);
            this.splitContainer1.Size = new System.Drawing.Size(682, 223);
            this.splitContainer1.SplitterDistance = 189;
            this.splitContainer1.TabIndex = 35;
            this.splitContainer1.TabStop = false;
            // 
            // fgSchichtenUebersicht
            // 
            appearance5.BackColor = System.Drawing.SystemColors.Window;
            appearance5.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgSchichtenUebersicht.DisplayLayout.Appearance = appearance5;
            ultraGridBand5.Expandable = false;
            appearance39.BackColor = System.Drawing.Color.White;
            ultraGridBand5.Header.Appearance = appearance39;
            appearance40.BackColor = System.Drawing.Color.White;
            ultraGridBand5.Override.FixedRowAppearance = appearance40;
            this.fgSchichtenUebersicht.DisplayLayout.BandsSerializer.Add(ultraGridBand5);
            this.fgSchichtenUebersicht.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgSchichtenUebersicht.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgSchichtenUebersicht.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance37.BackColor = System.Drawing.Color.White;
            this.fgSchichtenUebersicht.DisplayLayout.EmptyRowSettings.CellAppearance = appearance37;
            appearance36.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance36.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance36.BorderColor = System.Drawing.SystemColors.Window;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.Appearance = appearance36;
            appearance42.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.BandLabelAppearance = appearance42;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.Hidden = true;
            appearance41.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance41.BackColor2 = System.Drawing.SystemColors.Control;
            appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance41.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.PromptAppearance = appearance41;
            this.fgSchichtenUebersicht.DisplayLayout.MaxColScrollRegions = 1;
            this.fgSchichtenUebersicht.DisplayLayout.MaxRowScrollRegions = 1;
            appearance38.BackColor = System.Drawing.SystemColors.Window;
            appearance38.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgSchichtenUebersicht.DisplayLayout.Override.ActiveCellAppearance = appearance38;
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgSchichtenUebersicht.DisplayLayout.Override.ActiveRowAppearance = appearance1;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgSchichtenUebersicht.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgSchichtenUebersicht.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgSchichtenUebersicht.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance13.BackColor = System.Drawing.SystemColors.Window;
            this.fgSchichtenUebersicht.DisplayLayout.Override.CardAreaAppearance = appearance13;
            appearance8.BorderColor = System.Drawing.Color.Silver;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.fgSchichtenUebersicht.DisplayLayout.Override.CellAppearance = appearance8;
            this.fgSchichtenUebersicht.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.fgSchichtenUebersicht.DisplayLayout.Override.CellPadding = 0;
            appearance24.BackColor = System.Drawing.Color.White;
            this.fgSchichtenUebersicht.DisplayLayout.Override.FixedHeaderAppearance = appearance24;
            appearance22.BackColor = System.Drawing.Color.White;
            this.fgSchichtenUebersicht.DisplayLayout.Override.FixedRowAppearance = appearance22;
            this.fgSchichtenUebersicht.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance16.BackColor = System.Drawing.SystemColors.Control;
            appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance16.BorderColor = System.Drawing.SystemColors.Window;
            this.fgSchichtenUebersicht.DisplayLayout.Override.GroupByRowAppearance = appearance16;
            appearance4.TextHAlignAsString = "Left";
            this.fgSchichtenUebersicht.DisplayLayout.Override.HeaderAppearance = appearance4;
            this.fgSchichtenUebersicht.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgSchichtenUebersicht.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgSchichtenUebersicht.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance17.BackColor = System.Drawing.SystemColors.Window;
            appearance17.BorderColor = System.Drawing.Color.Silver;
            this.fgSchichtenUebersicht.DisplayLayout.Override.RowAppearance = appearance17;
            this.fgSchichtenUebersicht.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgSchichtenUebersicht.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgSchichtenUebersicht.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgSchichtenUebersicht.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgSchichtenUebersicht.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance28.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgSchichtenUebersicht.DisplayLayout.Override.TemplateAddRowAppearance = appearance28;
            this.fgSchichtenUebersicht.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgSchichtenUebersicht.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgSchichtenUebersicht.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgSchichtenUebersicht.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgSchichtenUebersicht.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgSchichtenUebersicht.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgSchichtenUebersicht.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgSchichtenUebersicht.Location = new System.Drawing.Point(0, 0);
            this.fgSchichtenUebersicht.Name = "fgSchichtenUebersicht";
            this.fgSchichtenUebersicht.ShowContextMenuExportToExcel = false;
            this.fgSchichtenUebersicht.ShowContextMenuExportToPdf = false;
            this.fgSchichtenUebersicht.Size = new System.Drawing.Size(682, 189);
            this.fgSchichtenUebersicht.TabIndex = 0;
            this.fgSchichtenUebersicht.Tag = "";
            this.fgSchichtenUebersicht.Text = "mainGrid1";
            this.fgSchichtenUebersicht.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgSchichtenUebersicht.UseOwnExport = false;
            this.fgSchichtenUebersicht.AfterRowActivate += new System.EventHandler(this.fgSchichtenUebersicht_AfterRowActivate);
            this.fgSchichtenUebersicht.DoubleClick += new System.EventHandler(this.btnBearbeiten_Click);
            // 
            // btnDrucken
            // 
            this.btnDrucken.BackColor = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.btnDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Location = new System.Drawing.Point(360, 2);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(106, 23);
            this.btnDrucken.TabIndex = 42;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // SchichtenBasis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.splitContainer1);
            this.Name = "SchichtenBasis";
            this.Size = new System.Drawing.Size(682, 223);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.fgSchichtenUebersicht)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
