/*
 * A user control that extends an inherited tables panel with two check boxes. The check boxes are
 * stacked vertically in a flow-layout panel inside the inherited product-analysis group. After the
 * base initialization, each check box is bound to one recommended-product entry from the
 * customer's scenario, looked up by a string key.
 */
using Common_UI.Auswertung;
using Infragistics.Win.Layout;
using System.Drawing;
using System.Windows.Forms;

namespace Tool_UI.TELRIDEX.Auswertung
{
    public class AuswertungTabellen : AuswertungTabellenBase
    {
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterLeistungsphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterAnsparphase;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;


        public AuswertungTabellen()
        {
            this.InitializeComponent();
        }

        protected override void customInitialization()
        {
            base.customInitialization();
            // Each string key selects the scenario entry that its check box edits.
            this.setBindings(this.chkRiesterAnsparphase, base.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE"));
            this.setBindings(this.chkRiesterLeistungsphase, base.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE"));
        }

        protected override void Dispose(bool disposing)
        {
            // When disposing is false, the finalizer is running, so managed components are left
            // alone.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Layout is suspended on the inherited and new controls, the print-options group and
        /// button are moved down, and the age group is hidden; layout then resumes.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.chkRiesterLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.chkRiesterAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).BeginInit();
            this.grpAnalysenVorsorgeprodukte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterLeistungsphase)).BeginInit();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            //
            // grpDruckoptionen
            //
            this.grpDruckoptionen.Location = new Point(18, 410);
            this.grpDruckoptionen.Size = new Size(356, 48);
            //
            // btnTabellenAnzeigen
            //
            this.btnTabellenAnzeigen.Location = new Point(96, 471);
            //
            // grpAnalysenVorsorgeprodukte
            //
            this.grpAnalysenVorsorgeprodukte.Controls.Add(this.flowLayoutPanel2);
            //
            // grpVersorgungsAlter
            //
            this.grpVersorgungsAlter.Visible = false;
            //
            // chkRiesterLeistungsphase
            //
            this.chkRiesterLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRiesterLeistungsphase.Location = new Point(15, 27);
            this.chkRiesterLeistungsphase.Name = "chkRiesterLeistungsphase";
            this.chkRiesterLeistungsphase.Size = new Size(245, 19);
            this.chkRiesterLeistungsphase.TabIndex = 21;
            this.chkRiesterLeistungsphase.Text = "chkRiesterLeistungsphase";
            //
            // flowLayoutPanel2.ClientArea
            //
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRiesterAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRiesterLeistungsphase);
            this.flowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel2.Location = new Point(3, 16);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Padding = new System.Windows.Forms.Padding(20, 20, 0, 0);
            this.flowLayoutPanel2.Size = new Size(350, 368);
            this.flowLayoutPanel2.TabIndex = 1;
            //
            // chkRiesterAnsparphase
            //
            this.chkRiesterAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRiesterAnsparphase.Location = new Point(15, 4);
            this.chkRiesterAnsparphase.Name = "chkRiesterAnsparphase";
            this.chkRiesterAnsparphase.Size = new Size(245, 19);
            this.chkRiesterAnsparphase.TabIndex = 20;
            this.chkRiesterAnsparphase.Text = "chkRiesterAnsparphase";
            //
            // ultraFlowLayoutManager1
            //
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.Margins.Left = 10;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            //
            // AuswertungTabellen
            //
            this.Name = "AuswertungTabellen";
            this.Size = new Size(729, 482);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.grpDruckoptionen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).EndInit();
            this.grpAnalysenVorsorgeprodukte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterLeistungsphase)).EndInit();
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
