using System;
using System.Windows.Forms;

namespace DrateMex.BIO.ApplicationFrames
{
    partial class ErfassungRisikoBausteine
    {
        #region Erzeugter Code des Windows Form-Designers

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinGrid.UltraGrid gridAbsicherungsbedarf;
        private BindingSource bindingRisikoAuswahl;

        /// <summary>
        /// Bereinigung aller verwendeten Ressourcen.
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

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.bindingRisikoAuswahl = new System.Windows.Forms.BindingSource(this.components);
            this.gridAbsicherungsbedarf = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingRisikoAuswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridAbsicherungsbedarf)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(392, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(212, 212);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(86, 212);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // gridAbsicherungsbedarf
            // 
            this.gridAbsicherungsbedarf.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.gridAbsicherungsbedarf.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.gridAbsicherungsbedarf.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.gridAbsicherungsbedarf.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.gridAbsicherungsbedarf.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.gridAbsicherungsbedarf.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.gridAbsicherungsbedarf.Location = new System.Drawing.Point(13, 39);
            this.gridAbsicherungsbedarf.Name = "gridAbsicherungsbedarf";
            this.gridAbsicherungsbedarf.Size = new System.Drawing.Size(367, 164);
            this.gridAbsicherungsbedarf.TabIndex = 32;
            this.gridAbsicherungsbedarf.Text = "ultraGrid1";
            this.gridAbsicherungsbedarf.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.gridAbsicherungsbedarf_InitializeLayout);
            this.gridAbsicherungsbedarf.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.gridAbsicherungsbedarf_InitializeRow);
            this.gridAbsicherungsbedarf.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.gridAbsicherungsbedarf_DoubleClickRow);
            // 
            // ErfassungRisikoBausteine
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(392, 241);
            this.Controls.Add(this.gridAbsicherungsbedarf);
            this.Name = "ErfassungRisikoBausteine";
            this.Text = "Absicherungsbedarf";
            this.Controls.SetChildIndex(this.gridAbsicherungsbedarf, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingRisikoAuswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridAbsicherungsbedarf)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
