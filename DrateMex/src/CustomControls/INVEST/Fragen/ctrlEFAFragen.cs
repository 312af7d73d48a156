/*
 * A seven-page question wizard: fourteen question controls sit two per panel, and all panels share
 * one position, so only the panel for the current page index is shown. setData hands the same
 * investment-question data to every question control and then redraws the navigation. The previous
 * and next buttons move the page index and call fireUpdateGUI. fillGUI is the one place that works
 * out button visibility, arrow images, the page label and the visible panel from that index.
 */
namespace DrateMex.CustomControls.INVEST.Fragen {
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using EvnoTo.INVEST.Model.Szenariodaten;
    using Common_Base.Config.Entities.Interfaces;
    using Common_Core.Util;
    using EvraRia.Util;
    using Common_UI.ApplicationImplementation.Base;
    using Infragistics.Win;
    using Infragistics.Win.Misc;

    public class ctrlEFAFragen : UIBasisControl {
        #region -------------------- Felder --------------------

        /// <summary>
        /// fillGUI uses ANZAHLSEITEN - 1 as the last page index and also prints it in the label, so
        /// adding a page means changing this, adding a panel and adding a visibility line in
        /// fillGUI.
        /// </summary>
        private const int ANZAHLSEITEN = 7;

        /// <summary>
        /// Zero-based page index, starting at 0 by field default; index N shows pnlSeite(N+1) and
        /// "Seite N+1" in the label.
        /// </summary>
        private int aktuelleSeite;
        private IContainer components;
        private UltraButton cmdNext;
        private UltraButton cmdPrevious;
        private UltraLabel lblFragenSeite;
        private UltraPanel pnlSeite1;
        internal ctrlFrage ctrlFrage21;
        private UltraPanel pnlSeite2;
        internal ctrlFrage ctrlFrage41;
        internal ctrlFrage ctrlFrage31;
        private UltraPanel pnlSeite3;
        internal ctrlFrage ctrlFrage51;
        internal ctrlFrage ctrlFrage61;
        private UltraPanel pnlSeite5;
        internal ctrlFrage ctrlFrage101;
        internal ctrlFrage ctrlFrage91;
        private UltraPanel pnlSeite4;
        internal ctrlFrage ctrlFrage81;
        internal ctrlFrage ctrlFrage71;
        private UltraPanel pnlSeite6;
        internal ctrlFrage ctrlFrage121;
        internal ctrlFrage ctrlFrage111;
        private UltraPanel pnlSeite7;
        internal ctrlFrage ctrlFrage141;
        internal ctrlFrage ctrlFrage131;
        /// <summary>
        /// Unlike the other thirteen question fields, this one is of type ctrlFrage1; it fills the
        /// top of page one above question 2.
        /// </summary>
        internal ctrlFrage1 ctrlFrage11;

        #endregion

        #region -------------------- Konstruktoren --------------------

        public ctrlEFAFragen() {
            this.InitializeComponent();
        }

        #endregion

        #region -------------------- Icomponent/disposable interface --------------------

