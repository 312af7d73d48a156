/*
 * Shows the client's retirement income entries in one grid and lets the user add, edit and delete
 * them through dialogs chosen by entry type. setData reads the Versorgungssituation from the base
 * class's Kunde and calls DataUpdated. DataUpdated turns the entry list from ListUtil into one
 * grid row per entry and keeps that list in versorgungswegBestaende. The three button handlers
 * share that list: new picks a type and routes to a creation method, while edit and delete find
 * the selected row's entry by ListIndex. The handlers rebuild the grid after acting. Statutory and
 * agricultural pension entries follow a one-per-person rule, and statutory pensions are filled and
 * removed per person rather than per row.
 */
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.Components.Grids;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.EingabeVersorgungswege;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.Versorgungssituation;
namespace DrateMex.DRAMEVANCustom
{
    /// <summary>
    /// Screen listing every retirement income source of the client and, if married, the partner.
    /// New entries go into the model only when their dialog returns OK; edits and deletes act on
    /// the model directly. The grid is rebuilt from the model after every action.
    /// </summary>
    public class ErfassungBruttoVersorgung : UIDetailmasken
    {
        /// <summary>
        /// Set only in setData, and used only by the non-statutory delete. Every other path reads
        /// base.Kunde.getVersorgungssituation() again at the time of the call.
        /// </summary>
        private Common_Core.Model.Personendaten.Versorgungssituation.Versorgungssituation versorgungssituation;
        /// <summary>
        /// Re-entrancy guard for DataUpdated. A call made while a rebuild is running is dropped,
        /// not queued.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Replaced by a new list from ListUtil on every rebuild, so an index taken from the grid
        /// matches it only until the next DataUpdated call. Null until the first setData.
        /// </summary>
        private IListJN<VersorgungswegBestand> versorgungswegBestaende;
        /// <summary>
        /// Holds designer components. It is created first in InitializeComponent and disposed in
        /// Dispose.
        /// </summary>
        private IContainer components;
        /// <summary>
        /// Protected, so derived screens can reach the buttons. Their Click handlers are attached
        /// in InitializeComponent.
        /// </summary>
        protected Infragistics.Win.Misc.UltraButton btnLoeschen;
        protected Infragistics.Win.Misc.UltraButton btnBearbeiten;
        protected Infragistics.Win.Misc.UltraButton btnNeu;
        /// <summary>
        /// Filled only through setData(spalten, zeilen) in DataUpdated. Its ActiveRow decides which
        /// entry edit and delete act on.
        /// </summary>
        private MainGrid fgSchichtenUebersicht;

        public ErfassungBruttoVersorgung()
        {
            // InitializeComponent creates the buttons, so the image assignments below must come
            // after it or they would hit null fields.
            this.InitializeComponent();
            // Without an application context, as in the designer, images and key handling are
            // skipped so the form can still be created.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            // Images are looked up by file name through ResourceHelper. The buttons also keep the
            // text labels set in InitializeComponent.
            this.btnNeu.Appearance.Image = ResourceHelper.getResourceImage("NeuerKunde.png");
            this.btnLoeschen.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
            this.btnBearbeiten.Appearance.Image = ResourceHelper.getResourceImage("Stift.png");
            // Hooks this form into the base class's key handling. Like the images, this only
            // happens when an application context exists.
            this.registerKeyEventHandler(this);
        }

        /// <summary>
        /// Must run before any button is used. It fills versorgungswegBestaende, which edit and
        /// delete index into, and the cached versorgungssituation, which delete uses.
        /// </summary>
        public void setData()
        {
            // Needs base.Kunde set beforehand. The situation is read once here and cached for
            // delete.
            this.versorgungssituation = base.Kunde.getVersorgungssituation();
            // Builds the grid and the index list. Calling setData again refreshes both from the
            // current model.
            this.DataUpdated();
        }

