/*
 * Shows the investment questions on four pages, with previous and next buttons that step through
 * them. setData hands the same model and settings to each question control and then calls fillGUI.
 * fillGUI derives the arrow buttons, the page label and the visible panel from the zero-based
 * aktuelleSeite. The click handlers only change aktuelleSeite by one and call fillGUI again.
 */
using System;
using System.Windows.Forms;
using EvnoTo.INVEST.Model.Szenariodaten;
using Common_Base.Config.Entities.Interfaces;
using Common_Core.Util;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;

namespace DrateMex.CustomControls.INVEST.Fragen
{
    public class ctrlAPMFragen : UIBasisControl
    {
        private const int ANZAHLSEITEN = 4;

        /// <summary>
        /// Zero-based page index from 0 to ANZAHLSEITEN - 1. It stays in that range because fillGUI
        /// hides the previous button on page 0 and the next button on the last page.
        /// </summary>
        private int aktuelleSeite;

        private System.ComponentModel.IContainer components;

        private Infragistics.Win.Misc.UltraButton cmdPrevious;
        private Infragistics.Win.Misc.UltraButton cmdNext;
        private Infragistics.Win.Misc.UltraPanel pnlSeite1;
        private Infragistics.Win.Misc.UltraLabel lblFragenSeite;
        internal ctrlFrage ctrlFrage21;
        internal ctrlFrage1 ctrlFrage11;
        private Infragistics.Win.Misc.UltraPanel pnlSeite2;
        internal ctrlFrage ctrlFrage41;
        internal ctrlFrage ctrlFrage31;
        private Infragistics.Win.Misc.UltraPanel pnlSeite3;
        /// <summary>
        /// Despite its type name, this control is given Fragennummer 6 in InitializeComponent and
        /// sits alone on page 3.
        /// </summary>
        internal ctrlFrage5APM ctrlFrage61;
        private Infragistics.Win.Misc.UltraPanel pnlSeite4;
        internal ctrlFrage15 ctrlFrage151;

        public ctrlAPMFragen() 
        {
            //
            // The InitializeComponent() call is required for Windows Forms designer support.
            //
            InitializeComponent();

            // Without an application context the resource images are not loaded here, and the
            // buttons get their images only when fillGUI runs.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                return;

            cmdNext.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Next Arrow64.png");
            cmdPrevious.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Previous ArrowDisabled64.png");
        }

        public void setData(InvestmentFragen investmentFragen, 
                            DateTimeJN versicherungsbeginn, 
                            bool isStandalone, 
                            int anzahlProdukte)
        {
            ctrlFrage11.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            ctrlFrage21.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            ctrlFrage31.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            ctrlFrage41.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            // Only the control on page 3 gets isAPM true; question 15 uses its own setData, which
            // takes no start date.
            ctrlFrage61.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, true);
            ctrlFrage151.setData(investmentFragen, isStandalone, anzahlProdukte);

            fillGUI();
        }

        public override void fillGUI()
        {
            // Example: page 0 shows only next, pages 1 and 2 show both buttons, and page 3 shows
            // only previous.
            if (this.aktuelleSeite == 0)
            {
                cmdNext.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Next Arrow64.png");
                cmdPrevious.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Previous ArrowDisabled64.png");
                cmdPrevious.Visible = false;
                cmdNext.Visible = true;
            }
            else if (this.aktuelleSeite > 0 && this.aktuelleSeite < ANZAHLSEITEN - 1)
            {
                cmdNext.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Next Arrow64.png");
                cmdPrevious.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Previous Arrow64.png");
                cmdPrevious.Visible = true;
                cmdNext.Visible = true;
            }
            else
            {
                cmdNext.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Next ArrowDisabled64.png");
                cmdPrevious.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Previous Arrow64.png");
                cmdPrevious.Visible = true;
                cmdNext.Visible = false;
            }

            // The label counts from 1, so aktuelleSeite 1 reads "Fragen Seite 2 / 4". All panels
            // sit at the same location, so the panel whose index matches is the only one visible.
            this.lblFragenSeite.Text = "Fragen Seite " + (this.aktuelleSeite + 1) + " / " + ANZAHLSEITEN;
            this.pnlSeite1.Visible = this.aktuelleSeite == 0;
            this.pnlSeite2.Visible = this.aktuelleSeite == 1;
            this.pnlSeite3.Visible = this.aktuelleSeite == 2;
            this.pnlSeite4.Visible = this.aktuelleSeite == 3;
        }

