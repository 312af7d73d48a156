/*
 * A page with two radio buttons that show and set the scenario's Beratungsauswahl value, plus a
 * button that opens a PDF form. DataUpdated reloads the buttons from the scenario through fillGUI
 * and then runs checkValidation. The buttons' CheckedChanged handlers call setBeratungsauswahl,
 * which writes the selection back to the scenario. That write is blocked while fillGUI is setting
 * the buttons, and until fillGUI has finished once. When the stored value actually changes, the
 * navigation is refreshed, the scenario's maximum valid navigation index drops to 1 and a
 * data-changed event is raised.
 */
using System;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;
using Common_UI.Util;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Config.Entities;
using Common_Base;
using Common_Base.Application;
using Common_Core;
using Common_Core.Model;
using Common_UI;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Config;
using DrateMex;
using Common_Base.Types;
using EvnoTo.Model.SzenarioDaten;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;

namespace DrateMex.DRAMEVANCustom
{
    /// <summary>
    /// Page for choosing between product planning and product-neutral advice. The selection lives
    /// in the ZenveLin and drives the navigation.
    /// </summary>
    public class Beratungsauswahl : UIBasis
    {
        /// <summary>
        /// True while fillGUI sets the radio buttons, so the CheckedChanged events this raises are
        /// ignored by setBeratungsauswahl and fillGUI cannot re-enter itself.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Assigned only in fillGUI; setBeratungsauswahl reads it, so it must not run before
        /// fillGUI has assigned it.
        /// </summary>
        ZenveLin szenario;

        private System.ComponentModel.IContainer components = null;


        public Beratungsauswahl() : base()
        {
            //This call is required by the Windows.Forms Designer.
            InitializeComponent();

            // Without an application context the control stops after building its child controls,
            // skipping the button image, key handler and visual style.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            btnDatenerfassungPdf.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("PDF.png");
            this.registerKeyEventHandler(this);
            setVisualStyle();
          
           
        }

        /// <summary>
        /// Stays true until the first fillGUI completes, which keeps setBeratungsauswahl from
        /// touching szenario while it is still null.
        /// </summary>
        private bool firstStart = true;
       

        public override void DataUpdated()
        {
            this.fillGUI();
            checkValidation();
        }


       
        public void fillGUI()
        {
            if (updating)
            {
                return;
            }
            updating = true;
       

            // Throws InvalidCastException if the current scenario is not an ZenveLin.
            szenario = (ZenveLin)Kunde.getSzenario();
            // A value matching neither case leaves both radio buttons as they were.
            switch (szenario.getBeratungsauswahl())
            {
                case Common_Base_Calc.Types.Enums.eBeratungsauswahl.eVALBEREL:
                    // Both buttons are set explicitly, and each assignment can raise
                    // CheckedChanged, which the updating flag suppresses.
                    rdbVALBEREL.Checked = true;
                    rdbNeutral.Checked = false;
                    break;
                case Common_Base_Calc.Types.Enums.eBeratungsauswahl.eNeutral:
                    rdbVALBEREL.Checked = false;
                    rdbNeutral.Checked = true;
                    break;
            }
            
            updating = false;
            firstStart = false;
        }

       

        private void rdbVALBEREL_CheckedChanged(object sender, EventArgs e)
        {
            setBeratungsauswahl();
        }

        private void rdbNeutral_CheckedChanged(object sender, EventArgs e)
        {
            setBeratungsauswahl();
        }