        /// <summary>
        /// Rebuilds columns and rows from scratch on each call and hands both to the grid in a
        /// single setData call.
        /// </summary>
        private void DataUpdated()
        {
            // A nested call made during setData returns at once, so the outer rebuild alone fills
            // the grid.
            if (this.updating)
                return;
            // Set before any grid work, so a DataUpdated call triggered from inside the rebuild
            // returns at the guard.
            this.updating = true;
            // Column order here must match the order of values in each row array below.
            IListJN<GridColumnDescription> spalten = new ListJN<GridColumnDescription>();
            // Fällig is an int column and takes getFaellig() as the first value of each row.
            spalten.add(new GridColumnDescription("Fällig", typeof(int), 38, string.Empty, true, null, false));
            // The text columns Art, Bezeichnung and Zuordnung use the longer constructor, which
            // also takes two alignment arguments, both Right here.
            spalten.add(new GridColumnDescription("Art", typeof(string), 133, string.Empty, true, GridColumnDescription.TextAlignment.Right, null, false, GridColumnDescription.TextAlignment.Right));
            spalten.add(new GridColumnDescription("Bezeichnung", typeof(string), 134, string.Empty, true, GridColumnDescription.TextAlignment.Right, null, false, GridColumnDescription.TextAlignment.Right));
            // "C2" is the .NET currency format with two decimals in the current culture, so 1500
            // shows as 1.500,00 € under a German culture.
            spalten.add(new GridColumnDescription("Kapitalleistung", typeof(decimal), 99, "C2", true, null, false));
            spalten.add(new GridColumnDescription("Kapital zu Rentenbeginn", typeof(decimal), 139, "C2", true, null, false));
            // The column is decimal, so the division by 12 in the row keeps cents. For example,
            // 10000 a year gives 833.333…, shown as 833,33 € after C2 rounding.
            spalten.add(new GridColumnDescription("Rente pro Monat", typeof(decimal), 101, "C2", true, null, false));
            spalten.add(new GridColumnDescription("Steigerung", typeof(decimal), 65, "P2", true, null, false));
            // Zuordnung shows the display text of the entry's VIPA value, Kunde or Partner.
            spalten.add(new GridColumnDescription("Zuordnung", typeof(string), 66, string.Empty, true, GridColumnDescription.TextAlignment.Right, null, false, GridColumnDescription.TextAlignment.Right));
            // Each row is an object[8] whose positions follow the eight columns above.
            IListJN<object[]> zeilen = new ListJN<object[]>();
            // This list is the only link from a grid row back to its model object. Edit and delete
            // look entries up by ActiveRow.ListIndex, so rows must be added in this list's order,
            // one per entry.
            this.versorgungswegBestaende = ListUtil.getVersorgungswegBestandListe(base.Kunde.getVersorgungssituation().getVersorgungswegListe(), null, true);
            // Each pass adds exactly one row, so the grid's row count equals
            // versorgungswegBestaende.size(). The single-entry case in
            // checkFgSchichtenUebersichtRowSel relies on this.
            foreach (VersorgungswegBestand versorgungswegBestand in (IEnumerable<VersorgungswegBestand>)this.versorgungswegBestaende)
            {
                // Art starts as the display text of the entry's VersorgungswegType and is
                // overridden for one type below.
                string art = EnumTextPairProvider.getEnumTextPair(versorgungswegBestand.getVersorgungswegType()).getText();
                // This type shows a fixed label instead of its enum text.
                if (versorgungswegBestand.getVersorgungswegType() == VersorgungswegType.ARBEITGEBER_PENSIONSKASSE)
                    art = "Unterstützungskasse, Direktzusage";
                // The monthly figure is annual gross divided by 12 in decimal, e.g. 18000 gives
                // 1500.00. Steigerung uses the "P2" format, which multiplies by 100, so 0.015
                // shows as 1.50 %.
                zeilen.add(new object[8]{ versorgungswegBestand.getFaellig(), art, versorgungswegBestand.getBezeichnung(), versorgungswegBestand.getKapitalwertAnsparEndJahrFuerMaske(), versorgungswegBestand.getKapitalwertRentenStartJahrFuerMaske(), versorgungswegBestand.getBruttoeinnahmen() / 12M, versorgungswegBestand.getRentensteigerung(), EnumTextPairProvider.getEnumTextPair(versorgungswegBestand.getVipa()).getText() });
            }
            // Columns and rows go to the grid together, and the row list is complete before this
            // call.
            this.fgSchichtenUebersicht.setData(spalten, zeilen);
            // Refresh repaints the grid so the new rows appear at once.
            this.fgSchichtenUebersicht.Refresh();
            // Cleared only after the grid holds the new data, which ends the guarded span.
            this.updating = false;
        }

        /// <summary>
        /// Returns the dialog result so neuGRV can undo its fill on Cancel, while editGRV ignores
        /// it. The dialog gets the person and whether to offer a person choice.
        /// </summary>
        private DialogResult showEingabeGesetzlicheRente(VIPA? vipa, bool showVIPA)
        {
            // A new dialog object is created per call, and ShowDialog(this) makes this form its
            // owner.
            return new ErfassungGRV(vipa, showVIPA).ShowDialog(this);
        }

        /// <summary>
        /// Edit and delete call this before reading ActiveRow.ListIndex. Activating the only row is
        /// what lets their own null check pass in that case.
        /// </summary>
        private void checkFgSchichtenUebersichtRowSel()
        {
            // With exactly one entry and no active row, that row is activated for the user.
            // Otherwise a hint is shown. Callers must check ActiveRow again afterwards. With no
            // entries the hint appears and nothing happens.
            if (this.fgSchichtenUebersicht.ActiveRow == null && this.versorgungswegBestaende.size() == 1)
                this.fgSchichtenUebersicht.Rows[0].Activate();
            else if (this.fgSchichtenUebersicht.ActiveRow == null)
                new CustomMessageBox("Bitte wählen Sie einen Versorgungsweg aus.", "Hinweis").ShowDialog(this);
        }

