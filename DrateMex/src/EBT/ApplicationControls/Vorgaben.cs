/*
 * Edits the scenario's base inputs: the invested amount, whether the pension starts immediately,
 * and the desired starting age. It also shows the suitability layers and any input errors. fillGUI
 * copies model values into the controls while the updating flag is set, and the event handlers
 * write control values back to the model. The amount and the immediate-start flag are written to
 * three provision paths at once, while the displayed values are read from only one of them.
 * fillGUI caches the scenario, so it must run before the amount or checkbox handlers fire.
 */
using EvnoTo.EBT.Model.SzenarioDaten;
using DrateMex.EBT.CustomControls.SchichtControl;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.EBT.ApplicationControls
{
    public class Vorgaben : UIBasis
    {
        /// <summary>
        /// True while fillGUI fills the controls. It blocks re-entry into fillGUI and makes the
        /// checkbox handler ignore changes made by code.
        /// </summary>
        private bool updating;
        private EBTSzenario szenario;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private EBTSchichten ebtSchichten1;
        private UltraPictureBox pictureBox1;
        private UltraPictureBox pictureBox2;
        private UltraLabel label1;
        private UltraLabel label3;
        private UltraLabel lblFehler;
        private InfoButton infoButton1;
        private UltraLabel lblAufschubdauer;
        private UltraComboEditor cbRentenbeginn;
        private UltraLabel lblRentenbeginn;
        private UltraLabel label2;
        private CurrencyInput neAnlagebeitrag;
        private UltraCheckEditor chkSofortBeginnendeRente;
        private UltraPanel pnlRentenbeginn;

        /// <summary>
        /// The age list is filled only on the first fillGUI call and kept unchanged afterwards.
        /// </summary>
        private bool firstStart = true;

        public Vorgaben()
        {
            // This call is required by the Windows.Forms Designer.
            this.InitializeComponent();
            this.setVisualStyle();
            this.lblFehler.ForeColor = Color.Red;
            this.registerKeyEventHandler(this);

            // The legend images are loaded only when an application context exists.
            if (AppContextProvider.getApplicationContext() != null)
            {
                this.pictureBox2.Image = ResourceHelper.getResourceImage("KastenRot.png");
                this.pictureBox1.Image = ResourceHelper.getResourceImage("KastenGruen.png");
            }
        }

        public override void DataUpdated()
        {
            this.checkValidation();
            this.fillGUI();
        }

        public void fillGUI()
        {
            if (this.updating)
                return;
            this.updating = true;
            this.szenario = (EBTSzenario)this.Kunde.getSzenario();

            this.ebtSchichten1.SetEignung(szenario.getEignungNachVorgaben());

            // The error text is cleared on each call so messages do not pile up across calls. The
            // GIR error is always checked, and each added message ends with a line break.
            this.lblFehler.Text = string.Empty;
            if (this.szenario.getVorgabenErrorGIR().Length > 0)
            {
                this.lblFehler.Text += this.szenario.getVorgabenErrorGIR() + Environment.NewLine;
            }

            if (this.firstStart)
            {
                // The lowest age is the larger of the program minimum and the customer's exact age
                // at insurance start plus one. For example, a minimum of 62 and an age of 64 give
                // 65, and with a maximum of 67 the list holds 65, 66, 67. If the lowest age
                // exceeds the maximum, the list stays empty.
                int minimumRentenbeginnAlter = System.Math.Max(this.Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), this.Kunde.getInteressent().getAlterExakt(this.szenario.getVersorgungswegCLFKP().getVersicherungsbeginn()) + 1);
                int maximumRentenbeginnAlter = this.Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
                this.cbRentenbeginn.Items.Clear();
                for (int alter = minimumRentenbeginnAlter; alter <= maximumRentenbeginnAlter; alter++)
                {
                    this.cbRentenbeginn.Items.Add(alter);
                }
                this.firstStart = false;
            }
            #region Aktuelle Sicht
            // Setting Value raises ValueChanged, so cbRentenbeginn_SelectedIndexChanged writes
            // this age back to the base data.
            this.cbRentenbeginn.Value = this.Kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.Aktuelle_Sicht);
            this.neAnlagebeitrag.Value = this.szenario.getVersorgungswegCLFKP().getAnlagebetrag();

            // The singular unit is used only when the value is exactly 1.
            if (this.Kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.Aktuelle_Sicht) == 1)
            {
                this.lblAufschubdauer.Text = "Jahr";
            }
            else
            {
                this.lblAufschubdauer.Text = "Jahren";
            }
            #endregion
            // Setting Checked here fires CheckedChanged, which returns at once because updating is
            // still true.
            this.chkSofortBeginnendeRente.Checked = this.szenario.getVersorgungswegPRIDEREN().isSofortBeginnendeRente();
            // With an immediate pension, the start-age panel is hidden and the FKP and GNP errors
            // are not added.
            if (this.szenario.getVersorgungswegPRIDEREN().isSofortBeginnendeRente())
            {
                this.pnlRentenbeginn.Visible = false;
            }
            else
            {
                this.pnlRentenbeginn.Visible = true;
                if (this.szenario.getVorgabenErrorFKP().Length > 0)
                {
                    this.lblFehler.Text += this.szenario.getVorgabenErrorFKP() + Environment.NewLine;
                }
                if (this.szenario.getVorgabenErrorGNP().Length > 0)
                {
                    this.lblFehler.Text += this.szenario.getVorgabenErrorGNP() + Environment.NewLine;
                }
            }

            // Cleared at the end so later user edits reach the checkbox handler and fillGUI can
            // run again.
            this.updating = false;
        }

        /// <summary>
        /// Runs after the field is validated and writes the same amount to all three provision
        /// paths. fillGUI reads it back from CLFKP only, and this.szenario must already be set by
        /// fillGUI.
        /// </summary>
        private void neAnlagebeitrag_Validated(object sender, EventArgs e)
        {
            this.szenario.getVersorgungswegCLFKP().setAnlagebetrag(this.neAnlagebeitrag.Value);
            this.szenario.getVersorgungswegPRIDEREN().setAnlagebetrag(this.neAnlagebeitrag.Value);
            this.szenario.getVersorgungswegCLGNP().setAnlagebetrag(this.neAnlagebeitrag.Value);
        }

        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Value holds an int for the ages added to the list; typed text or an empty box is ignored.
            if (cbRentenbeginn.Value is int)
            {
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlterVALBEREL((int)cbRentenbeginn.Value);
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            // Puts the cursor in the amount field once the control has loaded.
            this.neAnlagebeitrag.Focus();
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoEinmalbeitragsRechnerAufschubdauer", "Rentenbeginn und Aufschubdauer", "Info");
        }

        /// <summary>
        /// show/hide Fields depending in sofort beginnende Rente
        /// </summary>
        private void chkSofortBeginnendeRente_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating)
            {
                return;
            }
            // Writes the flag to all three paths. The start-age panel's visibility is changed only
            // by fillGUI, on the next DataUpdated call.
            this.szenario.getVersorgungswegPRIDEREN().setSofortBeginnendeRente(this.chkSofortBeginnendeRente.Checked);
            this.szenario.getVersorgungswegCLFKP().setSofortBeginnendeRente(this.chkSofortBeginnendeRente.Checked);
            this.szenario.getVersorgungswegCLGNP().setSofortBeginnendeRente(this.chkSofortBeginnendeRente.Checked);
        }




        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (this.components != null)
                {
                    this.components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblRentenbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFehler = new Infragistics.Win.Misc.UltraLabel();
            this.neAnlagebeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.lblAufschubdauer = new Infragistics.Win.Misc.UltraLabel();
            this.ebtSchichten1 = new DrateMex.EBT.CustomControls.SchichtControl.EBTSchichten(this.components);
            this.chkSofortBeginnendeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlRentenbeginn = new Infragistics.Win.Misc.UltraPanel();
            ((System.ComponentModel.ISupportInitialize)(this.neAnlagebeitrag)).BeginInit();
            this.pnlRentenbeginn.SuspendLayout();
            this.SuspendLayout();
            // 
            // neAnlagebeitrag
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAnlagebeitrag.Appearance = appearance3;
            this.neAnlagebeitrag.AutoSize = false;
            this.neAnlagebeitrag.Location = new System.Drawing.Point(241, 15);
            this.neAnlagebeitrag.Name = "neAnlagebeitrag";
            this.neAnlagebeitrag.PromptChar = ' ';
            this.neAnlagebeitrag.Size = new System.Drawing.Size(100, 22);
            this.neAnlagebeitrag.TabIndex = 0;
            this.neAnlagebeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neAnlagebeitrag.Validated += new System.EventHandler(this.neAnlagebeitrag_Validated);
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbRentenbeginn.Location = new System.Drawing.Point(226, 0);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(51, 21);
            this.cbRentenbeginn.TabIndex = 1;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // lblRentenbeginn
            // 
            this.lblRentenbeginn.Location = new System.Drawing.Point(0, 0);
            this.lblRentenbeginn.Name = "lblRentenbeginn";
            this.lblRentenbeginn.Size = new System.Drawing.Size(192, 23);
            this.lblRentenbeginn.TabIndex = 302;
            this.lblRentenbeginn.Text = "gewünschte Auszahlung mit";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(15, 15);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(220, 22);
            this.label2.TabIndex = 304;
            this.label2.Text = "Anlagebetrag";
            // 
            // pictureBox1
            // 
            this.pictureBox1.Location = new System.Drawing.Point(47, 436);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(24, 24);
            this.pictureBox1.TabIndex = 307;
            this.pictureBox1.TabStop = false;
            // 
            // pictureBox2
            // 
            this.pictureBox2.Location = new System.Drawing.Point(47, 466);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(24, 24);
            this.pictureBox2.TabIndex = 308;
            this.pictureBox2.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(88, 436);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(468, 24);
            this.label1.TabIndex = 309;
            this.label1.Text = "Zugangsvoraussetzungen zum Produkt erfüllt";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(88, 466);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(468, 24);
            this.label3.TabIndex = 310;
            this.label3.Text = "Zugangsvoraussetzungen zum Produkt nicht erfüllt";
            // 
            // lblFehler
            // 
            this.lblFehler.ForeColor = System.Drawing.Color.Red;
            this.lblFehler.Location = new System.Drawing.Point(44, 503);
            this.lblFehler.Name = "lblFehler";
            this.lblFehler.Size = new System.Drawing.Size(708, 69);
            this.lblFehler.TabIndex = 311;
            this.lblFehler.Text = "label4";
            // 
            // infoButton1
            // 
            this.infoButton1.BackColor = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(199, 0);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 312;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // lblAufschubdauer
            // 
            this.lblAufschubdauer.Location = new System.Drawing.Point(285, 0);
            this.lblAufschubdauer.Name = "lblAufschubdauer";
            this.lblAufschubdauer.Size = new System.Drawing.Size(382, 23);
            this.lblAufschubdauer.TabIndex = 314;
            this.lblAufschubdauer.Text = "Jahren";
            // 
            // ebtSchichten1
            // 
            this.ebtSchichten1.Location = new System.Drawing.Point(47, 79);
            this.ebtSchichten1.Name = "ebtSchichten1";
            this.ebtSchichten1.Size = new System.Drawing.Size(705, 352);
            this.ebtSchichten1.TabIndex = 306;
            this.ebtSchichten1.TabStop = false;
            this.ebtSchichten1.Tag = "ignore";
            // 
            // chkSofortBeginnendeRente
            // 
            this.chkSofortBeginnendeRente.Location = new System.Drawing.Point(364, 15);
            this.chkSofortBeginnendeRente.Name = "chkSofortBeginnendeRente";
            this.chkSofortBeginnendeRente.Size = new System.Drawing.Size(342, 22);
            this.chkSofortBeginnendeRente.TabIndex = 315;
            this.chkSofortBeginnendeRente.Text = "sofort beginnende Rente";
            this.chkSofortBeginnendeRente.CheckedChanged += new System.EventHandler(this.chkSofortBeginnendeRente_CheckedChanged);
            // 
            // pnlRentenbeginn
            // 
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.lblRentenbeginn);
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.cbRentenbeginn);
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.lblAufschubdauer);
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.infoButton1);
            this.pnlRentenbeginn.Location = new System.Drawing.Point(15, 45);
            this.pnlRentenbeginn.Name = "pnlRentenbeginn";
            this.pnlRentenbeginn.Size = new System.Drawing.Size(734, 23);
            this.pnlRentenbeginn.TabIndex = 316;
            // 
            // Vorgaben
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlRentenbeginn);
            this.Controls.Add(this.chkSofortBeginnendeRente);
            this.Controls.Add(this.lblFehler);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.pictureBox2);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.ebtSchichten1);
            this.Controls.Add(this.neAnlagebeitrag);
            this.Controls.Add(this.label2);
            this.Name = "Vorgaben";
            this.Size = new System.Drawing.Size(772, 640);
            ((System.ComponentModel.ISupportInitialize)(this.neAnlagebeitrag)).EndInit();
            this.pnlRentenbeginn.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
