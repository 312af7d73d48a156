/*
 * Shows and edits the current customer's investor type as a choice between security-oriented and
 * return-oriented. fillGUI reads the product variant from the scenario's Versorgungsluecke and
 * sets the radio buttons, hint text and scale image. The rdbSicherheit CheckedChanged handler
 * writes the choice back as product variant and Anlageform. fillGUI must run before that handler,
 * since it sets the szenario field the handler uses.
 */
using System;
using Infragistics.Win;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Win32;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.Model.SzenarioDaten;
using Common_Core.Util;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using Common_UI.Util;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.Misc;
using Common_Base_Calc.Types.Enums;

namespace DrateMex.CustomControls
{
    public partial class ctrlAnlegertypOBVARA : UIBasisControl
    {
        private ZenveLin szenario;

        public ctrlAnlegertypOBVARA()
        {
            InitializeComponent();
        }

        public void setData()
        {
            this.fillGUI();
        }

        public override void fillGUI()
        {
            // Kept in a field so the CheckedChanged handler writes to the same scenario. It is set
            // before the radio buttons change because changing rdbSicherheit.Checked below raises
            // that handler.
            szenario = ((ZenveLin)this.Kunde.getSzenario());

            if (( szenario).getVersorgungsluecke().getProduktVariante() == ProduktVariante.GARANTIERT_MIT_ZINSCHANCE)
            {
                rdbSicherheit.Checked = true;
                rdbRendite.Checked = false;
                lblHinweis.Text = "'sicherheitsorientiert': Sie akzeptieren minimale Schwankungen beim Wert Ihrer Anlage, d.h. Sie erwarten kontinuierliche positive Verzinsung, auch wenn sie nur sehr gering ist.";
                pictureBox1.Image = ResourceHelper.getResourceImage("Waage_links.png");
            }
            else
            {
                // Any variant other than GARANTIERT_MIT_ZINSCHANCE is shown as return-oriented.
                rdbSicherheit.Checked = false;
                rdbRendite.Checked = true;
                lblHinweis.Text = "'renditeorientiert': Sie nehmen starke Schwankungen hin, (d.h. der Wert Ihrer Geldanlage kann zeitweise weit unter dem Betrag liegen, zu dem Sie diese erworben haben), um dafür langfristig unter Umständen eine wesentlich höhere Rendite zu erzielen.";
                pictureBox1.Image = ResourceHelper.getResourceImage("Waage_rechts.png");
            }
        }

        /// <summary>
        /// Only rdbSicherheit is wired to this handler, so it covers both choices: checked maps to
        /// guaranteed, and unchecked maps to fund-linked with surplus participation.
        /// </summary>
        private void rdbSicherheit_CheckedChanged(object sender, EventArgs e)
        {
            if ((sender as RadioButton).Checked)
            {
                this.szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.GARANTIERT_MIT_ZINSCHANCE);
                this.szenario.getVersorgungsluecke().setAnlageform(Anlageform.Garantiert);
                rdbRendite.Checked = false;
            }
            else
            {
                this.szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.MIT_UEBERSCHUSSBETEILIGUNG);
                this.szenario.getVersorgungsluecke().setAnlageform(Anlageform.Fondsgebunden);
                rdbRendite.Checked = true;
            }

            szenario.setRentenprodukteDefaultProduktVariante(false, false);
        }

     }
}