        private void cmdPrevious_Click(object sender, EventArgs e)
        {
            this.aktuelleSeite--;
            fillGUI();
        }

        private void cmdNext_Click(object sender, EventArgs e)
        {
            this.aktuelleSeite++;
            fillGUI();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                if (components != null)
                    components.Dispose();

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            this.cmdPrevious = new Infragistics.Win.Misc.UltraButton();
            this.cmdNext = new Infragistics.Win.Misc.UltraButton();
            this.pnlSeite1 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage21 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage11 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage1();
            this.lblFragenSeite = new Infragistics.Win.Misc.UltraLabel();
            this.pnlSeite2 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage41 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage31 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.pnlSeite3 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage61 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage5APM();
            this.pnlSeite4 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage151 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage15();
            this.pnlSeite1.ClientArea.SuspendLayout();
            this.pnlSeite1.SuspendLayout();
            this.pnlSeite2.ClientArea.SuspendLayout();
            this.pnlSeite2.SuspendLayout();
            this.pnlSeite3.ClientArea.SuspendLayout();
            this.pnlSeite3.SuspendLayout();
            this.pnlSeite4.ClientArea.SuspendLayout();
            this.pnlSeite4.SuspendLayout();
            this.SuspendLayout();
            // 
            // cmdPrevious
            // 
            appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.cmdPrevious.Appearance = appearance6;
            this.cmdPrevious.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.cmdPrevious.Location = new System.Drawing.Point(5, 95);
            this.cmdPrevious.Name = "cmdPrevious";
            this.cmdPrevious.Size = new System.Drawing.Size(67, 204);
            this.cmdPrevious.TabIndex = 0;
            this.cmdPrevious.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.cmdPrevious.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.cmdPrevious.Click += new System.EventHandler(this.cmdPrevious_Click);
            // 
            // cmdNext
            // 
            appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.cmdNext.Appearance = appearance12;
            this.cmdNext.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.cmdNext.Location = new System.Drawing.Point(710, 95);
            this.cmdNext.Name = "cmdNext";
            this.cmdNext.Size = new System.Drawing.Size(67, 204);
            this.cmdNext.TabIndex = 5;
            this.cmdNext.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.cmdNext.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.cmdNext.Click += new System.EventHandler(this.cmdNext_Click);
            // 
            // pnlSeite1
            // 
            // 
            // pnlSeite1.ClientArea
            // 
            this.pnlSeite1.ClientArea.Controls.Add(this.ctrlFrage21);
            this.pnlSeite1.ClientArea.Controls.Add(this.ctrlFrage11);
            this.pnlSeite1.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite1.Name = "pnlSeite1";
            this.pnlSeite1.Size = new System.Drawing.Size(630, 425);
            this.pnlSeite1.TabIndex = 1;
            // 
            // ctrlFrage21
            // 
            this.ctrlFrage21.Fragennummer = 2;
            this.ctrlFrage21.Location = new System.Drawing.Point(0, 227);
            this.ctrlFrage21.Name = "ctrlFrage21";
            this.ctrlFrage21.Size = new System.Drawing.Size(630, 102);
            this.ctrlFrage21.Style = null;
            this.ctrlFrage21.TabIndex = 1;
            // 
            // ctrlFrage11
            // 
            this.ctrlFrage11.Fragennummer = 1;
            this.ctrlFrage11.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage11.Name = "ctrlFrage11";
            this.ctrlFrage11.Size = new System.Drawing.Size(630, 226);
            this.ctrlFrage11.Style = null;
            this.ctrlFrage11.TabIndex = 0;
            // 
            // lblFragenSeite
            // 
            this.lblFragenSeite.Location = new System.Drawing.Point(710, 339);
            this.lblFragenSeite.Name = "lblFragenSeite";
            this.lblFragenSeite.Size = new System.Drawing.Size(67, 50);
            this.lblFragenSeite.TabIndex = 3;
            this.lblFragenSeite.Text = "Fragen Seite 1 / 3";
            // 
            // pnlSeite2
            // 
            // 
            // pnlSeite2.ClientArea
            // 
            this.pnlSeite2.ClientArea.Controls.Add(this.ctrlFrage41);
            this.pnlSeite2.ClientArea.Controls.Add(this.ctrlFrage31);
            this.pnlSeite2.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite2.Name = "pnlSeite2";
            this.pnlSeite2.Size = new System.Drawing.Size(630, 425);
            this.pnlSeite2.TabIndex = 2;
            // 
            // ctrlFrage41
            // 
            this.ctrlFrage41.Fragennummer = 4;
            this.ctrlFrage41.Location = new System.Drawing.Point(0, 153);
            this.ctrlFrage41.Name = "ctrlFrage41";
            this.ctrlFrage41.Size = new System.Drawing.Size(630, 152);
            this.ctrlFrage41.Style = null;
            this.ctrlFrage41.TabIndex = 1;
            // 
            // ctrlFrage31
            // 
            this.ctrlFrage31.Fragennummer = 3;
            this.ctrlFrage31.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage31.Name = "ctrlFrage31";
            this.ctrlFrage31.Size = new System.Drawing.Size(630, 152);
            this.ctrlFrage31.Style = null;
            this.ctrlFrage31.TabIndex = 0;
            // 
            // pnlSeite3
            // 
            // 
            // pnlSeite3.ClientArea
            // 
            this.pnlSeite3.ClientArea.Controls.Add(this.ctrlFrage61);
            this.pnlSeite3.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite3.Name = "pnlSeite3";
            this.pnlSeite3.Size = new System.Drawing.Size(630, 425);
            this.pnlSeite3.TabIndex = 3;
            // 
            // ctrlFrage61
            // 
            this.ctrlFrage61.Fragennummer = 6;
            this.ctrlFrage61.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage61.Name = "ctrlFrage61";
            this.ctrlFrage61.Size = new System.Drawing.Size(630, 154);
            this.ctrlFrage61.Style = null;
            this.ctrlFrage61.TabIndex = 0;
            // 
            // pnlSeite4
            // 
            // 
            // pnlSeite4.ClientArea
            // 
            this.pnlSeite4.ClientArea.Controls.Add(this.ctrlFrage151);
            this.pnlSeite4.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite4.Name = "pnlSeite4";
            this.pnlSeite4.Size = new System.Drawing.Size(630, 425);
            this.pnlSeite4.TabIndex = 4;
            // 
            // ctrlFrage151
            // 
            this.ctrlFrage151.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage151.Name = "ctrlFrage151";
            this.ctrlFrage151.Size = new System.Drawing.Size(630, 424);
            this.ctrlFrage151.Style = null;
            this.ctrlFrage151.TabIndex = 0;
            // 
            // ctrlAPMFragen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlSeite4);
            this.Controls.Add(this.pnlSeite3);
            this.Controls.Add(this.pnlSeite2);
            this.Controls.Add(this.pnlSeite1);
            this.Controls.Add(this.lblFragenSeite);
            this.Controls.Add(this.cmdNext);
            this.Controls.Add(this.cmdPrevious);
            this.Name = "ctrlAPMFragen";
            this.Size = new System.Drawing.Size(783, 433);
            this.pnlSeite1.ClientArea.ResumeLayout(false);
            this.pnlSeite1.ResumeLayout(false);
            this.pnlSeite2.ClientArea.ResumeLayout(false);
            this.pnlSeite2.ResumeLayout(false);
            this.pnlSeite3.ClientArea.ResumeLayout(false);
            this.pnlSeite3.ResumeLayout(false);
            this.pnlSeite4.ClientArea.ResumeLayout(false);
            this.pnlSeite4.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