        private void setBeratungsauswahl()
        {
            // A click changes two buttons, one checked and one unchecked, so this can run more
            // than once per click. The block at the end only acts when the stored value really
            // differs.
            if (updating || firstStart)
            {
                return;
            }

            // Captured before the write so that a real change can be told apart from a repeated
            // event.
            Common_Base_Calc.Types.Enums.eBeratungsauswahl oldAuswahl = this.szenario.getBeratungsauswahl();

            if (rdbVALBEREL.Checked)
            {
                this.szenario.setBeratungsauswahl(Common_Base_Calc.Types.Enums.eBeratungsauswahl.eVALBEREL);
            }
            // Not an else branch: if both buttons read as checked, eNeutral is written last and
            // wins.
            if (rdbNeutral.Checked)
            {
                this.szenario.setBeratungsauswahl(Common_Base_Calc.Types.Enums.eBeratungsauswahl.eNeutral);
            }

            //Navigation ggf anpassen - Navigation folgt hier der Auswahl im Szenario 
            this.baseController.fireRefreshNavigationChanged(Kunde.getAktuellesProgramm().Navigation);
           

            //änderungen an der Seite sorgen dafür, dass 
            //alle folgenden Seiten invalidiert werden 
            //(eingaben werden zurückgesetzt)
            if (this.szenario.getBeratungsauswahl() != oldAuswahl)
            {
                //Einblendkorrektur : In der UIBasis checkValidation() wird jeweils der aktuelle EinsdprungIndex gesetzt. 
                //Deshalb – Wert hier direkt am Szenario ändern. Wenn in der uiBasis die einblendung ausgeführt wird ist alles prima!
                szenario.setMaxValidNavigationIndex(1);

                //hier den doDataChanged-Event, sodass ens kein maxValidationsEinsprungBereich gesetzt ist bzw 
                // der wert = 0 ist, wenn die einblendungskorrektur auf der startseite in (checkValidation())nicht funktionieren wuerde 
                Kunde.doDataChangedEvent();

            }

        }

       

       
        private void btnDatenerfassungPdf_Click(object sender, EventArgs e)
        {
            ExternProzessStarter.openLink("https://www.nordwind-leben.example/media/erfassungsbogen-altersvorsorge-beratung.pdf");


        }

      

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so it normally stays null here and
            // only the base class disposal runs.
            if (disposing && (components != null))
            {
                components.Dispose();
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Beratungsauswahl));
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.rdbVALBEREL = new System.Windows.Forms.RadioButton();
            this.rdbNeutral = new System.Windows.Forms.RadioButton();
            this.lblFrage2 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnDatenerfassungPdf = new Infragistics.Win.Misc.UltraButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // rdbVALBEREL
            // 
            this.rdbVALBEREL.Font = new System.Drawing.Font("Microsoft Sans Serif", 18F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.rdbVALBEREL.Location = new System.Drawing.Point(24, 29);
            this.rdbVALBEREL.Name = "rdbVALBEREL";
            this.rdbVALBEREL.Size = new System.Drawing.Size(721, 40);
            this.rdbVALBEREL.TabIndex = 4;
            this.rdbVALBEREL.TabStop = true;
            this.rdbVALBEREL.Tag = "ignore";
            this.rdbVALBEREL.Text = "Nordwind Leben ProduktPLANER";
            this.rdbVALBEREL.CheckedChanged += new System.EventHandler(this.rdbVALBEREL_CheckedChanged);
            // 
            // rdbNeutral
            // 
            this.rdbNeutral.Font = new System.Drawing.Font("Microsoft Sans Serif", 18F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.rdbNeutral.Location = new System.Drawing.Point(24, 189);
            this.rdbNeutral.Name = "rdbNeutral";
            this.rdbNeutral.Size = new System.Drawing.Size(721, 40);
            this.rdbNeutral.TabIndex = 2;
            this.rdbNeutral.TabStop = true;
            this.rdbNeutral.Tag = "ignore";
            this.rdbNeutral.Text = "Altersvorsorge-Beratung (produktunabhängig)";
            this.rdbNeutral.CheckedChanged += new System.EventHandler(this.rdbNeutral_CheckedChanged);
            // 
            // lblFrage2
            // 
            this.lblFrage2.Location = new System.Drawing.Point(40, 72);
            this.lblFrage2.Name = "lblFrage2";
            this.lblFrage2.Size = new System.Drawing.Size(705, 114);
            this.lblFrage2.TabIndex = 1;
            this.lblFrage2.Tag = "labelTop";
            this.lblFrage2.Text = resources.GetString("lblFrage2.Text");
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.rdbVALBEREL);
            this.groupBox1.Controls.Add(this.rdbNeutral);
            this.groupBox1.Controls.Add(this.lblFrage2);
            this.groupBox1.Location = new System.Drawing.Point(14, 14);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(763, 326);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.Text = "Beratungsauswahl";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(40, 232);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(705, 91);
            this.label1.TabIndex = 5;
            this.label1.Tag = "labelTop";
            this.label1.Text = resources.GetString("label1.Text");
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.btnDatenerfassungPdf);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Location = new System.Drawing.Point(14, 346);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(763, 112);
            this.groupBox2.TabIndex = 3;
            this.groupBox2.Text = "Datenerfassungsbogen";
            // 
            // btnDatenerfassungPdf
            // 
            appearance6.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnDatenerfassungPdf.Appearance = appearance6;
            this.btnDatenerfassungPdf.BackColorInternal = System.Drawing.Color.White;
            this.btnDatenerfassungPdf.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.btnDatenerfassungPdf.ForeColor = System.Drawing.Color.Black;
            this.btnDatenerfassungPdf.Location = new System.Drawing.Point(24, 63);
            this.btnDatenerfassungPdf.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnDatenerfassungPdf.Name = "btnDatenerfassungPdf";
            this.btnDatenerfassungPdf.Size = new System.Drawing.Size(171, 25);
            this.btnDatenerfassungPdf.TabIndex = 55;
            this.btnDatenerfassungPdf.Tag = "buttonDefault";
            this.btnDatenerfassungPdf.Text = "Erfassungsbogen";
            this.btnDatenerfassungPdf.Click += new System.EventHandler(this.btnDatenerfassungPdf_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(21, 29);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(724, 34);
            this.label2.TabIndex = 0;
            this.label2.Tag = "labelTop";
            this.label2.Text = "Hier können Sie einen Erfassungsbogen im PDF-Format zur Vorbereitung auf Ihr Beratu" +
                "ngsgespräch aufrufen. Sie finden diesen und andere Erfassungsbögen auch unter Ma" +
                "terialcenter/Erfassungsbögen.";
            // 
            // Beratungsauswahl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "Beratungsauswahl";
            this.Size = new System.Drawing.Size(797, 568);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion Component Designer generated code

        private UltraLabel lblFrage2;
        private RadioButton rdbVALBEREL;
        private RadioButton rdbNeutral;
        private UltraGroupBox groupBox1;
        private UltraLabel label1;
        private UltraGroupBox groupBox2;
        private UltraLabel label2;
        /// <summary>
        /// Public, unlike the other controls, so code outside the class can reach this button.
        /// </summary>
        public UltraButton btnDatenerfassungPdf;
         
    }
}
