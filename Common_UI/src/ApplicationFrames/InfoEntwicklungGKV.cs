/*
 * A detail dialog that shows a chart of int-keyed pairs of decimal values next to an HTML info
 * box. The constructor first builds the controls. Only when an application context exists does it
 * apply the visual style and load a help page from the configured help path into the browser, or
 * show a fallback message if that file is absent. It then hands the passed list to the chart and
 * renders it. The OK button closes the form.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Config;
using EvraRia.IO;
using Common_Base.Application;
using Common_Base.Types.Chart.Enums;
using Common_UI.Components.Charting;
using ChartingFactory.Interfaces.InputInterfaces;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
    public class InfoEntwicklungGKV : UIDetailmasken
    {
        #region Instanzvariablen

        #endregion
        #region Konstruktoren
        public InfoEntwicklungGKV(IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listeBeitragssaetze)
        {
            InitializeComponent();

            // Without an application context the form keeps only its designer layout, and the
            // style, config lookup, browser content and chart data are all skipped.
            if (AppContextProvider.getApplicationContext() != null)
            {
                setVisualStyle();
                string pfad = ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "InfoErsparnisInformationenBuergerEntlG.htm";
                if (FileUtilJN.existsFile(pfad))
                {
                    pfad = "file:///" + pfad;
                    webBrowser1.Url = new Uri(pfad);
                }
                else
                {
                    webBrowser1.DocumentText = "<font style='font-size:10.0pt;font-family:Arial'>Zu diesem Thema sind leider keine weiteren Informationen verfügbar.";
                }

                // ChartType is set to BeitragssaetzeKVPV in InitializeComponent, matching the
                // interface requested here.
                IChartBeitragssaetzeKVPV chartEntwicklungPV = chartingContainer1.getChart<IChartBeitragssaetzeKVPV>();

                // The data is handed over before setChart renders the chart.
                chartEntwicklungPV.setData(listeBeitragssaetze);
                chartEntwicklungPV.setChart();
            }
        }


        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion

        #region Eventhandler

        #endregion

        #region Windows Form Designer generated code
        private System.ComponentModel.IContainer components;
        private UltraGroupBox groupBox2;
        private UltraLabel label1;
        public WebBrowser webBrowser1;
        private UltraLabel label2;
        private ChartingContainer chartingContainer1;

        /// <summary>
        /// Disposes the designer container only on explicit disposal, then lets the base form
        /// release the rest.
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
        /// Also adjusts the inherited header, title and buttons, and hides btnAbbrechen so only the
        /// close button is offered.
        /// </summary>
        private void InitializeComponent()
        {
            this.groupBox2 = new UltraGroupBox();
            this.webBrowser1 = new WebBrowser();
            this.label1 = new UltraLabel();
            this.label2 = new UltraLabel();
            this.chartingContainer1 = new ChartingContainer();
            this.pnlHeader.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.pnlHeader.Dock = DockStyle.None;
            this.pnlHeader.Size = new Size(924, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new Size(260, 13);
            this.lblTitel.Text = "Entwicklung des allgemeinen Beitragssatzes zur GKV ";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new Point(637, 547);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new Point(412, 541);
            this.btnOk.Size = new Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.webBrowser1);
            this.groupBox2.Location = new Point(535, 38);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new Size(377, 445);
            this.groupBox2.TabIndex = 33;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Informationen zum BürgerEntlG";
            // 
            // webBrowser1
            // 
            this.webBrowser1.IsWebBrowserContextMenuEnabled = false;
            this.webBrowser1.Location = new Point(6, 19);
            this.webBrowser1.MinimumSize = new Size(20, 20);
            this.webBrowser1.Name = "webBrowser1";
            this.webBrowser1.Size = new Size(365, 420);
            this.webBrowser1.TabIndex = 33;
            this.webBrowser1.TabStop = false;
            this.webBrowser1.WebBrowserShortcutsEnabled = false;
            // 
            // label1
            // 
            this.label1.Location = new Point(12, 515);
            this.label1.Name = "label1";
            this.label1.Size = new Size(900, 22);
            this.label1.TabIndex = 34;
            this.label1.Text = "Quelle: Institut Arbeit und Qualifikation der Universität Duisburg-Essen";
            // 
            // label2
            // 
            this.label2.Location = new Point(12, 486);
            this.label2.Name = "label2";
            this.label2.Size = new Size(900, 22);
            this.label2.TabIndex = 35;
            this.label2.Text = "Zukünftige Veränderungen des allgemeinen Beitragssatzes zur GKV und GPV können von den Vergangenheitswerten zur Beitragssatzentwicklung abweichen.";
            // 
            // chartingContainer1
            // 
            this.chartingContainer1.BackColor = SystemColors.Highlight;
            this.chartingContainer1.ChartType = ChartServiceSelection.BeitragssaetzeKVPV;
            this.chartingContainer1.Location = new Point(12, 63);
            this.chartingContainer1.Name = "chartingContainer1";
            this.chartingContainer1.Size = new Size(514, 445);
            this.chartingContainer1.TabIndex = 36;
            // 
            // InfoEntwicklungGKV
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(924, 574);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.chartingContainer1);
            this.Controls.Add(this.groupBox2);
            this.Name = "InfoEntwicklungGKV";
            this.Text = "InfoGesetlicheRente";
            this.Titel = "Entwicklung des allgemeinen Beitragssatzes zur GKV ";
            this.Controls.SetChildIndex(this.groupBox2, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.chartingContainer1, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
