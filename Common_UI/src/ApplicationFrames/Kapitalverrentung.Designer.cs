using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Common_UI.Components.Input;
using Common_Core.Model.Basisdaten;
using EvraRia.Collection.Interfaces;
using Common_Core.Util;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;

namespace Common_UI.ApplicationFrames
{
    public class Kapitalverrentung : UIDetailmasken
    {
        private bool updating;
        private bool rentensteigerungGeaendert;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpVerrentung;
        private System.Windows.Forms.RadioButton rbKombination;
        private System.Windows.Forms.RadioButton rbMitKapitalverzehr;
        private System.Windows.Forms.RadioButton rbOhneKapitalverzehr;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        internal PercentageInput neProzentsatzKapitalerhalt;
        private Infragistics.Win.Misc.UltraLabel label4;
        private readonly Common_Core.Model.Basisdaten.Kapitalverrentung origKapitalverrentung = new Common_Core.Model.Basisdaten.Kapitalverrentung();

        public Kapitalverrentung(Kunde kunde)
        {
            InitializeComponent();
            mKunde = kunde;
            registerKeyEventHandler(this);
            origKapitalverrentung.setKapitalverrentungProzentsatzKapitalerhaltung(kunde.getVersorgungssituation().getKapitalverrentung().getKapitalverrentungProzentsatzKapitalerhaltung());
            origKapitalverrentung.setKapitalVerrentungsArt(kunde.getVersorgungssituation().getKapitalverrentung().getKapitalVerrentungsArt());
            DataUpdated();
        }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            DialogResult = DialogResult.OK;
        }
        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
        }
        private void neRenditeNachSteuer_Validated(object sender, System.EventArgs e)
        {
            mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalverrentungProzentsatzKapitalerhaltung((decimal)(neProzentsatzKapitalerhalt.Value));
            DataUpdated();
        }
        private void DataUpdated()
        {
            if (updating) return;
            updating = true;
            neProzentsatzKapitalerhalt.Value = mKunde.getVersorgungssituation().getKapitalverrentung().getKapitalverrentungProzentsatzKapitalerhaltung();
            switch (mKunde.getVersorgungssituation().getKapitalverrentung().getKapitalVerrentungsArt())
            {
                case KapitalVerrentungsArt.MIT_KAPITALVERZEHR:
                    rbMitKapitalverzehr.Checked = true;
                    neProzentsatzKapitalerhalt.ReadOnly = true;
                    break;
                case KapitalVerrentungsArt.OHNE_KAPITALVERZEHR:
                    rbOhneKapitalverzehr.Checked = true;
                    neProzentsatzKapitalerhalt.ReadOnly = true;
                    break;
                case KapitalVerrentungsArt.KOMBINATION:
                    rbKombination.Checked = true;
                    neProzentsatzKapitalerhalt.ReadOnly = false;
                    break;
            }
            updating = false;
        }
        private void rbOhneKapitalverzehr_CheckedChanged(object sender, System.EventArgs e)
        {
            changeKapitalverrentungsart();
        }
        private void rbMitKapitalverzehr_CheckedChanged(object sender, System.EventArgs e)
        {
            changeKapitalverrentungsart();
        }
        private void rbKombination_CheckedChanged(object sender, System.EventArgs e)
        {
            changeKapitalverrentungsart();
        }
        private void changeKapitalverrentungsart()
        {
            if (rbOhneKapitalverzehr.Checked)
            {
                mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalVerrentungsArt(KapitalVerrentungsArt.OHNE_KAPITALVERZEHR);
                mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalverrentungProzentsatzKapitalerhaltung(1.0m);
            }
            else if (rbMitKapitalverzehr.Checked)
            {
                mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalVerrentungsArt(KapitalVerrentungsArt.MIT_KAPITALVERZEHR);
                mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalverrentungProzentsatzKapitalerhaltung(0);
            }
            else if (rbKombination.Checked)
            {
                mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalVerrentungsArt(KapitalVerrentungsArt.KOMBINATION);
                mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalverrentungProzentsatzKapitalerhaltung((decimal)(neProzentsatzKapitalerhalt.Value));
            }
            IListJN<VersorgungswegBestand> dtvList = ListUtil.getVersorgungswegBestandListe(mKunde.getVersorgungssituation().getVersorgungswegListe(), EnumHelper.getValuesSchicht3(), false);
            rentensteigerungGeaendert = true;
            foreach(VersorgungswegBestand dtv in dtvList)
            {
                if (rbOhneKapitalverzehr.Checked)
                {
                    if (dtv.isIstKapitalverrentungsprodukt())
                    {
                        dtv.setRentensteigerung(0);
                    }
                }
                else
                {
                    if (dtv.isIstKapitalverrentungsprodukt())
                    {
                        dtv.setRentensteigerung(-1);
                    }
                }
            }
            DataUpdated();
        }

        private void Kapitalverrentung_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (DialogResult == DialogResult.OK)
                return;
            mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalVerrentungsArt(origKapitalverrentung.getKapitalVerrentungsArt());
            mKunde.getVersorgungssituation().getKapitalverrentung().setKapitalverrentungProzentsatzKapitalerhaltung(origKapitalverrentung.getKapitalverrentungProzentsatzKapitalerhaltung());
            if (rentensteigerungGeaendert)
            {
                IListJN<VersorgungswegBestand> dtvList = ListUtil.getVersorgungswegBestandListe(mKunde.getVersorgungssituation().getVersorgungswegListe(), EnumHelper.getValuesSchicht3(), false);
                foreach (VersorgungswegBestand dtv in dtvList)
                {
                    if (dtv.isIstKapitalverrentungsprodukt())
                    {
                        dtv.setRentensteigerung(origKapitalverrentung.getKapitalVerrentungsArt() == KapitalVerrentungsArt.OHNE_KAPITALVERZEHR ? 0 : -1);
                    }
                }
            }

        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        private void InitializeComponent()
        {
            this.grpVerrentung = new Infragistics.Win.Misc.UltraGroupBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neProzentsatzKapitalerhalt = new Common_UI.Components.Input.PercentageInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rbKombination = new System.Windows.Forms.RadioButton();
            this.rbMitKapitalverzehr = new System.Windows.Forms.RadioButton();
            this.rbOhneKapitalverzehr = new System.Windows.Forms.RadioButton();
            this.pnlHeader.SuspendLayout();
            this.grpVerrentung.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(703, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(90, 13);
            this.lblTitel.Text = "Kapitalverrentung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(350, 337);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(241, 337);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpVerrentung
            // 
            this.grpVerrentung.Controls.Add(this.label4);
            this.grpVerrentung.Controls.Add(this.neProzentsatzKapitalerhalt);
            this.grpVerrentung.Controls.Add(this.label3);
            this.grpVerrentung.Controls.Add(this.label2);
            this.grpVerrentung.Controls.Add(this.label1);
            this.grpVerrentung.Controls.Add(this.rbKombination);
            this.grpVerrentung.Controls.Add(this.rbMitKapitalverzehr);
            this.grpVerrentung.Controls.Add(this.rbOhneKapitalverzehr);
            this.grpVerrentung.Location = new System.Drawing.Point(12, 48);
            this.grpVerrentung.Name = "grpVerrentung";
            this.grpVerrentung.Size = new System.Drawing.Size(679, 208);
            this.grpVerrentung.TabIndex = 6;
            this.grpVerrentung.TabStop = false;
            this.grpVerrentung.Text = "Art der Verrentung von Kapitalleistungen";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(54, 185);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(122, 13);
            this.label4.TabIndex = 8;
            this.label4.Text = "Anteil des Kapitalerhalts:";
            // 
            // neProzentsatzKapitalerhalt
            // 
            this.neProzentsatzKapitalerhalt.Location = new System.Drawing.Point(209, 182);
            this.neProzentsatzKapitalerhalt.Name = "neProzentsatzKapitalerhalt";
            this.neProzentsatzKapitalerhalt.Size = new System.Drawing.Size(65, 20);
            this.neProzentsatzKapitalerhalt.TabIndex = 7;
            this.neProzentsatzKapitalerhalt.Tag = null;
            this.neProzentsatzKapitalerhalt.Validated += new System.EventHandler(this.neRenditeNachSteuer_Validated);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(54, 145);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(431, 26);
            this.label3.TabIndex = 5;
            this.label3.Text = "Der eine Teil des Kapitals wird in einen Rentenfonds, entsprechend dem gewünschte" +
                "n\r\nProzentsatz für Kapitalerhalt, der andere Teil in eine private Rentenversiche" +
                "rung investiert.";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(54, 96);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(515, 13);
            this.label2.TabIndex = 4;
            this.label2.Text = "Das Kapital wird vollständig in eine private Rentenversicherung investiert, dies " +
                "führt zu einer höheren Rente.";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(54, 49);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(467, 13);
            this.label1.TabIndex = 3;
            this.label1.Text = "Das Kapital wird vollständig in einen Rentenfonds investiert, es werden nur die Z" +
                "insen ausgezahlt.";
            // 
            // rbKombination
            // 
            this.rbKombination.AutoSize = true;
            this.rbKombination.Location = new System.Drawing.Point(37, 125);
            this.rbKombination.Name = "rbKombination";
            this.rbKombination.Size = new System.Drawing.Size(198, 17);
            this.rbKombination.TabIndex = 2;
            this.rbKombination.Text = "Alternative 3: Teilweiser Kapitalerhalt";
            this.rbKombination.CheckedChanged += new System.EventHandler(this.rbKombination_CheckedChanged);
            // 
            // rbMitKapitalverzehr
            // 
            this.rbMitKapitalverzehr.AutoSize = true;
            this.rbMitKapitalverzehr.Checked = true;
            this.rbMitKapitalverzehr.Location = new System.Drawing.Point(37, 76);
            this.rbMitKapitalverzehr.Name = "rbMitKapitalverzehr";
            this.rbMitKapitalverzehr.Size = new System.Drawing.Size(177, 17);
            this.rbMitKapitalverzehr.TabIndex = 1;
            this.rbMitKapitalverzehr.TabStop = true;
            this.rbMitKapitalverzehr.Text = "Alternative 2: Ohne Kapitalerhalt";
            this.rbMitKapitalverzehr.CheckedChanged += new System.EventHandler(this.rbMitKapitalverzehr_CheckedChanged);
            // 
            // rbOhneKapitalverzehr
            // 
            this.rbOhneKapitalverzehr.AutoSize = true;
            this.rbOhneKapitalverzehr.Location = new System.Drawing.Point(37, 29);
            this.rbOhneKapitalverzehr.Name = "rbOhneKapitalverzehr";
            this.rbOhneKapitalverzehr.Size = new System.Drawing.Size(165, 17);
            this.rbOhneKapitalverzehr.TabIndex = 0;
            this.rbOhneKapitalverzehr.Text = "Alternative 1: Mit Kapitalerhalt";
            this.rbOhneKapitalverzehr.CheckedChanged += new System.EventHandler(this.rbOhneKapitalverzehr_CheckedChanged);
            // 
            // Kapitalverrentung
            // 
            this.ClientSize = new System.Drawing.Size(703, 364);
            this.Controls.Add(this.grpVerrentung);
            this.Name = "Kapitalverrentung";
            this.Titel = "Kapitalverrentung";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Kapitalverrentung_FormClosing);
            this.Controls.SetChildIndex(this.grpVerrentung, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpVerrentung.ResumeLayout(false);
            this.grpVerrentung.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