        /// <summary>
        /// Cancelling the type selection leaves the model unchanged. A type not handled in the
        /// switch adds nothing, but the grid is still rebuilt.
        /// </summary>
        private void btnNeu_Click(object sender, EventArgs e)
        {
            // The picker offers the kinds of income the switch below takes in.
            AuswahlVersorgungsweg versorgungsweg = new AuswahlVersorgungsweg(new ListJN<VersorgungswegType>(new[] {
                VersorgungswegType.GESETZLICHE_RENTE, VersorgungswegType.DIREKTVERSICHERUNG, VersorgungswegType.PENSIONSFONDS,
                VersorgungswegType.RENTENVERSICHERUNG_9_1_2_EINMALEINLAGE, VersorgungswegType.ARBEITGEBER_PENSIONSKASSE,
                VersorgungswegType.RIESTERPOLICE, VersorgungswegType.PRIVATE_RENTE_OHNE_ZULAGE, VersorgungswegType.KRANKENTAGEGELDVERSICHERUNG,
                VersorgungswegType.KONTOERLOESE, VersorgungswegType.BAV_AGLZ, VersorgungswegType.BAV_LZA, VersorgungswegType.SONSTIGE_EINMALZAHLUNG,
                VersorgungswegType.EINMALBEITRAG, VersorgungswegType.KRANKENZUSATZ, VersorgungswegType.PFLEGEZUSATZ,
                VersorgungswegType.KAPITAL_DV40B, VersorgungswegType.LANDWIRTSCHAFTLICHE_ALTERSVERSICHERUNG }), "Versorgung erfassen", null);
            // Cancel or any other non-OK result ends here without a rebuild, since nothing was
            // changed.
            if (versorgungsweg.ShowDialog(this) != DialogResult.OK)
                return;
            // Each of the 17 types offered above has a case. The edit switch in
            // btnBearbeiten_Click groups the same types the same way, so a new type needs a case
            // in both.
            switch (versorgungsweg.VersorgungswegGewaehlt)
            {
                case VersorgungswegType.GESETZLICHE_RENTE:
                    this.neuGRV();
                    break;
                // These ten types share the Rente dialog. The chosen type is passed on, so the new
                // entry carries it.
                case VersorgungswegType.DIREKTVERSICHERUNG:
                case VersorgungswegType.PENSIONSFONDS:
                case VersorgungswegType.RENTENVERSICHERUNG_9_1_2_EINMALEINLAGE:
                case VersorgungswegType.ARBEITGEBER_PENSIONSKASSE:
                case VersorgungswegType.RIESTERPOLICE:
                case VersorgungswegType.PRIVATE_RENTE_OHNE_ZULAGE:
                case VersorgungswegType.KRANKENTAGEGELDVERSICHERUNG:
                case VersorgungswegType.KONTOERLOESE:
                case VersorgungswegType.BAV_AGLZ:
                case VersorgungswegType.BAV_LZA:
                    this.neuVersorgungswegRente(versorgungsweg.VersorgungswegGewaehlt);
                    break;
                case VersorgungswegType.SONSTIGE_EINMALZAHLUNG:
                    this.neuVersorgungswegSonstigeErloese(versorgungsweg.VersorgungswegGewaehlt);
                    break;
                case VersorgungswegType.EINMALBEITRAG:
                    this.neuVersorgungswegEinmalbeitrag(versorgungsweg.VersorgungswegGewaehlt);
                    break;
                // Both types share the KLV dialog.
                case VersorgungswegType.KRANKENZUSATZ:
                case VersorgungswegType.PFLEGEZUSATZ:
                    this.neuVersorgungswegKLV(versorgungsweg.VersorgungswegGewaehlt);
                    break;
                case VersorgungswegType.KAPITAL_DV40B:
                    this.neuVersorgungswegDV40bKapital(versorgungsweg.VersorgungswegGewaehlt);
                    break;
                case VersorgungswegType.LANDWIRTSCHAFTLICHE_ALTERSVERSICHERUNG:
                    this.neuVersorgungswegLAK(versorgungsweg.VersorgungswegGewaehlt);
                    break;
            }
            // Runs even when a creation dialog was cancelled or a hint was shown, which rebuilds
            // an unchanged grid.
            this.DataUpdated();
        }

