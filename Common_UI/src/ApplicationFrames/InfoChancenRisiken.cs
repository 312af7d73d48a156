/*
 * Builds a read-only info dialog on the UIDetailmasken base: a group box holds three header labels
 * above fifteen text labels set out as five rows and three columns. The constructor creates the
 * controls and styles them. It then takes the general settings from the UserConfigManager
 * singleton into a field and copies fifteen texts into the grid. The texts are read only at
 * construction, so a settings change shows only in a newly created dialog. The OK button is the
 * single wired event and closes the form.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Core.UserConfig;
using Common_Core.Model.Einstellungen;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Info dialog listing five investment strategy classes with their risks and opportunities; all
    /// label texts come from the user settings, so the designer texts are only placeholders.
    /// </summary>
    public class InfoChancenRisiken : UIDetailmasken
    {
        #region Instanzvariablen
        /// <summary>
        /// Assigned once in the constructor and read only by fillGUI, which would throw a
        /// NullReferenceException if it ran before this assignment.
        /// </summary>
        private readonly Common_Core.Model.Einstellungen.AllgemeingueltigeEinstellungen allgemeingueltigeEinstellungen;
        #endregion

        #region Konstruktoren
        public InfoChancenRisiken()
        {
            InitializeComponent();

            setVisualStyle();

            // The settings must be loaded after InitializeComponent, because fillGUI writes into
            // the labels created there.
            allgemeingueltigeEinstellungen = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen();
            // Runs after setVisualStyle so the texts set here are what the dialog shows.
            fillGUI();

        }
        #endregion

        #region Writinggettermethoden
        /// <summary>
        /// Fills the three columns row by row: index n of strategy, risk and opportunity belongs to
        /// the same class n, so the label and getter numbers must stay matched.
        /// </summary>
        private void fillGUI()
        {
            // getBezeichnungen is called again for every label rather than held in a local, and
            // each getter's string goes into Text unchanged.
            lblAnlagestrategie1.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse1Anlagestrategie();
            lblAnlagestrategie2.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse2Anlagestrategie();
            lblAnlagestrategie3.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse3Anlagestrategie();
            lblAnlagestrategie4.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse4Anlagestrategie();
            lblAnlagestrategie5.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse5Anlagestrategie();

            lblRisiken1.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse1Risiken();
            lblRisiken2.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse2Risiken();
            lblRisiken3.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse3Risiken();
            lblRisiken4.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse4Risiken();
            lblRisiken5.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse5Risiken();

            lblChancen1.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse1Chancen();
            lblChancen2.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse2Chancen();
            lblChancen3.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse3Chancen();
            lblChancen4.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse4Chancen();
            lblChancen5.Text = allgemeingueltigeEinstellungen.getBezeichnungen().getKlasse5Chancen();
        }
        #endregion

        #region Eventhandler
        /// <summary>
        /// The cancel button is hidden in this dialog, so OK is the only way to close it.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion

        #region Windows Form Designer generated code
        private System.ComponentModel.IContainer components;
        private UltraGroupBox groupBox1;
        private UltraLabel lblChancen5;
        private UltraLabel lblChancen4;
        private UltraLabel lblChancen3;
        private UltraLabel lblChancen2;
        private UltraLabel lblChancen1;
        private UltraLabel lblRisiken5;
        private UltraLabel lblRisiken4;
        private UltraLabel lblRisiken3;
        private UltraLabel lblRisiken2;
        private UltraLabel lblRisiken1;
        private UltraLabel lblAnlagestrategie5;
        private UltraLabel lblAnlagestrategie4;
        private UltraLabel lblAnlagestrategie3;
        private UltraLabel lblAnlagestrategie2;
        private UltraLabel lblAnlagestrategie1;
        private UltraLabel label3;
        private UltraLabel label2;
        private UltraLabel label1;

        /// <summary>
        /// The designer container is released only on an explicit dispose (disposing true), while
        /// the base class is disposed in both cases.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Rows start at y = 68 and step by 58 px (68, 126, 184, 242, 300) with 48 px high labels,
        /// leaving 10 px between rows; the columns start at x = 7, 244 and 451. Each
        /// SetChildIndex(…, 0) moves a control to the front, so btnOk, moved last, ends up topmost.
        /// </summary>
        private void InitializeComponent()
        {
            this.groupBox1 = new UltraGroupBox();
            this.lblChancen5 = new UltraLabel();
            this.lblChancen4 = new UltraLabel();
            this.lblChancen3 = new UltraLabel();
            this.lblChancen2 = new UltraLabel();
            this.lblChancen1 = new UltraLabel();
            this.lblRisiken5 = new UltraLabel();
            this.lblRisiken4 = new UltraLabel();
            this.lblRisiken3 = new UltraLabel();
            this.lblRisiken2 = new UltraLabel();
            this.lblRisiken1 = new UltraLabel();
            this.lblAnlagestrategie5 = new UltraLabel();
            this.lblAnlagestrategie4 = new UltraLabel();
            this.lblAnlagestrategie3 = new UltraLabel();
            this.lblAnlagestrategie2 = new UltraLabel();
            this.lblAnlagestrategie1 = new UltraLabel();
            this.label3 = new UltraLabel();
            this.label2 = new UltraLabel();
            this.label1 = new UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new Size(737, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new Size(177, 18);
            this.lblTitel.Text = "Info zur Anlagestrategie";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new Point(384, 422);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new Point(319, 422);
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.lblChancen5);
            this.groupBox1.Controls.Add(this.lblChancen4);
            this.groupBox1.Controls.Add(this.lblChancen3);
            this.groupBox1.Controls.Add(this.lblChancen2);
            this.groupBox1.Controls.Add(this.lblChancen1);
            this.groupBox1.Controls.Add(this.lblRisiken5);
            this.groupBox1.Controls.Add(this.lblRisiken4);
            this.groupBox1.Controls.Add(this.lblRisiken3);
            this.groupBox1.Controls.Add(this.lblRisiken2);
            this.groupBox1.Controls.Add(this.lblRisiken1);
            this.groupBox1.Controls.Add(this.lblAnlagestrategie5);
            this.groupBox1.Controls.Add(this.lblAnlagestrategie4);
            this.groupBox1.Controls.Add(this.lblAnlagestrategie3);
            this.groupBox1.Controls.Add(this.lblAnlagestrategie2);
            this.groupBox1.Controls.Add(this.lblAnlagestrategie1);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new Point(12, 38);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new Size(713, 378);
            this.groupBox1.TabIndex = 6;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Mit der Anlagestrategie verbundene Risiken und Chancen:";
            // 
            // lblChancen5
            // 
            this.lblChancen5.Location = new Point(451, 300);
            this.lblChancen5.Name = "lblChancen5";
            this.lblChancen5.Size = new Size(231, 48);
            this.lblChancen5.TabIndex = 17;
            this.lblChancen5.Text = "sehr hohe Erträge und Kursgewinne möglich";
            // 
            // lblChancen4
            // 
            this.lblChancen4.Location = new Point(451, 242);
            this.lblChancen4.Name = "lblChancen4";
            this.lblChancen4.Size = new Size(231, 48);
            this.lblChancen4.TabIndex = 16;
            this.lblChancen4.Text = "hohe Eerträge udn Kursgewinne möglich";
            // 
            // lblChancen3
            // 
            this.lblChancen3.Location = new Point(451, 184);
            this.lblChancen3.Name = "lblChancen3";
            this.lblChancen3.Size = new Size(231, 48);
            this.lblChancen3.TabIndex = 15;
            this.lblChancen3.Text = "höhere Erträge";
            // 
            // lblChancen2
            // 
            this.lblChancen2.Location = new Point(451, 126);
            this.lblChancen2.Name = "lblChancen2";
            this.lblChancen2.Size = new Size(231, 48);
            this.lblChancen2.TabIndex = 14;
            this.lblChancen2.Text = "relativ sichere Erträge";
            // 
            // lblChancen1
            // 
            this.lblChancen1.Location = new Point(451, 68);
            this.lblChancen1.Name = "lblChancen1";
            this.lblChancen1.Size = new Size(231, 48);
            this.lblChancen1.TabIndex = 13;
            this.lblChancen1.Text = "sicher, aber dafür geringe Erträge";
            // 
            // lblRisiken5
            // 
            this.lblRisiken5.Location = new Point(244, 300);
            this.lblRisiken5.Name = "lblRisiken5";
            this.lblRisiken5.Size = new Size(201, 48);
            this.lblRisiken5.TabIndex = 12;
            this.lblRisiken5.Text = "sehr hohe Kursrisiken und somit\r\nsehr hohe Verluste möglich";
            // 
            // lblRisiken4
            // 
            this.lblRisiken4.Location = new Point(244, 242);
            this.lblRisiken4.Name = "lblRisiken4";
            this.lblRisiken4.Size = new Size(201, 48);
            this.lblRisiken4.TabIndex = 11;
            this.lblRisiken4.Text = "überdurchschnittliche Kursrisiken";
            // 
            // lblRisiken3
            // 
            this.lblRisiken3.Location = new Point(244, 184);
            this.lblRisiken3.Name = "lblRisiken3";
            this.lblRisiken3.Size = new Size(201, 48);
            this.lblRisiken3.TabIndex = 10;
            this.lblRisiken3.Text = "Verluste möglich";
            // 
            // lblRisiken2
            // 
            this.lblRisiken2.Location = new Point(244, 126);
            this.lblRisiken2.Name = "lblRisiken2";
            this.lblRisiken2.Size = new Size(201, 48);
            this.lblRisiken2.TabIndex = 9;
            this.lblRisiken2.Text = "gering";
            // 
            // lblRisiken1
            // 
            this.lblRisiken1.Location = new Point(244, 68);
            this.lblRisiken1.Name = "lblRisiken1";
            this.lblRisiken1.Size = new Size(201, 48);
            this.lblRisiken1.TabIndex = 8;
            this.lblRisiken1.Text = "sehr gering";
            // 
            // lblAnlagestrategie5
            // 
            this.lblAnlagestrategie5.Location = new Point(7, 300);
            this.lblAnlagestrategie5.Name = "lblAnlagestrategie5";
            this.lblAnlagestrategie5.Size = new Size(231, 48);
            this.lblAnlagestrategie5.TabIndex = 7;
            this.lblAnlagestrategie5.Text = "chancenorientiert";
            // 
            // lblAnlagestrategie4
            // 
            this.lblAnlagestrategie4.Location = new Point(7, 242);
            this.lblAnlagestrategie4.Name = "lblAnlagestrategie4";
            this.lblAnlagestrategie4.Size = new Size(231, 48);
            this.lblAnlagestrategie4.TabIndex = 6;
            this.lblAnlagestrategie4.Text = "wachstumsorientiert";
            // 
            // lblAnlagestrategie3
            // 
            this.lblAnlagestrategie3.Location = new Point(7, 184);
            this.lblAnlagestrategie3.Name = "lblAnlagestrategie3";
            this.lblAnlagestrategie3.Size = new Size(231, 48);
            this.lblAnlagestrategie3.TabIndex = 5;
            this.lblAnlagestrategie3.Text = "ertragsorientiert";
            // 
            // lblAnlagestrategie2
            // 
            this.lblAnlagestrategie2.Location = new Point(7, 126);
            this.lblAnlagestrategie2.Name = "lblAnlagestrategie2";
            this.lblAnlagestrategie2.Size = new Size(231, 48);
            this.lblAnlagestrategie2.TabIndex = 4;
            this.lblAnlagestrategie2.Text = "sicherheitsorientiert";
            // 
            // lblAnlagestrategie1
            // 
            this.lblAnlagestrategie1.Location = new Point(7, 68);
            this.lblAnlagestrategie1.Name = "lblAnlagestrategie1";
            this.lblAnlagestrategie1.Size = new Size(231, 48);
            this.lblAnlagestrategie1.TabIndex = 3;
            this.lblAnlagestrategie1.Text = "konservativ";
            // 
            // label3
            // 
            this.label3.Location = new Point(451, 31);
            this.label3.MaximumSize = new Size(150, 0);
            this.label3.Name = "label3";
            this.label3.Size = new Size(60, 15);
            this.label3.TabIndex = 2;
            this.label3.Tag = "labelBold";
            this.label3.Text = "Chancen:";
            // 
            // label2
            // 
            this.label2.Location = new Point(244, 31);
            this.label2.MaximumSize = new Size(150, 0);
            this.label2.Name = "label2";
            this.label2.Size = new Size(52, 15);
            this.label2.TabIndex = 1;
            this.label2.Tag = "labelBold";
            this.label2.Text = "Risiken:";
            // 
            // label1
            // 
            this.label1.Location = new Point(7, 31);
            this.label1.MaximumSize = new Size(150, 0);
            this.label1.Name = "label1";
            this.label1.Size = new Size(100, 15);
            this.label1.TabIndex = 0;
            this.label1.Tag = "labelBold";
            this.label1.Text = "Anlagestrategie:";
            // 
            // InfoChancenRisiken
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(737, 451);
            this.Controls.Add(this.groupBox1);
            this.Name = "InfoChancenRisiken";
            this.Text = "InfoChancenRisiken";
            this.Titel = "Info zur Anlagestrategie";
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
