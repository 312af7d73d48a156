namespace Common_UI.ApplicationFrames
{
    partial class TariffinderUnternehemnsAuswahl
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.grpAktivierung = new Infragistics.Win.Misc.UltraGroupBox();
            this.rdbTariffinderAktivierenNein = new System.Windows.Forms.RadioButton();
            this.rdbTariffinderAktivierenJa = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraGrid1 = new Common_UI.Components.Grids.MainGrid();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.chkAlleTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRiester = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAV = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPrivat = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlHeader.SuspendLayout();
            this.grpAktivierung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(755, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(67, 13);
            this.lblTitel.Text = "Tarifauswahl";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(393, 613);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(267, 613);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpAktivierung
            // 
            this.grpAktivierung.Controls.Add(this.rdbTariffinderAktivierenNein);
            this.grpAktivierung.Controls.Add(this.rdbTariffinderAktivierenJa);
            this.grpAktivierung.Controls.Add(this.label1);
            this.grpAktivierung.Location = new System.Drawing.Point(12, 38);
            this.grpAktivierung.Name = "grpAktivierung";
            this.grpAktivierung.Size = new System.Drawing.Size(529, 59);
            this.grpAktivierung.TabIndex = 32;
            this.grpAktivierung.TabStop = false;
            this.grpAktivierung.Text = "Tariffinder aktivieren";
            // 
            // rdbTariffinderAktivierenNein
            // 
            this.rdbTariffinderAktivierenNein.Location = new System.Drawing.Point(426, 23);
            this.rdbTariffinderAktivierenNein.Name = "rdbTariffinderAktivierenNein";
            this.rdbTariffinderAktivierenNein.Size = new System.Drawing.Size(85, 22);
            this.rdbTariffinderAktivierenNein.TabIndex = 2;
            this.rdbTariffinderAktivierenNein.TabStop = true;
            this.rdbTariffinderAktivierenNein.Text = "nein";
            // 
            // rdbTariffinderAktivierenJa
            // 
            this.rdbTariffinderAktivierenJa.Location = new System.Drawing.Point(291, 23);
            this.rdbTariffinderAktivierenJa.Name = "rdbTariffinderAktivierenJa";
            this.rdbTariffinderAktivierenJa.Size = new System.Drawing.Size(104, 22);
            this.rdbTariffinderAktivierenJa.TabIndex = 1;
            this.rdbTariffinderAktivierenJa.TabStop = true;
            this.rdbTariffinderAktivierenJa.Text = "ja";
            this.rdbTariffinderAktivierenJa.CheckedChanged += new System.EventHandler(this.rdbTariffinderAktivierenJa_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(16, 23);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(256, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Möchten Sie den Tariffinder aktivieren?";
            // 
            // ultraGrid1
            // 
            appearance1.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ultraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ultraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            this.ultraGrid1.DisplayLayout.GroupByBox.Hidden = true;
            this.ultraGrid1.DisplayLayout.MaxColScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.ultraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance5.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Override.FixedHeaderAppearance = appearance5;
            appearance6.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Override.FixedRowAppearance = appearance6;
            this.ultraGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            this.ultraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.ultraGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.OnlyWhenSorted;
            this.ultraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.ultraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid1.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            this.ultraGrid1.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.ultraGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.ultraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.ultraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ultraGrid1.Location = new System.Drawing.Point(12, 103);
            this.ultraGrid1.Name = "ultraGrid1";
            this.ultraGrid1.Size = new System.Drawing.Size(728, 462);
            this.ultraGrid1.TabIndex = 0;
            this.ultraGrid1.Text = "ultraGrid1";
            this.ultraGrid1.CellChange += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.ultraGrid1_CellChange);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 572);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(220, 22);
            this.label2.TabIndex = 33;
            this.label2.Text = "anbieterübergreifend";
            // 
            // chkAlleTarife
            // 
            this.chkAlleTarife.Location = new System.Drawing.Point(268, 572);
            this.chkAlleTarife.Name = "chkAlleTarife";
            this.chkAlleTarife.Size = new System.Drawing.Size(15, 22);
            this.chkAlleTarife.TabIndex = 34;
            this.chkAlleTarife.CheckedChanged += new System.EventHandler(this.chkAlleTarife_CheckedChanged);
            // 
            // chkBasisrente
            // 
            this.chkBasisrente.Location = new System.Drawing.Point(348, 572);
            this.chkBasisrente.Name = "chkBasisrente";
            this.chkBasisrente.Size = new System.Drawing.Size(15, 22);
            this.chkBasisrente.TabIndex = 35;
            this.chkBasisrente.CheckedChanged += new System.EventHandler(this.chkBasisrente_CheckedChanged);
            // 
            // chkRiester
            // 
            this.chkRiester.Location = new System.Drawing.Point(430, 572);
            this.chkRiester.Name = "chkRiester";
            this.chkRiester.Size = new System.Drawing.Size(15, 22);
            this.chkRiester.TabIndex = 36;
            this.chkRiester.CheckedChanged += new System.EventHandler(this.chkRiester_CheckedChanged);
            // 
            // chkBAV
            // 
            this.chkBAV.Location = new System.Drawing.Point(552, 572);
            this.chkBAV.Name = "chkBAV";
            this.chkBAV.Size = new System.Drawing.Size(15, 22);
            this.chkBAV.TabIndex = 37;
            this.chkBAV.CheckedChanged += new System.EventHandler(this.chkBAV_CheckedChanged);
            // 
            // chkPrivat
            // 
            this.chkPrivat.Location = new System.Drawing.Point(670, 572);
            this.chkPrivat.Name = "chkPrivat";
            this.chkPrivat.Size = new System.Drawing.Size(15, 22);
            this.chkPrivat.TabIndex = 38;
            this.chkPrivat.CheckedChanged += new System.EventHandler(this.chkPrivat_CheckedChanged);
            // 
            // TariffinderUnternehemnsAuswahl
            // 
            this.ClientSize = new System.Drawing.Size(755, 645);
            this.Controls.Add(this.chkPrivat);
            this.Controls.Add(this.chkBAV);
            this.Controls.Add(this.chkRiester);
            this.Controls.Add(this.chkBasisrente);
            this.Controls.Add(this.chkAlleTarife);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.ultraGrid1);
            this.Controls.Add(this.grpAktivierung);
            this.Name = "TariffinderUnternehemnsAuswahl";
            this.Titel = "Tarifauswahl";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpAktivierung, 0);
            this.Controls.SetChildIndex(this.ultraGrid1, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.chkAlleTarife, 0);
            this.Controls.SetChildIndex(this.chkBasisrente, 0);
            this.Controls.SetChildIndex(this.chkRiester, 0);
            this.Controls.SetChildIndex(this.chkBAV, 0);
            this.Controls.SetChildIndex(this.chkPrivat, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpAktivierung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.RadioButton rdbTariffinderAktivierenNein;
        private System.Windows.Forms.RadioButton rdbTariffinderAktivierenJa;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Grids.MainGrid ultraGrid1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAlleTarife;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiester;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAV;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivat;
        private Infragistics.Win.Misc.UltraGroupBox grpAktivierung;

    }
}
