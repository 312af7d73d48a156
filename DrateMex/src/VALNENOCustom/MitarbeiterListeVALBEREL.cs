/*
 * Lets the user edit a group's employee list in a grid dialog for VALBEREL employees.
 * getGridDescription extends the base column layout with a guarantee-period column and a
 * contribution-dynamics dropdown. getGridData turns each employee into a row through
 * MitarbeiterToObjectArray, using the same column order. New rows get the group defaults and the
 * customer's federal state, and edits to the guarantee period are checked against the row's
 * retirement start age. On OK the list passed to the constructor is rebuilt from the grid rows,
 * and the group's marking flag is written back before the dialog closes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.VALNENO.Model.Szenariodaten;
using EvnoTo.VALNENO.Service.Input;
using EvnoTo.Service.Input;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.Components.Grids;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;
using Tool_UI.VALNENO.ApplicationFrames;
using Infragistics.Win.UltraWinGrid;
using GridColumnDescription = Common_UI.Components.Grids.GridColumnDescription;

namespace DrateMex.VALNENOCustom;

public class MitarbeiterListeVALBEREL : Tool_UI.VALNENO.ApplicationFrames.MitarbeiterListe
{
    /// <summary>
    /// The caller's list, held by reference: btnOk_Click clears and refills this same object, so
    /// the caller sees the edits without getting a new list back.
    /// </summary>
    private readonly IListJN<MitarbeiterVALBEREL> mitarbeiter;
    /// <summary>
    /// Supplies the pension type for the dropdown and the campaign and defaults for new rows, and
    /// receives the marking flag on OK.
    /// </summary>
    private readonly MitarbeitergruppeVALBEREL mitarbeitergruppeVALBEREL;
    /// <summary>
    /// Holds designer components; Dispose releases them when it is not null.
    /// </summary>
    private IContainer components;

    /// <summary>
    /// Builds the controls only; mitarbeiter and the group stay null, so the overrides that read
    /// them would throw on this instance.
    /// </summary>
    public MitarbeiterListeVALBEREL()
    {
        InitializeComponent();
    }

    public MitarbeiterListeVALBEREL(MitarbeitergruppeVALBEREL mitarbeitergruppeValberel, IListJN<MitarbeiterVALBEREL> mitarbeiter1)
    {
        InitializeComponent();
        // Without an application context the fields stay null, and any later use of the lists or
        // the group would fail.
        if (AppContextProvider.getApplicationContext() == null)
        {
            return;
        }

        // Takes over the group's marking flag so the checkbox state starts from it; btnOk_Click
        // writes the dialog's flag back to the group.
        setFelderMarkieren(mitarbeitergruppeValberel.isFelderMarkieren());
        mitarbeiter = mitarbeiter1;
        mitarbeitergruppeVALBEREL = mitarbeitergruppeValberel;
        registerKeyEventHandler(this);
        setVisualStyle();
    }

    protected override void fillGUI()
    {
        // Marking reads the shared list, not the grid rows.
        markCells(mitarbeiter);
    }

    protected override IListJN<GridColumnDescription> getGridDescription()
    {
        // The insert and set below use indexes into this base list, so they depend on its column
        // order.
        IListJN<GridColumnDescription> listJN = base.getGridDescription();
        // Inserted at 29 so the column order matches MitarbeiterToObjectArray, where
        // getRentengarantiezeit() sits at index 29; both must move together.
        listJN.insert(29,
            new GridColumnDescription("Rentengarantiezeit", typeof(int), 0, string.Empty, true, true,
                "Rentengarantiezeit", false));
        var dictionary = new Dictionary<object, string>
        {
            { 0, "0,00 %" },
            { 3m, "3,00 %" },
            { 5m, "5,00 %" },
            { 7m, "7,00 %" },
            { 10m, "10,00 %" }
        };
        // The BBG option is offered only for dynamic pension types.
        if (mitarbeitergruppeVALBEREL.getRententyp() == Rententyp.DYNAMISCH)
        {
            dictionary.Add(1.75m, "BBG");
        }

        // Replaces, rather than inserts, the column at 30, after the insert at 29 shifted the base
        // columns. Display values are percent (3m means 3 %), matching getBeitragsDynamik() * 100m
        // in MitarbeiterToObjectArray.
        listJN.set(30,
            new GridColumnDescription("Beitragsdynamik", typeof(decimal), 160, string.Empty, true, true, dictionary,
                "BeitragsDynamik", false, GridColumnDescription.TextAlignment.Right));
        return listJN;
    }

    protected override IListJN<object[]> getGridData()
    {
        // One row per employee in list order; an empty list gives an empty grid.
        IListJN<object[]> listJN = new ListJN<object[]>();
        foreach (var item in mitarbeiter)
        {
            listJN.add(MitarbeiterToObjectArray(item));
        }

        return listJN;
    }

    protected override void btnOk_Click(object sender, EventArgs e)
    {
        // The shared list is emptied and rebuilt from the grid rows, so the caller's list always
        // ends up in grid order.
        mitarbeiter.clear();
        // Walks the rows in grid order, including rows added by btnNeu_Click after their
        // UpdateData.
        for (int i = 0; i < mainGrid1.Rows.Count; i++)
        {
            // Each row gets a fresh object, and the earlier object survives only as the
            // Mitarbeiter cell value read below.
            var mitarbeiter1 = new MitarbeiterVALBEREL();
            UltraGridRow ultraGridRow = mainGrid1.Rows[i];
            writeRowDataInMitarbeiter(ultraGridRow, mitarbeiter1);
            // Cast assumes every row's "Mitarbeiter" cell holds an IInputBAVKMCLE, as
            // MitarbeiterToObjectArray stores the MitarbeiterVALBEREL there.
            IInputBAVKMCLE parametersBu = (IInputBAVKMCLE)ultraGridRow.Cells["Mitarbeiter"].Value;
            // Copies the BU parameters from the earlier object onto the new one, because the row
            // cells carry only the visible columns.
            ParametersBU_Mapper.MapParameter(parametersBu, mitarbeiter1);
            // Set after the mapping and row write, so the grid value is the one that remains.
            mitarbeiter1.setRentengarantiezeit((int)ultraGridRow.Cells["Rentengarantiezeit"].Value);
            // The smoker flag also comes from the earlier object, not from a grid cell.
            mitarbeiter1.setIsSmoker(parametersBu.isSmoker());
            mitarbeiter.add(mitarbeiter1);
        }

        // The flag is written back only on OK, so closing the dialog another way leaves the
        // group's flag unchanged.
        mitarbeitergruppeVALBEREL.setFelderMarkieren(isFelderMarkieren());
        Close();
    }

    /// <summary>
    /// Array order must match the column order of getGridDescription. Monthly columns divide the
    /// yearly amounts by 12 (e.g. 36000 gives 3000), and rate columns multiply fractions by 100
    /// (0.03 shows as 3).
    /// </summary>
    private object[] MitarbeiterToObjectArray(MitarbeiterVALBEREL mitarbeiter1)
    {
        // Each nested getter result (birth date, address, start dates, Lohndaten) is dereferenced,
        // so every employee passed in must have them set or this throws. The final element is the
        // employee itself, which btnOk_Click casts back.
        return new object[]
        {
            mitarbeiter1.isSelected(),
            mitarbeiter1.getPersonalnummer(),
            mitarbeiter1.getAnrede(),
            mitarbeiter1.getVorname(),
            mitarbeiter1.getName(),
            mitarbeiter1.getGeburtsdatum().getDateTime(),
            mitarbeiter1.getAdresse().getStrasse(),
            mitarbeiter1.getAdresse().getPlz(),
            mitarbeiter1.getAdresse().getOrt(),
            mitarbeiter1.getBundesland(),
            mitarbeiter1.getNationalitaet(),
            mitarbeiter1.getDienstbeginn().getDateTime(),
            mitarbeiter1.getLohndaten().getKinderfreibetrag(),
            mitarbeiter1.getLohnsteuerklasse(),
            mitarbeiter1.getFaktorF(),
            mitarbeiter1.getBruttogehalt() / 12m,
            mitarbeiter1.isKirchensteuerpflichtig(),
            mitarbeiter1.getLohndaten().getVLBeitragArbeitgeber(),
            mitarbeiter1.getLohndaten().getVLBeitragArbeitnehmer(),
            mitarbeiter1.getKrankenversicherung(),
            mitarbeiter1.getZusatzBeitragGKV() * 100m,
            mitarbeiter1.getLohndaten().isPflegezuschlag(),
            mitarbeiter1.getBeitragPKV() / 12m,
            mitarbeiter1.getAbzugsfaehigPKV() / 12m,
            mitarbeiter1.getFreibetrag() / 12m,
            mitarbeiter1.getHinzurechnungsbetrag() / 12m,
            mitarbeiter1.getProduktVariante(),
            mitarbeiter1.getVersicherungsbeginn().getDateTime(),
            mitarbeiter1.getRentenbeginnalter(),
            mitarbeiter1.getRentengarantiezeit(),
            mitarbeiter1.getBeitragsDynamik() * 100m,
            mitarbeiter1.isUmwandlungVL(),
            mitarbeiter1.getArbeitgeberzuschussInProzent() * 100m,
            mitarbeiter1.getProzentAGZuschussArt(),
            mitarbeiter1.getFixerArbeitgeberzuschuss(),
            mitarbeiter1.getVLUmwidmung(),
            mitarbeiter1.isAGBeitragSVErsparnis(),
            mitarbeiter1.getBeitragsvorgabeV1(),
            mitarbeiter1.getEntgeltumwandlungV1() / 12m,
            mitarbeiter1.getBeitragsvorgabeV2(),
            mitarbeiter1.getEntgeltumwandlungV2() / 12m,
            mitarbeiter1.getBeitragsvorgabeV3(),
            mitarbeiter1.getEntgeltumwandlungV3() / 12m,
            mitarbeiter1.getVorgabeAngebot(),
            mitarbeiter1.getErrorFields(),
            mitarbeiter1
        };
    }

    protected override void btnNeu_Click(object sender, EventArgs e)
    {
        // Assumes the grid is bound to a DataTable; the new row goes into that table, and the
        // shared list changes only when OK is pressed.
        DataTable dataTable = (DataTable)mainGrid1.DataSource;
        // This local hides the field of the same name, so the shared list is not touched here.
        var mitarbeiter = new MitarbeiterVALBEREL();
        // Group defaults apply only to the FABEKA campaign; other new rows start empty.
        if (mitarbeitergruppeVALBEREL.getSchnellkampagne() == Kampagnenauswahl.FABEKA)
        {
            // Calls the override below, so the VALBEREL-specific defaults are applied too.
            generateVorgabeMitarbeiter(mitarbeiter, mitarbeitergruppeVALBEREL.getMitarbeitervorgaben());
        }

        // The customer's federal state, when present, overrides any state from the defaults.
        Bundesland? bundesland = Kunde.getBundesland();
        if (bundesland.HasValue)
        {
            mitarbeiter.setBundesland((Bundesland)bundesland);
        }

        // Uses the same row layout as getGridData, so new rows line up with the columns.
        dataTable.Rows.Add(MitarbeiterToObjectArray(mitarbeiter));
        // Commits the new row before scrolling, so Rows contains it as the last entry.
        mainGrid1.UpdateData();
        // The last row is taken as the new one because it was appended just above.
        mainGrid1.ActiveRowScrollRegion.ScrollRowIntoView(mainGrid1.Rows[mainGrid1.Rows.Count - 1]);
    }

    protected override void generateVorgabeMitarbeiter(Tool_Core.VALNENO.Model.Szenariodaten.Mitarbeiter mitarbeiter1,
        Tool_Core.VALNENO.Model.Szenariodaten.Mitarbeitervorgaben mitarbeitervorgaben)
    {
        // The base fills the common fields first, and the VALBEREL fields are layered on top.
        base.generateVorgabeMitarbeiter(mitarbeiter1, mitarbeitervorgaben);
        // Casts assume the VALBEREL subtypes; passing base types throws InvalidCastException.
        MitarbeiterVALBEREL mitarbeiterVALBEREL = (MitarbeiterVALBEREL)mitarbeiter1;
        MitarbeitervorgabenVALBEREL mitarbeitervorgabenVALBEREL = (MitarbeitervorgabenVALBEREL)mitarbeitervorgaben;
        mitarbeiterVALBEREL.setProduktVariante(mitarbeitervorgabenVALBEREL.getTarifVariante());
        mitarbeiterVALBEREL.setVersicherungsbeginn(mitarbeitervorgabenVALBEREL.getVersicherungsbeginn());
        mitarbeiterVALBEREL.setRentenbeginnalter(mitarbeitervorgabenVALBEREL.getRentenbeginnalter());
        mitarbeiterVALBEREL.setRentengarantiezeit(mitarbeitervorgabenVALBEREL.getRentengarantiezeit());
        mitarbeiterVALBEREL.setBeitragsBefreiungBU(mitarbeitervorgabenVALBEREL.getBeitragsbefreiungBu());
        // These last three values are read through the base-typed parameter, so they come from
        // members the base defaults type declares.
        mitarbeiterVALBEREL.setAGBeitragSVErsparnis(
            mitarbeitervorgaben.isWeitergabeSozialversicherungsersparnis());
        mitarbeiterVALBEREL.setVLUmwidmung(mitarbeitervorgaben.getVLUmwidmung());
        mitarbeiterVALBEREL.setProzentAGZuschussArt(mitarbeitervorgaben.getProzentAGZuschussArt());
    }

    protected override void chkFehlerhafteFelderMarkieren_CheckedChanged(object sender, EventArgs e)
    {
        // Stores the checkbox state first, because markCells uses the current flag when it
        // re-marks the cells.
        setFelderMarkieren(chkFehlerhafteFelderMarkieren.Checked);
        markCells(mitarbeiter);
    }

    protected override void mainGrid1_BeforeCellUpdate(object sender, BeforeCellUpdateEventArgs e)
    {
        // The base checks run first, and the range check below still runs even if the base has
        // already set e.Cancel.
        base.mainGrid1_BeforeCellUpdate(sender, e);
        // Only the guarantee-period column gets extra validation here; other keys pass through
        // unchanged.
        string key = e.Cell.Column.Key;
        if (key.Equals("Rentengarantiezeit"))
        {
            // Direct cast assumes the column delivers a boxed int, as declared typeof(int) in
            // getGridDescription.
            int rentengarantiezeit = (int)e.NewValue;
            // Upper bound is 85 minus the row's retirement start age: with Rentenbeginnalter 65
            // the guarantee period may be 0 to 20; a start age above 85 makes the bound negative,
            // so every value is rejected.
            int maximaleRentengarantiezeit = 85 - (int)e.Cell.Row.Cells["Rentenbeginnalter"].Value;
            if (rentengarantiezeit > maximaleRentengarantiezeit || rentengarantiezeit < 0)
            {
                // Cancelling keeps the old cell value; the message box only reports the allowed
                // range.
                e.Cancel = true;
                CustomMessageBox messageBox =
                    new CustomMessageBox("Bitte geben Sie einen Wert zwischen 0 und " + maximaleRentengarantiezeit + " ein.");
                messageBox.ShowDialog();
            }
        }
    }

    protected override void Dispose(bool disposing)
    {
        if (disposing && components != null)
        {
            // components is released only when disposing is true, which covers a Dispose call but
            // not finalisation.
            components.Dispose();
        }
        // The base call always runs, so the inherited controls are released whether or not
        // components exists.
        base.Dispose(disposing);
    }

    /// <summary>
    /// Designer layout for a single-band grid that opens cells for editing on click. The grid
    /// allows no adding, deleting, moving or resizing, so new rows come only through btnNeu_Click.
    /// This method also wires btnOk.Click, and the constructor runs it before its context check, so
    /// the controls exist even without an application context.
    /// </summary>
    private void InitializeComponent()
    {
        Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
        Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
        Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
        Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
        Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
        Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
        ((System.ComponentModel.ISupportInitialize)(this.mainGrid1)).BeginInit();
        this.pnlHeader.SuspendLayout();
        this.SuspendLayout();
        // 
        // mainGrid1
        // 
        appearance.BackColor = System.Drawing.Color.White;
        this.mainGrid1.DisplayLayout.Appearance = appearance;
        ultraGridBand.Expandable = false;
        appearance2.BackColor = System.Drawing.Color.White;
        ultraGridBand.Header.Appearance = appearance2;
        appearance3.BackColor = System.Drawing.Color.White;
        ultraGridBand.Override.FixedRowAppearance = appearance3;
        this.mainGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand);
        this.mainGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
        this.mainGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
        this.mainGrid1.DisplayLayout.GroupByBox.Hidden = true;
        this.mainGrid1.DisplayLayout.MaxColScrollRegions = 1;
        this.mainGrid1.DisplayLayout.MaxRowScrollRegions = 1;
        this.mainGrid1.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
        this.mainGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
        this.mainGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
        this.mainGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
        this.mainGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
        this.mainGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
        this.mainGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
        this.mainGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
        this.mainGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
        this.mainGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
        this.mainGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit;
        appearance4.BackColor = System.Drawing.Color.White;
        this.mainGrid1.DisplayLayout.Override.FixedHeaderAppearance = appearance4;
        appearance5.BackColor = System.Drawing.Color.White;
        this.mainGrid1.DisplayLayout.Override.FixedRowAppearance = appearance5;
        this.mainGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
        this.mainGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
        this.mainGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.OnlyWhenSorted;
        this.mainGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
        this.mainGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
        this.mainGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
        this.mainGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
        this.mainGrid1.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
        this.mainGrid1.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None;
        this.mainGrid1.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Show;
        this.mainGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
        this.mainGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
        this.mainGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
        this.mainGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
        // 
        // lblTitel
        // 
        this.lblTitel.Size = new System.Drawing.Size(127, 13);
        this.lblTitel.Text = "Mitarbeiterliste bearbeiten";
        // 
        // btnAbbrechen
        // 
        this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
        this.btnAbbrechen.Location = new System.Drawing.Point(500, 432);
        // 
        // btnOk
        // 
        this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
        this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
        this.btnOk.Location = new System.Drawing.Point(396, 432);
        this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
        // 
        // MitarbeiterListeVALBEREL
        // 
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
        this.ClientSize = new System.Drawing.Size(994, 462);
        this.Name = "MitarbeiterListeVALBEREL";
        this.Titel = "Mitarbeiterliste bearbeiten";
        ((System.ComponentModel.ISupportInitialize)(this.mainGrid1)).EndInit();
        this.pnlHeader.ResumeLayout(false);
        this.pnlHeader.PerformLayout();
        this.ResumeLayout(false);
    }
}
