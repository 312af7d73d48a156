/*
 * Shows the savings-phase contributions of one pension route in an embedded contribution control
 * and can print them as a report. The constructor builds the controls, stores the route and the
 * yearly-only flag, then calls fillGUI to hand both to the control and set the title. The print
 * button reads the control's current monthly or yearly choice, builds a report generator for the
 * same route and opens it in a modal document preview.
 */
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using System.Windows.Forms;
using Common_UI.CustomControls.DetailAnalyseRentenprodukte;
using Common_UI.ButtonControls;
using Common_Print.TextGenerators;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;

namespace Common_UI.ApplicationFrames
{
    public class DetailAnsparphase : UIDetailmasken
    {

        #region Klassenvariable

        /// <summary>
        /// Route whose contributions are shown and printed; the title, the report and the document
        /// name all read it.
        /// </summary>
        private readonly VersorgungswegRente aktuellerVersorgungsweg;
        /// <summary>
        /// Kept only so fillGUI can pass it on to the contribution control.
        /// </summary>
        private readonly bool onlyjahreswerte;

        private System.ComponentModel.IContainer components;
        private Common_UI.CustomControls.DetailAnalyseRentenprodukte.BeitraegeAnsparphase beitraegeAnsparphase1;
        /// <summary>
        /// Public, unlike the other controls, so it can be reached from outside the form.
        /// </summary>
        public PrintButton btnBeitraegeAnsparphaseDrucken;

        #endregion

        /// <summary>
        /// Same as the two-argument constructor with onlyjahreswerte false, so monthly values are
        /// not ruled out.
        /// </summary>
        public DetailAnsparphase(VersorgungswegRente weg) :
            this(weg, false)
        {
        }

        /// <summary>
        /// When onlyjahreswerte is true, the contribution control is told to show yearly values
        /// only; the one-argument constructor passes false.
        /// </summary>
        public DetailAnsparphase(VersorgungswegRente weg, bool onlyjahreswerte)
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            this.aktuellerVersorgungsweg = weg;
            this.onlyjahreswerte = onlyjahreswerte;
            // fillGUI needs aktuellerVersorgungsweg, so the fields must be set before this call.
            fillGUI();

        }

        #region GUI-Logik
        /// <summary>
        /// Befüllung der Anzeigemaske.
        /// </summary>
        public void fillGUI()
        {
            beitraegeAnsparphase1.OnlyJahreswerte = onlyjahreswerte;
            beitraegeAnsparphase1.LocationFoerderQuoteOriginal = true;
            // OnlyJahreswerte and LocationFoerderQuoteOriginal are set before Versorgungsweg, so
            // they are already in place when the control receives the data.
            beitraegeAnsparphase1.Versorgungsweg = aktuellerVersorgungsweg;
            // Replaces the designer's fixed title text, so the label names the current product.
            lblTitel.Text = "Beiträge Ansparphase " + aktuellerVersorgungsweg.getProdukt();
        }
        #endregion


        #region Events
        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // No DialogResult is set, so a caller using ShowDialog gets the form's default result.
            this.Close();

            
        }
        #endregion

        private void btnBeitraegeAnsparphaseDrucken_Click(object sender, System.EventArgs e)
        {
            // The report follows the monthly or yearly choice currently made in the control, not
            // the onlyjahreswerte flag given to the constructor.
            bool showMonatswerte = beitraegeAnsparphase1.getMonatswerte();

            // The document name is built from the prospect's surname and first name, the product
            // and the calculation date.
            string strDateiname = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + aktuellerVersorgungsweg.getProdukt() + "_Ansparphase_" +
                 Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            string headerTitel = "Beiträge Ansparphase " + aktuellerVersorgungsweg.getProdukt();

            // Each print builds a new report generator with the contribution selection and the
            // monthly choice read above.
            DokumentenAnsichtDOC dokumentenAnsicht = new DokumentenAnsichtDOC(headerTitel,
                new TXTextGenReportDetailanalysen(aktuellerVersorgungsweg, AuswahlDetailAnalysen.Beitrag, showMonatswerte, false), true, false);

            // The cover page variant and chart colour are copied from the user settings into the
            // shared print settings before the preview opens.
            Common_Base.Print.PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            // The name is set before ShowDialog so the preview already has it when it opens.
            dokumentenAnsicht.DocumentName = strDateiname;
            dokumentenAnsicht.ShowDialog(this);
        }

        protected override void Dispose(bool disposing)
        {
            // With disposing false only the base cleanup runs; components is disposed only when it
            // has been created.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Only the contribution control and print button are created here; the header, title
        /// label, OK and cancel buttons are inherited and only adjusted, with cancel hidden so
        /// Schließen is the only way to close.
        /// </summary>
        private void InitializeComponent()
        {
            this.beitraegeAnsparphase1 = new Common_UI.CustomControls.DetailAnalyseRentenprodukte.BeitraegeAnsparphase();
            this.btnBeitraegeAnsparphaseDrucken = new PrintButton();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(910, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(105, 13);
            this.lblTitel.Text = "Beitrag Ansparphase";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(607, 370);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(487, 362);
            this.btnOk.TabIndex = 1;
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(btnOk_Click);
            // 
            // beitraegeAnsparphase1
            // 
            this.beitraegeAnsparphase1.Location = new System.Drawing.Point(6, 38);
            this.beitraegeAnsparphase1.Name = "beitraegeAnsparphase1";
            this.beitraegeAnsparphase1.Size = new System.Drawing.Size(900, 307);
            this.beitraegeAnsparphase1.TabIndex = 32;
            // 
            // btnBeitraegeAnsparphaseDrucken
            // 
            this.btnBeitraegeAnsparphaseDrucken.BackColor = System.Drawing.Color.White;
            this.btnBeitraegeAnsparphaseDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnBeitraegeAnsparphaseDrucken.Location = new System.Drawing.Point(375, 362);
            this.btnBeitraegeAnsparphaseDrucken.Name = "btnBeitraegeAnsparphaseDrucken";
            this.btnBeitraegeAnsparphaseDrucken.Size = new System.Drawing.Size(98, 25);
            this.btnBeitraegeAnsparphaseDrucken.TabIndex = 38;
            this.btnBeitraegeAnsparphaseDrucken.TabStop = false;
            this.btnBeitraegeAnsparphaseDrucken.Tag = "printButtonBig";
            this.btnBeitraegeAnsparphaseDrucken.Text = "Drucken";
            this.btnBeitraegeAnsparphaseDrucken.Click += new System.EventHandler(this.btnBeitraegeAnsparphaseDrucken_Click);
            // 
            // DetailAnsparphase
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(910, 399);
            this.Controls.Add(this.btnBeitraegeAnsparphaseDrucken);
            this.Controls.Add(this.beitraegeAnsparphase1);
            this.Name = "DetailAnsparphase";
            this.Titel = "Beitrag Ansparphase";
            this.Controls.SetChildIndex(this.beitraegeAnsparphase1, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnBeitraegeAnsparphaseDrucken, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

    }
}
