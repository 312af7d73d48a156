using System;
using System.Resources;
using EvraRia.Collection.Interfaces;
using Common_Core.Model.SzenarioDaten;
using Common_UI.CustomControls.DetailAnalyseRentenprodukte;

namespace Common_UI.ApplicationFrames
{
    public partial class DetailAnalyseRentenprodukte : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        private readonly IListJN<VersorgungswegRente> mRentenProdukte;
        private readonly IListJN<VersorgungswegKapital> mKapitalProdukte;

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public DetailAnalyseRentenprodukte(IListJN<VersorgungswegRente> renten, IListJN<VersorgungswegKapital> kapital)
            : this(renten, false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, kapital, false, true)
        {

        }

        public DetailAnalyseRentenprodukte(IListJN<VersorgungswegRente> renten, IListJN<VersorgungswegKapital> kapital, bool showKapitalStart)
            : this(renten, false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, kapital, showKapitalStart, true)
        {

        }

        public DetailAnalyseRentenprodukte(IListJN<VersorgungswegRente> renten,
            bool OnlyJahresWerte,
            bool ShowAnlageKapital,
            string lblNettoRenditeProduktText,
            string lblNettoRenditeProduktText2,
            bool ShowPrintButtons,
            IListJN<VersorgungswegKapital> kapital, bool showKapitalStart,
            bool showLabelBasisrente)
            : this(renten, OnlyJahresWerte, ShowAnlageKapital, lblNettoRenditeProduktText, lblNettoRenditeProduktText2,
            ShowPrintButtons, kapital, showKapitalStart, showLabelBasisrente, true)
        {
        }

        public DetailAnalyseRentenprodukte(IListJN<VersorgungswegRente> renten,
            bool OnlyJahresWerte,
            bool ShowAnlageKapital,
            string lblNettoRenditeProduktText,
            string lblNettoRenditeProduktText2,
            bool ShowPrintButtons,
            IListJN<VersorgungswegKapital> kapital, bool showKapitalStart,
            bool showLabelBasisrente,
            bool showWirkungsgrad)
        {
            InitializeComponent();
            setVisualStyle();

            mRentenProdukte = renten;
            mKapitalProdukte = kapital;
            detailAnalysen1.ShowKapitalStart = showKapitalStart;
            detailAnalysen1.RentenProdukte = mRentenProdukte;
            detailAnalysen1.KapitalProdukte = mKapitalProdukte;

            detailAnalysen1.OnlyJahreswerte = OnlyJahresWerte;
            detailAnalysen1.ShowAnlageKapital = ShowAnlageKapital;

            detailAnalysen1.LblNettoRenditeProduktText = lblNettoRenditeProduktText;
            detailAnalysen1.LblNettoRenditeProduktText2 = lblNettoRenditeProduktText2;

            detailAnalysen1.ShowPrintButtons = ShowPrintButtons;
            detailAnalysen1.ShowLabelBasisrente = showLabelBasisrente;
            detailAnalysen1.ShowWirkungsgrad = showWirkungsgrad;
            if (mRentenProdukte != null && mRentenProdukte.size() == 1)
            {
                if (mKapitalProdukte == null)
                {
                    lblTitel.Text = "Produktanalyse " + mRentenProdukte.get(0).getProdukt();
                }
                else
                {
                    if (mKapitalProdukte.size() == 0)
                    {
                        lblTitel.Text = "Produktanalyse " + mRentenProdukte.get(0).getProdukt();
                    }
                }
            }
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            Close();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            if (disposing)
            {
                detailAnalysen1.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DetailAnalyseRentenprodukte));
            this.detailAnalysen1 = new DetailAnalysen();
            pnlHeader.SuspendLayout();
            SuspendLayout();
            // 
            // pnlHeader
            // 
            pnlHeader.Size = new System.Drawing.Size(939, 32);
            // 
            // lblTitel
            // 
            lblTitel.Size = new System.Drawing.Size(126, 18);
            lblTitel.Text = "Produktanalysen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(565, 531);
            this.btnAbbrechen.Size = new System.Drawing.Size(98, 25);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(421, 531);
            this.btnOk.Size = new System.Drawing.Size(112, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // detailAnalysen1
            // 
            this.detailAnalysen1.BackColor = System.Drawing.SystemColors.Control;
            this.detailAnalysen1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.detailAnalysen1.KapitalProdukte = ((EvraRia.Collection.Interfaces.IListJN<Common_Core.Model.SzenarioDaten.VersorgungswegKapital>)(resources.GetObject("detailAnalysen1.KapitalProdukte")));
            this.detailAnalysen1.LblNettoRenditeProduktText = "Rendite nach Steuer";
            this.detailAnalysen1.LblNettoRenditeProduktText2 = " (und Sozialversicherung)";
            this.detailAnalysen1.Location = new System.Drawing.Point(11, 39);
            this.detailAnalysen1.Name = "detailAnalysen1";
            this.detailAnalysen1.OnlyJahreswerte = false;
            this.detailAnalysen1.RentenProdukte = ((EvraRia.Collection.Interfaces.IListJN<Common_Core.Model.SzenarioDaten.VersorgungswegRente>)(resources.GetObject("detailAnalysen1.RentenProdukte")));
            this.detailAnalysen1.ShowAnlageKapital = true;
            this.detailAnalysen1.ShowNettorendite = true;
            this.detailAnalysen1.ShowPrintButtons = true;
            this.detailAnalysen1.ShowRentenLeistungsphase = true;
            this.detailAnalysen1.Size = new System.Drawing.Size(918, 480);
            this.detailAnalysen1.TabIndex = 6;
            // 
            // DetailAnalyseRentenprodukte
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(939, 566);
            this.Controls.Add(detailAnalysen1);
            this.Name = "DetailAnalyseRentenprodukte";
            this.Text = "DetailAnalyseRentenprodukte";
            this.Titel = "Produktanalysen";
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.detailAnalysen1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            pnlHeader.ResumeLayout(false);
            pnlHeader.PerformLayout();
            ResumeLayout(false);
        }

        #endregion

        public DetailAnalysen detailAnalysen1;
    }
}
