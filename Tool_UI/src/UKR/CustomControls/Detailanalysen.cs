/*
 * A WinForms user control shows a titled group box containing a descriptive label and a button.
 * When an application context exists, the constructor reads the support-fund occupational pension
 * path from the customer's scenario and keeps it in a field. Clicking the button wraps that one
 * path in a list and opens the product-analysis dialog modally. The dialog is disposed once it
 * closes.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using Common_Base.Application;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Tool_Core.UKR.Model.SzenarioDaten;

namespace Tool_UI.UKR.CustomControls
{
    public class Detailanalysen : UIBasisControl
    {
        /// <summary>
        /// This field is set only in the constructor, and only when an application context is
        /// available.
        /// </summary>
        private readonly VersorgungsWegBAVUnterstuetzungskasse versorgungsWegBavUnterstuetzungskasse;
        
        #region Vom Windows Form-Designer generierter Code

        private IContainer components = null;
        private UltraGroupBox gbLeistungBasisrente;
        protected UltraLabel lblVerzoegerterBeginnAusfinanzierung;
        private Common_UI.ButtonControls.DetailButton detailButton1;
        
        public Detailanalysen()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

            // Without an application context, the constructor returns before reading the scenario,
            // so the field stays unset.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // The customer's scenario must be a UKRSzenario, or this cast throws
            // InvalidCastException.
            UKRSzenario szenario = (UKRSzenario)Kunde.getSzenario();

            versorgungsWegBavUnterstuetzungskasse =
                szenario.getVersorgungsWegBAVUnterstuetzungskasse();
        }
        
        private void detailButton1_Click(object sender, EventArgs e)
        {
            // The list holds exactly one pension path, the one captured at construction.
            IListJN<VersorgungswegRente> versorgungswege = new ListJN<VersorgungswegRente>();
            versorgungswege.add(versorgungsWegBavUnterstuetzungskasse);

            // An empty capital-path list is passed, so only the single pension path is analysed.
            var detailanalyse = new DetailAnalyseRentenprodukte(versorgungswege, false, true,
                                                                "Rendite nach Steuer", " (und Sozialversicherung)", true,
                                                                new ListJN<VersorgungswegKapital>(), false, true, true);

            // ShowDialog blocks until the dialog closes, and a modally shown form is not disposed
            // on close, so it is disposed explicitly afterward.
            detailanalyse.ShowDialog(this);
            detailanalyse.Dispose();
        }


        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.gbLeistungBasisrente = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblVerzoegerterBeginnAusfinanzierung = new Infragistics.Win.Misc.UltraLabel();
            this.detailButton1 = new Common_UI.ButtonControls.DetailButton();
            this.gbLeistungBasisrente.SuspendLayout();
            this.SuspendLayout();
            // 
            // gbLeistungBasisrente
            // 
            this.gbLeistungBasisrente.Anchor = System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.gbLeistungBasisrente.Controls.Add(this.detailButton1);
            this.gbLeistungBasisrente.Controls.Add(this.lblVerzoegerterBeginnAusfinanzierung);
            this.gbLeistungBasisrente.Location = new System.Drawing.Point(0, 0);
            this.gbLeistungBasisrente.Name = "gbLeistungBasisrente";
            this.gbLeistungBasisrente.Size = new System.Drawing.Size(717, 59);
            this.gbLeistungBasisrente.TabIndex = 337;
            this.gbLeistungBasisrente.TabStop = false;
            this.gbLeistungBasisrente.Text = "Detailanalysen";
            // 
            // lblVerzoegerterBeginnAusfinanzierung
            // 
            this.lblVerzoegerterBeginnAusfinanzierung.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblVerzoegerterBeginnAusfinanzierung.Location = new System.Drawing.Point(6, 24);
            this.lblVerzoegerterBeginnAusfinanzierung.Name = "lblVerzoegerterBeginnAusfinanzierung";
            this.lblVerzoegerterBeginnAusfinanzierung.Size = new System.Drawing.Size(650, 22);
            this.lblVerzoegerterBeginnAusfinanzierung.TabIndex = 348;
            this.lblVerzoegerterBeginnAusfinanzierung.Text = "Produktanalysen zum Beitrags- und Rentenverlauf über die gesamte Anspar- und Leist" +
    "ungsphase";
            // 
            // detailButton1
            // 
            this.detailButton1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.detailButton1.BackColor = System.Drawing.Color.Green;
            this.detailButton1.ForeColor = System.Drawing.Color.Green;
            this.detailButton1.Location = new System.Drawing.Point(561, 23);
            this.detailButton1.Name = "detailButton1";
            this.detailButton1.Size = new System.Drawing.Size(151, 25);
            this.detailButton1.TabIndex = 349;
            this.detailButton1.TabStop = false;
            this.detailButton1.Tag = "detailButtonBig";
            this.detailButton1.Text = "Produktanalysen";
            this.detailButton1.Click += new System.EventHandler(this.detailButton1_Click);
            // 
            // Detailanalysen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.gbLeistungBasisrente);
            this.Name = "Detailanalysen";
            this.Size = new System.Drawing.Size(717, 59);
            this.gbLeistungBasisrente.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion Vom Windows Form-Designer generierter Code
    }
}
