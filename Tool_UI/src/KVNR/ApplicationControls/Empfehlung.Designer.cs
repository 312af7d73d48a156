#pragma warning disable 1591
#region Using Directives

using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinTabControl;

#endregion

#region Namespace Directive

namespace Tool_UI.KVNR.ApplicationControls
{
#endregion

    partial class Empfehlung
    {
        #region Instance Fields

        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Tool_UI.KVNR.CustomControls.Empfehlung.EmpfehlungKVNR empfehlungKVNRVI;
        private Tool_UI.KVNR.CustomControls.Empfehlung.EmpfehlungKVNR empfehlungKVNRPA;
        private Infragistics.Win.Misc.UltraGroupBox gbHinweis;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;

        #endregion

        #region Protected Methods

        /// <summary>
        /// Die verwendeten Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }

            base.Dispose(disposing);
        }

        #endregion

        #region Private Methods

        #region Component Designer generated code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf mit dem Code-Editor nicht geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab vi = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab pa = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.empfehlungKVNRVI = new Tool_UI.KVNR.CustomControls.Empfehlung.EmpfehlungKVNR();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.empfehlungKVNRPA = new Tool_UI.KVNR.CustomControls.Empfehlung.EmpfehlungKVNR();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.gbHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.gbHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.empfehlungKVNRVI);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(770, 510);
            // 
            // empfehlungKVNRVI
            // 
            this.empfehlungKVNRVI.Location = new System.Drawing.Point(3, 3);
            this.empfehlungKVNRVI.Name = "empfehlungKVNRVI";
            this.empfehlungKVNRVI.Size = new System.Drawing.Size(764, 527);
            this.empfehlungKVNRVI.TabIndex = 0;
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.empfehlungKVNRPA);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(770, 510);
            // 
            // empfehlungKVNRPA
            // 
            this.empfehlungKVNRPA.Location = new System.Drawing.Point(3, 3);
            this.empfehlungKVNRPA.Name = "empfehlungKVNRPA";
            this.empfehlungKVNRPA.Size = new System.Drawing.Size(764, 508);
            this.empfehlungKVNRPA.TabIndex = 1;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(7, 3);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(774, 536);
            this.ultraTabControl1.TabIndex = 0;
            vi.Key = "VI";
            vi.TabPage = this.ultraTabPageControl1;
            vi.Text = "Interessent";
            pa.Key = "PA";
            pa.TabPage = this.ultraTabPageControl2;
            pa.Text = "Partner";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            vi,
            pa});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(770, 510);
            // 
            // gbHinweis
            // 
            this.gbHinweis.Controls.Add(this.lblHinweis);
            this.gbHinweis.Location = new System.Drawing.Point(7, 3);
            this.gbHinweis.Name = "gbHinweis";
            this.gbHinweis.Size = new System.Drawing.Size(584, 41);
            this.gbHinweis.TabIndex = 8;
            this.gbHinweis.TabStop = false;
            this.gbHinweis.Text = "Hinweis";
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(18, 15);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(560, 22);
            this.lblHinweis.TabIndex = 7;
            this.lblHinweis.Text = "Bitte wählen Sie zumindest einen Vorschlag, damit eine Berechnung durchgeführt wer" +
    "den kann.";
            // 
            // Empfehlung
            // 
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.gbHinweis);
            this.Name = "Empfehlung";
            this.Size = new System.Drawing.Size(798, 766);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.gbHinweis.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        #endregion

    }
}
#pragma warning restore 1591