        /// <summary>
        /// Allows one statutory pension per person: client only if unmarried, client and partner if
        /// married. Data is filled into the model before the dialog opens. Only a Cancel result
        /// removes it again, so any other non-OK result keeps the filled entries.
        /// </summary>
        private void neuGRV()
        {
            // Both flags are read once before any fill. The branches below rely on these values,
            // not on the model after a fill.
            bool gesetzlicheAltersrente1 = base.Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.Kunde);
            bool gesetzlicheAltersrente2 = base.Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.Partner);
            // Shows the hint when nothing is left to add: for example, an unmarried client with a
            // client pension, or a married client where both persons have one. For an unmarried
            // client, the partner flag plays no part in any branch.
            if (base.Kunde.isVerheiratet() && gesetzlicheAltersrente1 && gesetzlicheAltersrente2 || !base.Kunde.isVerheiratet() && gesetzlicheAltersrente1)
            {
                // Shown with this form as owner. Nothing is filled, and the caller still rebuilds
                // the grid.
                new CustomMessageBox("Es sind bereits alle Daten für die gesetzliche Rente eingegeben.", "Hinweis").ShowDialog(this);
            }
            else
            {
                // Married, and only the client has one: the dialog is fixed to the partner, with
                // no person choice.
                if (base.Kunde.isVerheiratet() && gesetzlicheAltersrente1 && !gesetzlicheAltersrente2)
                {
                    base.Kunde.getVersorgungssituation().fillGesetzlicheRenten(VIPA.Partner);
                    // Cancel undoes only the partner fill here and leaves the client's existing
                    // pension untouched.
                    if (this.showEingabeGesetzlicheRente(new VIPA?(VIPA.Partner), false) == DialogResult.Cancel)
                        base.Kunde.getVersorgungssituation().removeGesetzlicheRenten(new VIPA?(VIPA.Partner));
                }
                else if (base.Kunde.isVerheiratet() && !gesetzlicheAltersrente1 && gesetzlicheAltersrente2)
                {
                    // Mirror case: the partner has one and the client does not, so the client is
                    // filled and shown without a person choice. Cancel removes only the client's
                    // entries.
                    base.Kunde.getVersorgungssituation().fillGesetzlicheRenten(VIPA.Kunde);
                    if (this.showEingabeGesetzlicheRente(new VIPA?(VIPA.Kunde), false) == DialogResult.Cancel)
                        base.Kunde.getVersorgungssituation().removeGesetzlicheRenten(new VIPA?(VIPA.Kunde));
                }
                else if (!base.Kunde.isVerheiratet() && !gesetzlicheAltersrente1)
                {
                    // Unmarried without a statutory pension, so only the client can receive one.
                    base.Kunde.getVersorgungssituation().fillGesetzlicheRenten(VIPA.Kunde);
                    if (this.showEingabeGesetzlicheRente(new VIPA?(VIPA.Kunde), false) == DialogResult.Cancel)
                        base.Kunde.getVersorgungssituation().removeGesetzlicheRenten(new VIPA?(VIPA.Kunde));
                }
                else
                {
                    // Married and neither person has one: the dialog may offer the person choice.
                    // Cancel removes both persons' statutory pensions, because either may have
                    // been filled.
                    base.Kunde.getVersorgungssituation().fillGesetzlicheRenten(VIPA.Kunde);
                    // Only the client is filled before the dialog, even though this call allows
                    // the person choice.
                    if (this.showEingabeGesetzlicheRente(new VIPA?(VIPA.Kunde), true) == DialogResult.Cancel)
                    {
                        base.Kunde.getVersorgungssituation().removeGesetzlicheRenten(new VIPA?(VIPA.Kunde));
                        base.Kunde.getVersorgungssituation().removeGesetzlicheRenten(new VIPA?(VIPA.Partner));
                    }
                }
            }
        }

        /// <summary>
        /// The entry is created and linked to the client before the dialog so the dialog edits it.
        /// The model receives the dialog's Versorgungsweg, and only on OK.
        /// </summary>
        private void neuVersorgungswegRente(VersorgungswegType versorgungswegGewaehlt)
        {
            // The new entry is not in the model yet. If the dialog is not confirmed, it is simply
            // dropped.
            VersorgungswegBestand versorgungswegBestand = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungswegBestand.setKunde(base.Kunde);
            // Creation and editing pass the same two true flags to this dialog.
            EingabeVersorgungswegRente versorgungswegRente = new EingabeVersorgungswegRente(versorgungswegBestand, true, true, base.Kunde);
            if (versorgungswegRente.ShowDialog(this) != DialogResult.OK)
                return;
            base.Kunde.getVersorgungssituation().addVersorgungsweg(versorgungswegRente.Versorgungsweg);
        }

        /// <summary>
        /// Same create, confirm and add sequence as neuVersorgungswegRente, using the dialog for
        /// SONSTIGE_EINMALZAHLUNG.
        /// </summary>
        private void neuVersorgungswegSonstigeErloese(VersorgungswegType versorgungswegGewaehlt)
        {
            VersorgungswegBestand versorgungswegBestand = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungswegBestand.setKunde(base.Kunde);
            EingabeSonstigeErloese sonstigeErloese = new EingabeSonstigeErloese(versorgungswegBestand, base.Kunde);
            if (sonstigeErloese.ShowDialog(this) != DialogResult.OK)
                return;
            base.Kunde.getVersorgungssituation().addVersorgungsweg(sonstigeErloese.Versorgungsweg);
        }

        /// <summary>
        /// Same sequence for EINMALBEITRAG entries.
        /// </summary>
        private void neuVersorgungswegEinmalbeitrag(VersorgungswegType versorgungswegGewaehlt)
        {
            VersorgungswegBestand versorgungswegBestand = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungswegBestand.setKunde(base.Kunde);
            EingabeVersorgungswegEinmalbeitrag einmalbeitrag = new EingabeVersorgungswegEinmalbeitrag(versorgungswegBestand, base.Kunde);
            if (einmalbeitrag.ShowDialog(this) != DialogResult.OK)
                return;
            base.Kunde.getVersorgungssituation().addVersorgungsweg(einmalbeitrag.Versorgungsweg);
        }

        /// <summary>
        /// Same sequence for KRANKENZUSATZ and PFLEGEZUSATZ. The single true flag matches the one
        /// passed when editing.
        /// </summary>
        private void neuVersorgungswegKLV(VersorgungswegType versorgungswegGewaehlt)
        {
            VersorgungswegBestand versorgungswegBestand = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungswegBestand.setKunde(base.Kunde);
            EingabeVersorgungswegKLV versorgungswegKlv = new EingabeVersorgungswegKLV(versorgungswegBestand, true, base.Kunde);
            if (versorgungswegKlv.ShowDialog(this) != DialogResult.OK)
                return;
            base.Kunde.getVersorgungssituation().addVersorgungsweg(versorgungswegKlv.Versorgungsweg);
        }

        /// <summary>
        /// Same sequence for KAPITAL_DV40B, with extra steps after a confirmed dialog.
        /// </summary>
        private void neuVersorgungswegDV40bKapital(VersorgungswegType versorgungswegGewaehlt)
        {
            VersorgungswegBestand versorgungswegBestand = new VersorgungswegBestand(versorgungswegGewaehlt);
            versorgungswegBestand.setKunde(base.Kunde);
            EingabeVersorgungswegDV40b versorgungswegDv40b = new EingabeVersorgungswegDV40b(versorgungswegBestand, base.Kunde);
            // Shown without an owner window, unlike the dialogs above.
            if (versorgungswegDv40b.ShowDialog() != DialogResult.OK)
                return;
            // The entry is marked dirty before getZinseinnahmen is read. The result is unused
            // here, so only the call's effect on the entry matters. Keep this order before adding.
            versorgungswegDv40b.Versorgungsweg.setDirty(true);
            versorgungswegDv40b.Versorgungsweg.getZinseinnahmen();
            // Added only after the dirty flag and the getZinseinnahmen call on the same object.
            base.Kunde.getVersorgungssituation().addVersorgungsweg(versorgungswegDv40b.Versorgungsweg);
        }

        /// <summary>
        /// Same one-per-person rule as for the statutory pension. When one person already has an
        /// entry, the new one is preset to the other person.
        /// </summary>
        private void neuVersorgungswegLAK(VersorgungswegType versorgungswegGewaehlt)
        {
            // Flags are read once, as in neuGRV. Unlike the statutory case, nothing is put into
            // the model before OK, so a cancelled dialog leaves nothing to undo.
            bool kundeHatLAK = base.Kunde.getVersorgungssituation().hatLAK(VIPA.Kunde);
            bool partnerHatLAK = base.Kunde.getVersorgungssituation().hatLAK(VIPA.Partner);
            // For example, an unmarried client who already has an entry gets the hint, while an
            // unmarried client whose partner has one does not.
            if (base.Kunde.isVerheiratet() && kundeHatLAK && partnerHatLAK || !base.Kunde.isVerheiratet() && kundeHatLAK)
            {
                // Unlike the statutory hint, this message box is shown without an owner window.
                new CustomMessageBox("Es sind bereits alle Daten für die landwirtschaftliche Alterkasse eingegeben.", "Hinweis").ShowDialog();
            }
            else
            {
                VersorgungswegBestand versorgungswegBestand = new VersorgungswegBestand(versorgungswegGewaehlt);
                versorgungswegBestand.setKunde(base.Kunde);
                // Ends up true only when neither person has an entry, whether or not the client is
                // married. False means the person is preset and passed to the dialog as such.
                bool verheiratet = true;
                // At most one of the two checks below is true here, because kundeHatLAK is only
                // reached as true when the client is married and the partner has no entry.
                // Example: married and the client has one, so the entry is preset to Partner and
                // the flag becomes false.
                if (kundeHatLAK)
                {
                    versorgungswegBestand.setVipa(new VIPA?(VIPA.Partner));
                    verheiratet = false;
                }
                if (partnerHatLAK)
                {
                    versorgungswegBestand.setVipa(new VIPA?(VIPA.Kunde));
                    verheiratet = false;
                }
                EingabeVersorgungswegLAK versorgungswegLak = new EingabeVersorgungswegLAK(versorgungswegBestand, verheiratet, base.Kunde);
                // Shown without an owner window. A non-OK result drops the new entry.
                if (versorgungswegLak.ShowDialog() != DialogResult.OK)
                    return;
                // Same order as for DV40b: mark dirty, read getZinseinnahmen, then add.
                versorgungswegLak.Versorgungsweg.setDirty(true);
                versorgungswegLak.Versorgungsweg.getZinseinnahmen();
                // The entry enters the model last, after the dirty flag and the getZinseinnahmen
                // call.
                base.Kunde.getVersorgungssituation().addVersorgungsweg(versorgungswegLak.Versorgungsweg);
            }
        }

        /// <summary>
        /// Edit dialogs work on the listed model object itself. Their results are not checked, and
        /// the grid is rebuilt whatever the user chose.
        /// </summary>
        private void btnBearbeiten_Click(object sender, EventArgs e)
        {
            // May activate the only row or show the hint. The null check below then decides
            // whether anything is edited.
            this.checkFgSchichtenUebersichtRowSel();
            if (this.fgSchichtenUebersicht.ActiveRow != null)
            {
                // ListIndex refers to the bound list, not the on-screen position, so header
                // sorting does not misdirect the lookup.
                VersorgungswegBestand versorgungswegBestand = this.versorgungswegBestaende.get(this.fgSchichtenUebersicht.ActiveRow.ListIndex);
                // The groups match the creation switch, so each type opens the same dialog it was
                // created with, and statutory entries go through editGRV.
                switch (versorgungswegBestand.getVersorgungswegType())
                {
                    case VersorgungswegType.GESETZLICHE_RENTE:
                        this.editGRV(versorgungswegBestand);
                        break;
                    case VersorgungswegType.DIREKTVERSICHERUNG:
                    case VersorgungswegType.PENSIONSFONDS:
                    case VersorgungswegType.RENTENVERSICHERUNG_9_1_2_EINMALEINLAGE:
                    case VersorgungswegType.ARBEITGEBER_PENSIONSKASSE:
                    case VersorgungswegType.RIESTERPOLICE:
                    case VersorgungswegType.PRIVATE_RENTE_OHNE_ZULAGE:
                    case VersorgungswegType.KRANKENTAGEGELDVERSICHERUNG:
                    case VersorgungswegType.KONTOERLOESE:
                    case VersorgungswegType.BAV_AGLZ:
                    case VersorgungswegType.BAV_LZA:
                        this.editVersorgungswegRente(versorgungswegBestand);
                        break;
                    case VersorgungswegType.SONSTIGE_EINMALZAHLUNG:
                        this.editVersorgungswegSonstigeErloese(versorgungswegBestand);
                        break;
                    case VersorgungswegType.EINMALBEITRAG:
                        this.editVersorgungswegEinmalbeitrag(versorgungswegBestand);
                        break;
                    case VersorgungswegType.KRANKENZUSATZ:
                    case VersorgungswegType.PFLEGEZUSATZ:
                        this.editVersorgungswegKLV(versorgungswegBestand);
                        break;
                    case VersorgungswegType.KAPITAL_DV40B:
                        this.editVersorgungswegDV40bKapital(versorgungswegBestand);
                        break;
                    case VersorgungswegType.LANDWIRTSCHAFTLICHE_ALTERSVERSICHERUNG:
                        this.editVersorgungswegLAK(versorgungswegBestand);
                        break;
                }
            }
            // Rebuilds even when no row was chosen or the dialog was cancelled.
            this.DataUpdated();
        }

        /// <summary>
        /// Only the entry's VIPA reaches the dialog, not the entry itself, and no setKunde call is
        /// made, unlike the other edit methods.
        /// </summary>
        private void editGRV(VersorgungswegBestand versorgungsweg)
        {
            // Opens the statutory dialog for the person of the selected entry, without the person
            // choice.
            this.showEingabeGesetzlicheRente(versorgungsweg.getVipa(), false);
        }

        private void editVersorgungswegRente(VersorgungswegBestand versorgungsweg)
        {
            // Sets the current client on the listed object before the dialog works on it.
            versorgungsweg.setKunde(base.Kunde);
            // Same flags as at creation, but shown without an owner window.
            new EingabeVersorgungswegRente(versorgungsweg, true, true, base.Kunde).ShowDialog();
        }

        private void editVersorgungswegSonstigeErloese(VersorgungswegBestand versorgungsweg)
        {
            versorgungsweg.setKunde(base.Kunde);
            // As in the other edit methods, there is no owner window and no result check.
            new EingabeSonstigeErloese(versorgungsweg, base.Kunde).ShowDialog();
        }

        private void editVersorgungswegEinmalbeitrag(VersorgungswegBestand versorgungsweg)
        {
            versorgungsweg.setKunde(base.Kunde);
            // Same pattern for EINMALBEITRAG entries.
            new EingabeVersorgungswegEinmalbeitrag(versorgungsweg, base.Kunde).ShowDialog();
        }

        private void editVersorgungswegKLV(VersorgungswegBestand versorgungsweg)
        {
            versorgungsweg.setKunde(base.Kunde);
            // Same single true flag as at creation.
            new EingabeVersorgungswegKLV(versorgungsweg, true, base.Kunde).ShowDialog();
        }

        private void editVersorgungswegDV40bKapital(VersorgungswegBestand versorgungsweg)
        {
            versorgungsweg.setKunde(base.Kunde);
            // Unlike creation, no dirty flag or getZinseinnahmen call follows the dialog.
            new EingabeVersorgungswegDV40b(versorgungsweg, base.Kunde).ShowDialog();
        }

        private void editVersorgungswegLAK(VersorgungswegBestand versorgungsweg)
        {
            // Same setKunde step as the other edits. As with DV40b, no dirty flag or
            // getZinseinnahmen call follows.
            versorgungsweg.setKunde(base.Kunde);
            // Passes false, unlike creating an entry when neither person has one, so the person
            // set on the entry is not offered for change.
            new EingabeVersorgungswegLAK(versorgungsweg, false, base.Kunde).ShowDialog();
        }

        /// <summary>
        /// Deletion acts on the model at once, with no confirmation prompt.
        /// </summary>
        private void btnLoeschen_Click(object sender, EventArgs e)
        {
            // Same row check as edit. If there is still no active row afterwards, the click does
            // nothing.
            this.checkFgSchichtenUebersichtRowSel();
            if (this.fgSchichtenUebersicht.ActiveRow == null)
                return;
            // Needs at least one prior setData; otherwise versorgungswegBestaende and
            // versorgungssituation are still null.
            VersorgungswegBestand versorgungswegBestand = this.versorgungswegBestaende.get(this.fgSchichtenUebersicht.ActiveRow.ListIndex);
            // Example: a BAHNBEAMTE person with Pflichtversorgung BESONDERS_VERSORGUNGSWERK keeps
            // the entries. The same person with any other Pflichtversorgung, or any person outside
            // the three groups, loses all statutory entries for that VIPA.
            if (versorgungswegBestand.getVersorgungswegType() == VersorgungswegType.GESETZLICHE_RENTE)
            {
                // Statutory pensions are removed for the whole person, not just the selected row.
                // They are kept when the person is in one of the three listed Berufsgruppen and
                // also has BESONDERS_VERSORGUNGSWERK as Pflichtversorgung. In that case the click
                // changes nothing and shows no message.
                if (base.Kunde.getPerson(versorgungswegBestand.getVipa()).getBerufsgruppe() != Berufsgruppe.BAHNBEAMTE && base.Kunde.getPerson(versorgungswegBestand.getVipa()).getBerufsgruppe() != Berufsgruppe.LH_FLUGVERKEHRSANGESTELLTE && base.Kunde.getPerson(versorgungswegBestand.getVipa()).getBerufsgruppe() != Berufsgruppe.SBB_BEAMTE || base.Kunde.getPerson(versorgungswegBestand.getVipa()).getPflichtversorgung() != Pflichtversorgung.BESONDERS_VERSORGUNGSWERK)
                    base.Kunde.getVersorgungssituation().removeGesetzlicheRenten(versorgungswegBestand.getVipa());
            }
            else
                this.versorgungssituation.removeVersorgungsweg(versorgungswegBestand);
            // The rebuild shows the removal and replaces the index list, so ListIndex values from
            // before the delete no longer apply.
            this.DataUpdated();
        }

        /// <summary>
        /// Labelled "Schließen". All changes already sit in the model, so closing needs no save
        /// step.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Only Close is called, and this handler sets no DialogResult.
            this.Close();
        }

        /// <summary>
        /// Disposes the designer container when disposing, then lets the base class release the
        /// rest.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
                this.components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// btnAbbrechen is hidden, so closing is the only way to leave the screen.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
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
            this.btnLoeschen = new Infragistics.Win.Misc.UltraButton();
            this.btnBearbeiten = new Infragistics.Win.Misc.UltraButton();
            this.btnNeu = new Infragistics.Win.Misc.UltraButton();
            this.fgSchichtenUebersicht = new MainGrid();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.fgSchichtenUebersicht).BeginInit();
            this.SuspendLayout();
            this.pnlHeader.Size = new System.Drawing.Size(800, 32);
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(416, 277);
            this.btnAbbrechen.Visible = false;
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(343, 277);
            this.btnOk.Size = new System.Drawing.Size(120, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            this.btnLoeschen.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.btnLoeschen.BackColor = SystemColors.Window;
            this.btnLoeschen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnLoeschen.ForeColor = System.Drawing.Color.Black;
            this.btnLoeschen.Location = new System.Drawing.Point(273, 226);
            this.btnLoeschen.Name = "btnLoeschen";
            this.btnLoeschen.Size = new System.Drawing.Size(116, 25);
            this.btnLoeschen.TabIndex = 34;
            this.btnLoeschen.Tag = "buttonDefault";
            this.btnLoeschen.Text = "Löschen";
            this.btnLoeschen.Click += new EventHandler(this.btnLoeschen_Click);
            this.btnBearbeiten.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.btnBearbeiten.BackColor = SystemColors.Window;
            this.btnBearbeiten.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnBearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnBearbeiten.ForeColor = System.Drawing.Color.Black;
            this.btnBearbeiten.Location = new System.Drawing.Point(141, 226);
            this.btnBearbeiten.Name = "btnBearbeiten";
            this.btnBearbeiten.Size = new System.Drawing.Size(116, 25);
            this.btnBearbeiten.TabIndex = 33;
            this.btnBearbeiten.Tag = "buttonDefault";
            this.btnBearbeiten.Text = "Bearbeiten";
            this.btnBearbeiten.Click += new EventHandler(this.btnBearbeiten_Click);
            this.btnNeu.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.btnNeu.BackColor = SystemColors.Window;
            this.btnNeu.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnNeu.ForeColor = System.Drawing.Color.Black;
            this.btnNeu.Location = new System.Drawing.Point(9, 226);
            this.btnNeu.Name = "btnNeu";
            this.btnNeu.Size = new System.Drawing.Size(116, 25);
            this.btnNeu.TabIndex = 32;
            this.btnNeu.Tag = "buttonDefault";
            this.btnNeu.Text = "Neu";
            this.btnNeu.Click += new EventHandler(this.btnNeu_Click);
            appearance1.BackColor = SystemColors.Window;
            appearance1.BorderColor = SystemColors.InactiveCaption;
            this.fgSchichtenUebersicht.DisplayLayout.Appearance = appearance1;
            ultraGridBand.Expandable = false;
            appearance2.BackColor = Color.White;
            ultraGridBand.Header.Appearance = appearance2;
            appearance3.BackColor = Color.White;
            ultraGridBand.Override.FixedRowAppearance = appearance3;
            this.fgSchichtenUebersicht.DisplayLayout.BandsSerializer.Add(ultraGridBand);
            this.fgSchichtenUebersicht.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgSchichtenUebersicht.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgSchichtenUebersicht.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = Color.White;
            this.fgSchichtenUebersicht.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = SystemColors.ActiveBorder;
            appearance5.BackColor2 = SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = SystemColors.Window;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = SystemColors.GrayText;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = SystemColors.ControlLightLight;
            appearance7.BackColor2 = SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = SystemColors.GrayText;
            this.fgSchichtenUebersicht.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.fgSchichtenUebersicht.DisplayLayout.MaxColScrollRegions = 1;
            this.fgSchichtenUebersicht.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = SystemColors.Window;
            appearance8.ForeColor = SystemColors.ControlText;
            this.fgSchichtenUebersicht.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = SystemColors.Window;
            appearance9.ForeColor = SystemColors.ControlText;
            this.fgSchichtenUebersicht.DisplayLayout.Override.ActiveRowAppearance = appearance9;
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
            appearance10.BackColor = SystemColors.Window;
            this.fgSchichtenUebersicht.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgSchichtenUebersicht.DisplayLayout.Override.CellAppearance = appearance11;
            this.fgSchichtenUebersicht.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect;
            this.fgSchichtenUebersicht.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = Color.White;
            this.fgSchichtenUebersicht.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = Color.White;
            this.fgSchichtenUebersicht.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.fgSchichtenUebersicht.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = SystemColors.Control;
            appearance14.BackColor2 = SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = SystemColors.Window;
            this.fgSchichtenUebersicht.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.fgSchichtenUebersicht.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.fgSchichtenUebersicht.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgSchichtenUebersicht.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed;
            this.fgSchichtenUebersicht.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance16.BackColor = SystemColors.Window;
            appearance16.BorderColor = Color.Silver;
            this.fgSchichtenUebersicht.DisplayLayout.Override.RowAppearance = appearance16;
            this.fgSchichtenUebersicht.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgSchichtenUebersicht.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgSchichtenUebersicht.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgSchichtenUebersicht.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgSchichtenUebersicht.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            this.fgSchichtenUebersicht.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None;
            appearance17.BackColor = SystemColors.ControlLight;
            this.fgSchichtenUebersicht.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
            this.fgSchichtenUebersicht.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgSchichtenUebersicht.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgSchichtenUebersicht.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.fgSchichtenUebersicht.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgSchichtenUebersicht.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgSchichtenUebersicht.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgSchichtenUebersicht.Location = new System.Drawing.Point(0, 33);
            this.fgSchichtenUebersicht.Name = "fgSchichtenUebersicht";
            this.fgSchichtenUebersicht.ShowContextMenuExportToExcel = false;
            this.fgSchichtenUebersicht.ShowContextMenuExportToPdf = false;
            this.fgSchichtenUebersicht.Size = new System.Drawing.Size(800, 187);
            this.fgSchichtenUebersicht.TabIndex = 35;
            this.fgSchichtenUebersicht.Text = "mainGrid1";
            this.fgSchichtenUebersicht.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgSchichtenUebersicht.UseOwnExport = false;
            this.ClientSize = new System.Drawing.Size(800, 306);
            this.Controls.Add(this.fgSchichtenUebersicht);
            this.Controls.Add(this.btnLoeschen);
            this.Controls.Add(this.btnBearbeiten);
            this.Controls.Add(this.btnNeu);
            this.Name = "ErfassungBruttoVersorgung";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnNeu, 0);
            this.Controls.SetChildIndex(this.btnBearbeiten, 0);
            this.Controls.SetChildIndex(this.btnLoeschen, 0);
            this.Controls.SetChildIndex(this.fgSchichtenUebersicht, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.fgSchichtenUebersicht).EndInit();
            this.ResumeLayout(false);
        }
    }
}
