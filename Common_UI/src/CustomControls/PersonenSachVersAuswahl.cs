/*
 * Shows a list of Versicherung objects in a grid and lets the user add, edit or delete entries
 * through a PersonenSachVersicherungenDetail dialog opened in the matching mode. The caller
 * supplies the list and the auswahlPSV value; the two-argument setVersicherungen stores both and
 * redraws the grid through DataUpdated and fillGUI. Each button handler changes that same list
 * object in place, refills the grid, and then raises VersicherungChangedEvent. Edit and delete
 * find their policy by mapping the grid's active row back to a list position, so the rows must
 * stay in list order.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using Common_Core.Model.Basisdaten.PersonenSachVersicherungen;
using Common_Core.Util;

namespace Common_UI.CustomControls
{
    public class PersonenSachVersAuswahl : UIBasisControl
    {
        /// <summary>
        /// Passed to the constructor of every Versicherung created by btnNeu_Click.
        /// setVersicherungen with two arguments overwrites it together with the list.
        /// </summary>
        private AuswahlPersonenSachVers auswahlPSV;

        /// <summary>
        /// Raised with EventArgs.Empty and no data, so subscribers must read getVersicherungen to
        /// see what changed.
        /// </summary>
        public event EventHandler VersicherungChangedEvent;

        /// <summary>
        /// Kept by reference. Add, edit and delete change this object directly, so whoever passed
        /// the list in sees every change without a copy being returned.
        /// </summary>
        private IListJN<Versicherung> versicherungen;

        protected Infragistics.Win.Misc.UltraButton btnLoeschen;
        protected Infragistics.Win.Misc.UltraButton btnNeu;
        protected Infragistics.Win.Misc.UltraButton btnBearbeiten;
        private Common_UI.Components.Grids.MainGrid fgVersicherungen;
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// True only while DataUpdated is running fillGUI.
        /// </summary>
        private bool updating;


        public PersonenSachVersAuswahl()
        {
            // Must run first, because the image assignments and the key handler registration below
            // use the buttons it creates.
            InitializeComponent();
            // Button images are loaded only when an application context exists. Without one, the
            // buttons have no image.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                btnNeu.Appearance.Image = ResourceHelper.getResourceImage("NeuerKunde.png");
                btnLoeschen.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
                btnBearbeiten.Appearance.Image = ResourceHelper.getResourceImage("Stift.png");
            }
            registerKeyEventHandler(this);
        }

        /// <summary>
        ///     Setter für auswahl PSV
        /// </summary>
        /// <param name="value"></param>
        public void setAuswahlPSV(AuswahlPersonenSachVers value)
        {
            // Like the one-argument setVersicherungen, this only stores the value and leaves the
            // grid unchanged.
            auswahlPSV = value;
        }

        /// <summary>
        ///     Getter für auswahl PSV
        /// </summary>
        /// <returns></returns>
        public AuswahlPersonenSachVers getAuswahlPSV()
        {
            return auswahlPSV;
        }

        /// <summary>
        ///     Setzt die versicherungen
        /// </summary>
        /// <param name="value"></param>
        public void setVersicherungen(IListJN<Versicherung> value)
        {
            // Unlike the two-argument overload, this does not refresh the grid.
            versicherungen = value;
        }

        /// <summary>
        ///     Gibt alle Versicherungen zurück
        /// </summary>
        /// <returns></returns>
        public IListJN<Versicherung> getVersicherungen()
        {
            return versicherungen;
        }

        /// <summary>
        ///     Setzt die Versicherungen
        /// </summary>
        /// <param name="versicherungen"></param>
        /// <param name="auswahlPSV"></param>
        public void setVersicherungen(IListJN<Versicherung> versicherungen, AuswahlPersonenSachVers auswahlPSV)
        {
            // Sets both values first, because fillGUI reads the list and new policies use
            // auswahlPSV.
            this.versicherungen = versicherungen;
            this.auswahlPSV = auswahlPSV;
            DataUpdated();
        }

        private void DataUpdated()
        {
            // Guard against re-entry while the grid is being refilled, so a callback during
            // fillGUI cannot start a nested refill.
            if (updating) return;
            // If fillGUI throws, updating stays true, and every later DataUpdated call returns at
            // once without redrawing.
            updating = true;
            fillGUI();
            updating = false;
        }

        /// <summary>
        /// Builds the column layout and every row again on each call, so the grid always shows the
        /// current list. For example, a list of three policies gives three rows and turns
        /// Bearbeiten and Löschen on.
        /// </summary>
        public override void fillGUI()
        {
            IListJN<GridColumnDescription> gridColumns = new ListJN<GridColumnDescription>();
            gridColumns.add(new GridColumnDescription("Vertragsende", typeof (DateTime), 90, "d"));
            gridColumns.add(new GridColumnDescription("Versicherungsart", typeof (string), 235));
            gridColumns.add(new GridColumnDescription("Gesellschaft", typeof (string), 193));
            gridColumns.add(new GridColumnDescription("Zahlungsweise", typeof (string), 109));
            gridColumns.add(new GridColumnDescription("Zuordnung", typeof (string), 108));
            gridColumns.add(new GridColumnDescription("Beitrag", typeof (decimal), 79, "C2"));
            IListJN<object[]> gridData = new ListJN<object[]>();
            // Precondition: a list must have been set before this runs. A null list throws here.
            foreach (Versicherung versicherung in getVersicherungen())
            {
                // Each row array must follow the order and types of gridColumns above. For
                // example, Beitrag must be a decimal for the "C2" format to apply.
                gridData.add(new object[]
                    {
                        versicherung.getVertragsende().getDateTime(), //nur DateTime richtig in DateFormat angezeigt, DateJN nicht
                        EnumTextPairProvider.getEnumTextPair(versicherung.getVersicherungsArt()).getText(),
                        versicherung.getGesellschaft(),
                        versicherung.getZahlungsweise(),
                        EnumTextPairProvider.getEnumTextPair(versicherung.getVipa()).getText(),
                        versicherung.getBeitragGemZahlungsweise()
                    });
            }
            fgVersicherungen.setData(gridColumns, gridData);
            // With an empty list there is nothing to edit or delete, so both buttons are disabled.
            // New stays enabled.
            btnBearbeiten.Enabled = getVersicherungen().size() > 0;
            btnLoeschen.Enabled = getVersicherungen().size() > 0;
        }

        private void btnNeu_Click(object sender, EventArgs e)
        {
            // The new policy is tied to the current auswahlPSV. It is added to the list only on
            // OK, so Cancel discards it.
            Versicherung vers = new Versicherung(getAuswahlPSV());
            PersonenSachVersicherungenDetail dlg = new PersonenSachVersicherungenDetail(UIDialogMode.NEW);
            dlg.setVersicherung(vers);
            // ShowDialog blocks until the dialog closes, so DialogResult is final when it is read
            // on the next line.
            dlg.ShowDialog();
            if (dlg.DialogResult == DialogResult.OK)
            {
                // Adds the object the dialog returns, which need not be vers, to the end of the
                // list. After the refill it appears as the last row in list order.
                getVersicherungen().add(dlg.getVersicherung());
                DataUpdated();
                // Listeners are told only after the list and grid are both updated, and only when
                // the dialog confirmed.
                if (VersicherungChangedEvent != null)
                    VersicherungChangedEvent(this, EventArgs.Empty);
            }
        }

        private void btnBearbeiten_Click(object sender, EventArgs e)
        {
            // getSelectedVersicherung has already shown its own hint when no row is active, so a
            // null result here just ends the handler silently.
            Versicherung versicherung = getSelectedVersicherung();
            if (versicherung != null)
            {
                PersonenSachVersicherungenDetail dlg = new PersonenSachVersicherungenDetail(UIDialogMode.EDIT);
                dlg.setVersicherung(versicherung);
                dlg.ShowDialog();
                if (dlg.DialogResult == DialogResult.OK)
                {
                    // The dialog may return a different object than the one passed in. Putting it
                    // back at the old index keeps the list order, and with it the ListIndex
                    // mapping.
                    int index = getVersicherungen().indexOf(versicherung);
                    getVersicherungen().remove(versicherung);
                    // Inserted at the old position even when the dialog returns the same object,
                    // so the grid row and the list entry keep matching.
                    getVersicherungen().insert(index, dlg.getVersicherung());
                    DataUpdated();
                    if (VersicherungChangedEvent != null)
                        VersicherungChangedEvent(this, EventArgs.Empty);
                }
            }
        }

        private void btnLoeschen_Click(object sender, EventArgs e)
        {
            Versicherung versicherung = getSelectedVersicherung();
            if (versicherung != null)
            {
                PersonenSachVersicherungenDetail dlg = new PersonenSachVersicherungenDetail(UIDialogMode.DELETE);
                dlg.setVersicherung(versicherung);
                dlg.ShowDialog();
                if (dlg.DialogResult == DialogResult.OK)
                {
                    // The policy is removed only after the delete dialog confirms with OK.
                    getVersicherungen().remove(versicherung);
                    DataUpdated();
                    if (VersicherungChangedEvent != null)
                        VersicherungChangedEvent(this, EventArgs.Empty);
                }
            }
        }

        /// <summary>
        /// Returns null after showing a hint when no row is active. Callers must check for null.
        /// </summary>
        private Versicherung getSelectedVersicherung()
        {
            // Works from ActiveRow and not from selected rows, because SelectTypeRow is set to
            // None in InitializeComponent, so the grid keeps no row selection.
            Infragistics.Win.UltraWinGrid.UltraGridRow row = fgVersicherungen.ActiveRow;
            if (row == null)
            {
                // The hint dialog is modal, so the caller only gets null back after the user
                // closes it.
                new CustomMessageBox("Bitte wählen Sie zunächst eine Versicherung aus.", "Hinweis").ShowDialog();
                return null;
            }
            // Assumes grid rows match the list entries one to one, in the order fillGUI builds
            // them. ListIndex is the row's position in the bound data, so sorting by header clicks
            // does not change which policy is picked.
            return getVersicherungen().get(row.ListIndex);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance _appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand _band0 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance _appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance _appearance17 = new Infragistics.Win.Appearance();
            this.btnLoeschen = new Infragistics.Win.Misc.UltraButton();
            this.btnNeu = new Infragistics.Win.Misc.UltraButton();
            this.btnBearbeiten = new Infragistics.Win.Misc.UltraButton();
            this.fgVersicherungen = new Common_UI.Components.Grids.MainGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fgVersicherungen)).BeginInit();
            this.SuspendLayout();
            // 
            // btnLoeschen
            // 
            this.btnLoeschen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnLoeschen.BackColor = System.Drawing.SystemColors.Window;
            this.btnLoeschen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnLoeschen.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnLoeschen.Location = new System.Drawing.Point(245, 515);
            this.btnLoeschen.Name = "btnLoeschen";
            this.btnLoeschen.Size = new System.Drawing.Size(106, 25);
            this.btnLoeschen.TabIndex = 39;
            this.btnLoeschen.Tag = "buttonDefault";
            this.btnLoeschen.Text = "Löschen";
            this.btnLoeschen.Click += new System.EventHandler(this.btnLoeschen_Click);
            // 
            // btnNeu
            // 
            this.btnNeu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnNeu.BackColor = System.Drawing.SystemColors.Window;
            this.btnNeu.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnNeu.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnNeu.Location = new System.Drawing.Point(5, 515);
            this.btnNeu.Name = "btnNeu";
            this.btnNeu.Size = new System.Drawing.Size(106, 25);
            this.btnNeu.TabIndex = 37;
            this.btnNeu.Tag = "buttonDefault";
            this.btnNeu.Text = "Neu";
            this.btnNeu.Click += new System.EventHandler(this.btnNeu_Click);
            // 
            // btnBearbeiten
            // 
            this.btnBearbeiten.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnBearbeiten.BackColor = System.Drawing.SystemColors.Window;
            this.btnBearbeiten.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnBearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnBearbeiten.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnBearbeiten.Location = new System.Drawing.Point(124, 515);
            this.btnBearbeiten.Name = "btnBearbeiten";
            this.btnBearbeiten.Size = new System.Drawing.Size(106, 25);
            this.btnBearbeiten.TabIndex = 38;
            this.btnBearbeiten.Tag = "buttonDefault";
            this.btnBearbeiten.Text = "Bearbeiten";
            this.btnBearbeiten.Click += new System.EventHandler(this.btnBearbeiten_Click);
            // 
            // fgVersicherungen
            // 
            this.fgVersicherungen.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            _appearance1.BackColor = System.Drawing.SystemColors.Window;
            _appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgVersicherungen.DisplayLayout.Appearance = _appearance1;
            _band0.Expandable = false;
            _appearance2.BackColor = System.Drawing.Color.White;
            _band0.Header.Appearance = _appearance2;
            _appearance3.BackColor = System.Drawing.Color.White;
            _band0.Override.FixedRowAppearance = _appearance3;
            this.fgVersicherungen.DisplayLayout.BandsSerializer.Add(_band0);
            this.fgVersicherungen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgVersicherungen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgVersicherungen.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            _appearance4.BackColor = System.Drawing.Color.White;
            this.fgVersicherungen.DisplayLayout.EmptyRowSettings.CellAppearance = _appearance4;
            _appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            _appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            _appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            _appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.fgVersicherungen.DisplayLayout.GroupByBox.Appearance = _appearance5;
            _appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgVersicherungen.DisplayLayout.GroupByBox.BandLabelAppearance = _appearance6;
            this.fgVersicherungen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgVersicherungen.DisplayLayout.GroupByBox.Hidden = true;
            _appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            _appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            _appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            _appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgVersicherungen.DisplayLayout.GroupByBox.PromptAppearance = _appearance7;
            this.fgVersicherungen.DisplayLayout.MaxColScrollRegions = 1;
            this.fgVersicherungen.DisplayLayout.MaxRowScrollRegions = 1;
            _appearance8.BackColor = System.Drawing.SystemColors.Window;
            _appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgVersicherungen.DisplayLayout.Override.ActiveCellAppearance = _appearance8;
            _appearance9.BackColor = System.Drawing.SystemColors.Window;
            _appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgVersicherungen.DisplayLayout.Override.ActiveRowAppearance = _appearance9;
            this.fgVersicherungen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgVersicherungen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgVersicherungen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgVersicherungen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgVersicherungen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgVersicherungen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgVersicherungen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgVersicherungen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgVersicherungen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgVersicherungen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgVersicherungen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            _appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.fgVersicherungen.DisplayLayout.Override.CardAreaAppearance = _appearance10;
            _appearance11.BorderColor = System.Drawing.Color.Silver;
            _appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgVersicherungen.DisplayLayout.Override.CellAppearance = _appearance11;
            this.fgVersicherungen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgVersicherungen.DisplayLayout.Override.CellPadding = 0;
            _appearance12.BackColor = System.Drawing.Color.White;
            this.fgVersicherungen.DisplayLayout.Override.FixedHeaderAppearance = _appearance12;
            _appearance13.BackColor = System.Drawing.Color.White;
            this.fgVersicherungen.DisplayLayout.Override.FixedRowAppearance = _appearance13;
            this.fgVersicherungen.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            _appearance14.BackColor = System.Drawing.SystemColors.Control;
            _appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            _appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            _appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            _appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.fgVersicherungen.DisplayLayout.Override.GroupByRowAppearance = _appearance14;
            _appearance15.TextHAlignAsString = "Left";
            this.fgVersicherungen.DisplayLayout.Override.HeaderAppearance = _appearance15;
            this.fgVersicherungen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgVersicherungen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgVersicherungen.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            _appearance16.BackColor = System.Drawing.SystemColors.Window;
            _appearance16.BorderColor = System.Drawing.Color.Silver;
            this.fgVersicherungen.DisplayLayout.Override.RowAppearance = _appearance16;
            this.fgVersicherungen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgVersicherungen.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgVersicherungen.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgVersicherungen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgVersicherungen.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            _appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgVersicherungen.DisplayLayout.Override.TemplateAddRowAppearance = _appearance17;
            this.fgVersicherungen.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgVersicherungen.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgVersicherungen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgVersicherungen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgVersicherungen.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgVersicherungen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgVersicherungen.Location = new System.Drawing.Point(0, 0);
            this.fgVersicherungen.Name = "fgVersicherungen";
            this.fgVersicherungen.ShowContextMenuExportToExcel = false;
            this.fgVersicherungen.ShowContextMenuExportToPdf = false;
            this.fgVersicherungen.Size = new System.Drawing.Size(818, 508);
            this.fgVersicherungen.TabIndex = 40;
            this.fgVersicherungen.Text = "mainGrid1";
            this.fgVersicherungen.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgVersicherungen.UseOwnExport = false;
            // 
            // PersonenSachVersAuswahl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.fgVersicherungen);
            this.Controls.Add(this.btnLoeschen);
            this.Controls.Add(this.btnNeu);
            this.Controls.Add(this.btnBearbeiten);
            this.Name = "PersonenSachVersAuswahl";
            this.Size = new System.Drawing.Size(818, 543);
            ((System.ComponentModel.ISupportInitialize)(this.fgVersicherungen)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