        /// <summary>
        /// Only the designer container is disposed here; child controls added to Controls are
        /// released by the base Dispose.
        /// </summary>
        protected override void Dispose(Boolean disposing) {
            if (disposing && (this.components != null)) {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region -------------------- GUI-Logik --------------------

        /// <summary>
        /// Every question control, 1 through 14, gets the same four arguments plus false.
        /// aktuelleSeite is not reset, so loading new data keeps the user on the page already
        /// shown.
        /// </summary>
        public void setData(InvestmentFragen investmentFragen, DateTimeJN versicherungsbeginn, Boolean isStandalone, Int32 anzahlProdukte) {
            this.ctrlFrage11.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage21.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage31.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage41.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage51.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage61.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage71.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage81.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage91.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage101.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage111.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage121.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage131.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage141.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);

            this.fillGUI();
        }

        /// <summary>
        /// Three cases by page index: on index 0 only next is visible, on indices 1 to 5 both
        /// buttons are visible, and anything else, including the last index 6, shows only previous.
        /// </summary>
        public override void fillGUI() {
            if (this.aktuelleSeite == 0) {
                this.cmdNext.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Next Arrow64.png");
                this.cmdPrevious.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Previous ArrowDisabled64.png");

                this.cmdPrevious.Visible = false;
                this.cmdNext.Visible = true;
            } else if (this.aktuelleSeite > 0 && this.aktuelleSeite < (ANZAHLSEITEN - 1)) {
                this.cmdNext.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Next Arrow64.png");
                this.cmdPrevious.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Previous Arrow64.png");

                this.cmdPrevious.Visible = true;
                this.cmdNext.Visible = true;
            } else {
                this.cmdNext.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Next ArrowDisabled64.png");
                this.cmdPrevious.Appearance.ImageBackground = ResourceHelper.getResourceImage("Move Previous Arrow64.png");

                this.cmdPrevious.Visible = true;
                this.cmdNext.Visible = false;
            }

            // For example, index 2 gives "Fragen Seite 3 / 7".
            this.lblFragenSeite.Text = "Fragen Seite " + (this.aktuelleSeite + 1) + " / " + ANZAHLSEITEN;

            // For an index from 0 to 6, exactly one panel is visible. pnlSeite4 holds questions 7
            // and 8 and pnlSeite5 holds 9 and 10, so page index i always shows questions 2i+1 and
            // 2i+2.
            this.pnlSeite1.Visible = this.aktuelleSeite == 0;
            this.pnlSeite2.Visible = this.aktuelleSeite == 1;
            this.pnlSeite3.Visible = this.aktuelleSeite == 2;
            this.pnlSeite4.Visible = this.aktuelleSeite == 3;
            this.pnlSeite5.Visible = this.aktuelleSeite == 4;
            this.pnlSeite6.Visible = this.aktuelleSeite == 5;
            this.pnlSeite7.Visible = this.aktuelleSeite == 6;
        }

        #endregion

        #region -------------------- Events --------------------

        /// <summary>
        /// There is no lower bound here; fillGUI hides this button on index 0, so a click can only
        /// come from index 1 or above.
        /// </summary>
        private void cmdPrevious_Click(Object sender, EventArgs e) {
            this.aktuelleSeite--;
            this.fireUpdateGUI();
        }

        /// <summary>
        /// There is no upper bound here; fillGUI hides this button on the last index, so a click
        /// can only come from index 5 or below.
        /// </summary>
        private void cmdNext_Click(Object sender, EventArgs e) {
            this.aktuelleSeite++;
            this.fireUpdateGUI();
        }

        #endregion

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.cmdNext = new Infragistics.Win.Misc.UltraButton();
            this.cmdPrevious = new Infragistics.Win.Misc.UltraButton();
            this.lblFragenSeite = new Infragistics.Win.Misc.UltraLabel();
            this.pnlSeite1 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage21 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage11 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage1();
            this.pnlSeite2 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage41 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage31 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.pnlSeite3 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage51 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage61 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.pnlSeite5 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage101 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage91 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.pnlSeite4 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage81 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage71 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.pnlSeite6 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage121 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage111 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.pnlSeite7 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage141 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage131 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.pnlSeite1.ClientArea.SuspendLayout();
            this.pnlSeite1.SuspendLayout();
            this.pnlSeite2.ClientArea.SuspendLayout();
            this.pnlSeite2.SuspendLayout();
            this.pnlSeite3.ClientArea.SuspendLayout();
            this.pnlSeite3.SuspendLayout();
            this.pnlSeite5.ClientArea.SuspendLayout();
            this.pnlSeite5.SuspendLayout();
            this.pnlSeite4.ClientArea.SuspendLayout();
            this.pnlSeite4.SuspendLayout();
            this.pnlSeite6.ClientArea.SuspendLayout();
            this.pnlSeite6.SuspendLayout();
            this.pnlSeite7.ClientArea.SuspendLayout();
            this.pnlSeite7.SuspendLayout();
            this.SuspendLayout();
            // 
            // cmdNext
            // 
            appearance1.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.cmdNext.Appearance = appearance1;
            this.cmdNext.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.cmdNext.Location = new System.Drawing.Point(710, 95);
            this.cmdNext.Name = "cmdNext";
            this.cmdNext.Size = new System.Drawing.Size(67, 204);
            this.cmdNext.TabIndex = 3;
            this.cmdNext.Tag = "";
            this.cmdNext.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.cmdNext.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.cmdNext.Click += new System.EventHandler(this.cmdNext_Click);
            // 
            // cmdPrevious
            // 
            appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.cmdPrevious.Appearance = appearance6;
            this.cmdPrevious.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.cmdPrevious.Location = new System.Drawing.Point(5, 95);
            this.cmdPrevious.Name = "cmdPrevious";
            this.cmdPrevious.Size = new System.Drawing.Size(67, 204);
            this.cmdPrevious.TabIndex = 2;
            this.cmdPrevious.Tag = "";
            this.cmdPrevious.UseHotTracking = Infragistics.Win.DefaultableBoolean.True;
            this.cmdPrevious.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.cmdPrevious.Click += new System.EventHandler(this.cmdPrevious_Click);
            // 
            // lblFragenSeite
            // 
            this.lblFragenSeite.Location = new System.Drawing.Point(710, 339);
            this.lblFragenSeite.Name = "lblFragenSeite";
            this.lblFragenSeite.Size = new System.Drawing.Size(67, 50);
            this.lblFragenSeite.TabIndex = 4;
            this.lblFragenSeite.Text = "Fragen Seite 1 / 3";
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
            this.pnlSeite1.Size = new System.Drawing.Size(630, 420);
            this.pnlSeite1.TabIndex = 5;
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
            // pnlSeite2
            // 
            // 
            // pnlSeite2.ClientArea
            // 
            this.pnlSeite2.ClientArea.Controls.Add(this.ctrlFrage41);
            this.pnlSeite2.ClientArea.Controls.Add(this.ctrlFrage31);
            this.pnlSeite2.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite2.Name = "pnlSeite2";
            this.pnlSeite2.Size = new System.Drawing.Size(630, 420);
            this.pnlSeite2.TabIndex = 6;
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
            this.pnlSeite3.ClientArea.Controls.Add(this.ctrlFrage51);
            this.pnlSeite3.ClientArea.Controls.Add(this.ctrlFrage61);
            this.pnlSeite3.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite3.Name = "pnlSeite3";
            this.pnlSeite3.Size = new System.Drawing.Size(630, 420);
            this.pnlSeite3.TabIndex = 7;
            // 
            // ctrlFrage51
            // 
            this.ctrlFrage51.Fragennummer = 5;
            this.ctrlFrage51.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage51.Name = "ctrlFrage51";
            this.ctrlFrage51.Size = new System.Drawing.Size(630, 178);
            this.ctrlFrage51.Style = null;
            this.ctrlFrage51.TabIndex = 1;
            // 
            // ctrlFrage61
            // 
            this.ctrlFrage61.Fragennummer = 6;
            this.ctrlFrage61.Location = new System.Drawing.Point(0, 178);
            this.ctrlFrage61.Name = "ctrlFrage61";
            this.ctrlFrage61.Size = new System.Drawing.Size(630, 154);
            this.ctrlFrage61.Style = null;
            this.ctrlFrage61.TabIndex = 0;
            // 
            // pnlSeite5
            // 
            // 
            // pnlSeite5.ClientArea
            // 
            this.pnlSeite5.ClientArea.Controls.Add(this.ctrlFrage101);
            this.pnlSeite5.ClientArea.Controls.Add(this.ctrlFrage91);
            this.pnlSeite5.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite5.Name = "pnlSeite5";
            this.pnlSeite5.Size = new System.Drawing.Size(630, 420);
            this.pnlSeite5.TabIndex = 8;
            // 
            // ctrlFrage101
            // 
            this.ctrlFrage101.Fragennummer = 10;
            this.ctrlFrage101.Location = new System.Drawing.Point(0, 202);
            this.ctrlFrage101.Name = "ctrlFrage101";
            this.ctrlFrage101.Size = new System.Drawing.Size(630, 198);
            this.ctrlFrage101.Style = null;
            this.ctrlFrage101.TabIndex = 1;
            // 
            // ctrlFrage91
            // 
            this.ctrlFrage91.Fragennummer = 9;
            this.ctrlFrage91.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage91.Name = "ctrlFrage91";
            this.ctrlFrage91.Size = new System.Drawing.Size(630, 201);
            this.ctrlFrage91.Style = null;
            this.ctrlFrage91.TabIndex = 0;
            // 
            // pnlSeite4
            // 
            // 
            // pnlSeite4.ClientArea
            // 
            this.pnlSeite4.ClientArea.Controls.Add(this.ctrlFrage81);
            this.pnlSeite4.ClientArea.Controls.Add(this.ctrlFrage71);
            this.pnlSeite4.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite4.Name = "pnlSeite4";
            this.pnlSeite4.Size = new System.Drawing.Size(630, 420);
            this.pnlSeite4.TabIndex = 9;
            // 
            // ctrlFrage81
            // 
            this.ctrlFrage81.Fragennummer = 8;
            this.ctrlFrage81.Location = new System.Drawing.Point(0, 222);
            this.ctrlFrage81.Name = "ctrlFrage81";
            this.ctrlFrage81.Size = new System.Drawing.Size(630, 197);
            this.ctrlFrage81.Style = null;
            this.ctrlFrage81.TabIndex = 1;
            // 
            // ctrlFrage71
            // 
            this.ctrlFrage71.Fragennummer = 7;
            this.ctrlFrage71.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage71.Name = "ctrlFrage71";
            this.ctrlFrage71.Size = new System.Drawing.Size(630, 220);
            this.ctrlFrage71.Style = null;
            this.ctrlFrage71.TabIndex = 0;
            // 
            // pnlSeite6
            // 
            // 
            // pnlSeite6.ClientArea
            // 
            this.pnlSeite6.ClientArea.Controls.Add(this.ctrlFrage121);
            this.pnlSeite6.ClientArea.Controls.Add(this.ctrlFrage111);
            this.pnlSeite6.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite6.Name = "pnlSeite6";
            this.pnlSeite6.Size = new System.Drawing.Size(630, 420);
            this.pnlSeite6.TabIndex = 9;
            // 
            // ctrlFrage121
            // 
            this.ctrlFrage121.Fragennummer = 12;
            this.ctrlFrage121.Location = new System.Drawing.Point(0, 223);
            this.ctrlFrage121.Name = "ctrlFrage121";
            this.ctrlFrage121.Size = new System.Drawing.Size(630, 177);
            this.ctrlFrage121.Style = null;
            this.ctrlFrage121.TabIndex = 1;
            this.ctrlFrage121.TabStop = false;
            // 
            // ctrlFrage111
            // 
            this.ctrlFrage111.Fragennummer = 11;
            this.ctrlFrage111.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage111.Name = "ctrlFrage111";
            this.ctrlFrage111.Size = new System.Drawing.Size(630, 222);
            this.ctrlFrage111.Style = null;
            this.ctrlFrage111.TabIndex = 0;
            this.ctrlFrage111.TabStop = false;
            // 
            // pnlSeite7
            // 
            // 
            // pnlSeite7.ClientArea
            // 
            this.pnlSeite7.ClientArea.Controls.Add(this.ctrlFrage141);
            this.pnlSeite7.ClientArea.Controls.Add(this.ctrlFrage131);
            this.pnlSeite7.Location = new System.Drawing.Point(77, 3);
            this.pnlSeite7.Name = "pnlSeite7";
            this.pnlSeite7.Size = new System.Drawing.Size(630, 420);
            this.pnlSeite7.TabIndex = 10;
            // 
            // ctrlFrage141
            // 
            this.ctrlFrage141.Fragennummer = 14;
            this.ctrlFrage141.Location = new System.Drawing.Point(0, 178);
            this.ctrlFrage141.Name = "ctrlFrage141";
            this.ctrlFrage141.Size = new System.Drawing.Size(630, 198);
            this.ctrlFrage141.Style = null;
            this.ctrlFrage141.TabIndex = 1;
            // 
            // ctrlFrage131
            // 
            this.ctrlFrage131.Fragennummer = 13;
            this.ctrlFrage131.Location = new System.Drawing.Point(0, 0);
            this.ctrlFrage131.Name = "ctrlFrage131";
            this.ctrlFrage131.Size = new System.Drawing.Size(630, 177);
            this.ctrlFrage131.Style = null;
            this.ctrlFrage131.TabIndex = 0;
            // 
            // ctrlEFAFragen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlSeite4);
            this.Controls.Add(this.pnlSeite7);
            this.Controls.Add(this.pnlSeite6);
            this.Controls.Add(this.pnlSeite5);
            this.Controls.Add(this.pnlSeite3);
            this.Controls.Add(this.pnlSeite2);
            this.Controls.Add(this.pnlSeite1);
            this.Controls.Add(this.lblFragenSeite);
            this.Controls.Add(this.cmdNext);
            this.Controls.Add(this.cmdPrevious);
            this.Name = "ctrlEFAFragen";
            this.Size = new System.Drawing.Size(783, 433);
            this.pnlSeite1.ClientArea.ResumeLayout(false);
            this.pnlSeite1.ResumeLayout(false);
            this.pnlSeite2.ClientArea.ResumeLayout(false);
            this.pnlSeite2.ResumeLayout(false);
            this.pnlSeite3.ClientArea.ResumeLayout(false);
            this.pnlSeite3.ResumeLayout(false);
            this.pnlSeite5.ClientArea.ResumeLayout(false);
            this.pnlSeite5.ResumeLayout(false);
            this.pnlSeite4.ClientArea.ResumeLayout(false);
            this.pnlSeite4.ResumeLayout(false);
            this.pnlSeite6.ClientArea.ResumeLayout(false);
            this.pnlSeite6.ResumeLayout(false);
            this.pnlSeite7.ClientArea.ResumeLayout(false);
            this.pnlSeite7.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
