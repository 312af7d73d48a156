#pragma warning disable 1591

namespace Common_UI.Kinder
{
    partial class EingabeNeuesKind
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraLabel lblAnrede;
        private Infragistics.Win.Misc.UltraLabel lblVorname;
        private Infragistics.Win.Misc.UltraLabel lblName;
        private Infragistics.Win.Misc.UltraLabel lblGeburtsdatum;
        private Infragistics.Win.Misc.UltraLabel lblAusbildungsende;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtVorname;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtName;
        protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deGeburtsdatum;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbbAnrede;
      
        /// <summary>
        ///  Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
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
            this.lblAnrede = new Infragistics.Win.Misc.UltraLabel();
            this.lblVorname = new Infragistics.Win.Misc.UltraLabel();
            this.lblName = new Infragistics.Win.Misc.UltraLabel();
            this.lblGeburtsdatum = new Infragistics.Win.Misc.UltraLabel();
            this.lblAusbildungsende = new Infragistics.Win.Misc.UltraLabel();
            this.cbbAnrede = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.txtVorname = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.deGeburtsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbKinderfreibetraegeP1 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbKinderfreibetraegeP2 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblKinderfreibetraegeP2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbAusbildungsende = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem7 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem8 = new Infragistics.Win.ValueListItem();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.deGeburtsdatum)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(404, 32);
            this.pnlHeader.TabIndex = 10;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(28, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Kind";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(217, 272);
            this.btnAbbrechen.TabIndex = 19;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(90, 272);
            this.btnOk.TabIndex = 18;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblAnrede
            // 
            this.lblAnrede.Location = new System.Drawing.Point(12, 50);
            this.lblAnrede.Name = "lblAnrede";
            this.lblAnrede.Size = new System.Drawing.Size(215, 22);
            this.lblAnrede.TabIndex = 0;
            this.lblAnrede.Text = "Anrede";
            // 
            // lblVorname
            // 
            this.lblVorname.Location = new System.Drawing.Point(12, 80);
            this.lblVorname.Name = "lblVorname";
            this.lblVorname.Size = new System.Drawing.Size(215, 22);
            this.lblVorname.TabIndex = 2;
            this.lblVorname.Text = "Vorname";
            // 
            // lblName
            // 
            this.lblName.Location = new System.Drawing.Point(12, 110);
            this.lblName.Name = "lblName";
            this.lblName.Size = new System.Drawing.Size(215, 22);
            this.lblName.TabIndex = 4;
            this.lblName.Text = "Name";
            // 
            // lblGeburtsdatum
            // 
            this.lblGeburtsdatum.Location = new System.Drawing.Point(12, 140);
            this.lblGeburtsdatum.Name = "lblGeburtsdatum";
            this.lblGeburtsdatum.Size = new System.Drawing.Size(215, 22);
            this.lblGeburtsdatum.TabIndex = 6;
            this.lblGeburtsdatum.Text = "Geburtsdatum";
            // 
            // lblAusbildungsende
            // 
            this.lblAusbildungsende.Location = new System.Drawing.Point(12, 170);
            this.lblAusbildungsende.Name = "lblAusbildungsende";
            this.lblAusbildungsende.Size = new System.Drawing.Size(215, 22);
            this.lblAusbildungsende.TabIndex = 8;
            this.lblAusbildungsende.Text = "Ausbildungsende mit";
            // 
            // cbbAnrede
            // 
            this.cbbAnrede.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbbAnrede.Location = new System.Drawing.Point(241, 50);
            this.cbbAnrede.Name = "cbbAnrede";
            this.cbbAnrede.Size = new System.Drawing.Size(143, 21);
            this.cbbAnrede.TabIndex = 1;
            this.cbbAnrede.ValueChanged += new System.EventHandler(this.cbbAnrede_SelectedIndexChanged);
            // 
            // txtVorname
            // 
            this.txtVorname.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.txtVorname.Location = new System.Drawing.Point(241, 80);
            this.txtVorname.Name = "txtVorname";
            this.txtVorname.Size = new System.Drawing.Size(143, 20);
            this.txtVorname.TabIndex = 2;
            this.txtVorname.Tag = "inputMandatory";
            this.txtVorname.Validated += new System.EventHandler(this.txtVorname_Validated);
            // 
            // txtName
            // 
            this.txtName.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.txtName.Location = new System.Drawing.Point(241, 110);
            this.txtName.Name = "txtName";
            this.txtName.Size = new System.Drawing.Size(143, 20);
            this.txtName.TabIndex = 3;
            this.txtName.Tag = "inputMandatory";
            this.txtName.Validated += new System.EventHandler(this.txtName_Validated);
            // 
            // deGeburtsdatum
            // 
            this.deGeburtsdatum.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.deGeburtsdatum.Location = new System.Drawing.Point(241, 140);
            this.deGeburtsdatum.Name = "deGeburtsdatum";
            this.deGeburtsdatum.Size = new System.Drawing.Size(143, 20);
            this.deGeburtsdatum.TabIndex = 4;
            this.deGeburtsdatum.Tag = "inputMandatory";
            this.deGeburtsdatum.Validated += new System.EventHandler(this.deGeburtsdatum_Validated);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 200);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(215, 22);
            this.label1.TabIndex = 12;
            this.label1.Text = "Kinderfreibetrag Interessent";
            // 
            // cbKinderfreibetraegeP1
            // 
            this.cbKinderfreibetraegeP1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem2.DataValue = "0";
            valueListItem2.DisplayText = "0";
            valueListItem3.DataValue = "0,5";
            valueListItem3.DisplayText = "0,5";
            valueListItem4.DataValue = "1";
            valueListItem4.DisplayText = "1";
            this.cbKinderfreibetraegeP1.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem2,
            valueListItem3,
            valueListItem4});
            this.cbKinderfreibetraegeP1.Location = new System.Drawing.Point(241, 200);
            this.cbKinderfreibetraegeP1.MaxDropDownItems = 3;
            this.cbKinderfreibetraegeP1.Name = "cbKinderfreibetraegeP1";
            this.cbKinderfreibetraegeP1.Size = new System.Drawing.Size(143, 21);
            this.cbKinderfreibetraegeP1.TabIndex = 16;
            this.cbKinderfreibetraegeP1.ValueChanged += new System.EventHandler(this.cbKinderfreibetraegeP1_SelectedIndexChanged);
            // 
            // cbKinderfreibetraegeP2
            // 
            this.cbKinderfreibetraegeP2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem6.DataValue = "0";
            valueListItem6.DisplayText = "0";
            valueListItem7.DataValue = "0,5";
            valueListItem7.DisplayText = "0,5";
            valueListItem8.DataValue = "1";
            valueListItem8.DisplayText = "1";
            this.cbKinderfreibetraegeP2.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem6,
            valueListItem7,
            valueListItem8});
            this.cbKinderfreibetraegeP2.Location = new System.Drawing.Point(241, 230);
            this.cbKinderfreibetraegeP2.MaxDropDownItems = 3;
            this.cbKinderfreibetraegeP2.Name = "cbKinderfreibetraegeP2";
            this.cbKinderfreibetraegeP2.Size = new System.Drawing.Size(143, 21);
            this.cbKinderfreibetraegeP2.TabIndex = 17;
            this.cbKinderfreibetraegeP2.ValueChanged += new System.EventHandler(this.cbKinderfreibetraegeP2_SelectedIndexChanged);
            // 
            // lblKinderfreibetraegeP2
            // 
            this.lblKinderfreibetraegeP2.Location = new System.Drawing.Point(12, 230);
            this.lblKinderfreibetraegeP2.Name = "lblKinderfreibetraegeP2";
            this.lblKinderfreibetraegeP2.Size = new System.Drawing.Size(215, 22);
            this.lblKinderfreibetraegeP2.TabIndex = 14;
            this.lblKinderfreibetraegeP2.Text = "Kinderfreibetrag Partner";
            // 
            // cbAusbildungsende
            // 
            this.cbAusbildungsende.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAusbildungsende.Location = new System.Drawing.Point(241, 170);
            this.cbAusbildungsende.MaxDropDownItems = 50;
            this.cbAusbildungsende.Name = "cbAusbildungsende";
            this.cbAusbildungsende.Size = new System.Drawing.Size(61, 21);
            this.cbAusbildungsende.TabIndex = 15;
            this.cbAusbildungsende.ValueChanged += new System.EventHandler(this.cbAusbildungsende_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(308, 170);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(76, 22);
            this.label2.TabIndex = 16;
            this.label2.Text = "Jahren";
            // 
            // EingabeNeuesKind
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(404, 304);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.cbAusbildungsende);
            this.Controls.Add(this.cbKinderfreibetraegeP2);
            this.Controls.Add(this.lblKinderfreibetraegeP2);
            this.Controls.Add(this.cbKinderfreibetraegeP1);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.deGeburtsdatum);
            this.Controls.Add(this.txtName);
            this.Controls.Add(this.txtVorname);
            this.Controls.Add(this.cbbAnrede);
            this.Controls.Add(this.lblAusbildungsende);
            this.Controls.Add(this.lblGeburtsdatum);
            this.Controls.Add(this.lblName);
            this.Controls.Add(this.lblAnrede);
            this.Controls.Add(this.lblVorname);
            this.Name = "EingabeNeuesKind";
            this.Text = "Erfassung Persönliche Daten";
            this.Titel = "Kind";
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblVorname, 0);
            this.Controls.SetChildIndex(this.lblAnrede, 0);
            this.Controls.SetChildIndex(this.lblName, 0);
            this.Controls.SetChildIndex(this.lblGeburtsdatum, 0);
            this.Controls.SetChildIndex(this.lblAusbildungsende, 0);
            this.Controls.SetChildIndex(this.cbbAnrede, 0);
            this.Controls.SetChildIndex(this.txtVorname, 0);
            this.Controls.SetChildIndex(this.txtName, 0);
            this.Controls.SetChildIndex(this.deGeburtsdatum, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.cbKinderfreibetraegeP1, 0);
            this.Controls.SetChildIndex(this.lblKinderfreibetraegeP2, 0);
            this.Controls.SetChildIndex(this.cbKinderfreibetraegeP2, 0);
            this.Controls.SetChildIndex(this.cbAusbildungsende, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.deGeburtsdatum)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbKinderfreibetraegeP1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbKinderfreibetraegeP2;
        private Infragistics.Win.Misc.UltraLabel lblKinderfreibetraegeP2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAusbildungsende;
        private Infragistics.Win.Misc.UltraLabel label2;
    }
}
#pragma warning restore 1591
