/*
 * Dialog that lets the user pick how many years saving starts late, and shows the monthly saving
 * needed when starting today against the amount after that delay, as read-only fields and a chart.
 * The constructor remembers the scenario's current delay and calls fillGUI, which reads everything
 * from the scenario data. Each change in the year combo writes the new delay into the scenario and
 * refills the form. If the dialog result is Cancel when the form closes, the remembered delay is
 * written back.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using Tool_Core.ELLEREL.Model;
using Tool_Core.ELLEREL.Model.SzenarioDaten;

namespace Tool_UI.ELLEREL.ApplicationFrames.Ausfinanzierung
{
    public partial class InfoVerzoegerteAusfinanzierung : UIDetailmasken
    {
        /// <summary>
        /// Delay in years as it was when the dialog opened, used to undo changes on Cancel.
        /// </summary>
        private readonly int oldValueVerzoegerterAnsparbeginn;
        private readonly ELLERELSzenario szenario;
        /// <summary>
        /// True while fillGUI sets the combo, so the ValueChanged handler ignores those changes
        /// instead of calling fillGUI again.
        /// </summary>
        private bool updating;

        public InfoVerzoegerteAusfinanzierung(ELLERELSzenario szenario1)
        {
            InitializeComponent();
            if (AppContextProvider.getApplicationContext() == null)
            {
                // Without an application context the form stays unfilled and szenario stays null.
                return;
            }
            this.animatedGif1.GifImage = ResourceHelper.getResourceImage("VerlorenesKapital.gif");
            this.szenario = szenario1;
            this.oldValueVerzoegerterAnsparbeginn = szenario.getELLERELDaten().getVerzoegerterAnsparbeginnJahre();
            fillGUI();
           
        }
        public void fillGUI()
        {
            this.updating = true;
            this.lblSparbetrag.Text = string.Format("Für eine Rente von {0} pro Monat müssen Sie folgenden Sparbeitrag aufbringen.", (szenario.getELLERELDaten().getBasisrenteBruttorente() / 12).ToString("C2"));
            this.cbAnzahlJahre.Items.Clear();
            // Offers delays from 1 up to (pension start year − calculation year − 1), at most 20;
            // e.g. a pension start 15 years after the calculation year gives 1..14. A gap of one
            // year or less leaves the list empty.
            for (int i = 1; i <= Math.Min(this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.NULL).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - 1, 20); i++)
            {
                this.cbAnzahlJahre.Items.Add(i);
            }
            this.cbAnzahlJahre.Value = szenario.getELLERELDaten().getVerzoegerterAnsparbeginnJahre();
            // If the stored delay leaves nothing selected, the largest offered delay is chosen and
            // saved to the scenario.
            if (this.cbAnzahlJahre.Value == null && this.cbAnzahlJahre.Items.Count > 0)
            {
                this.cbAnzahlJahre.SelectedIndex = this.cbAnzahlJahre.Items.Count - 1;
                szenario.getELLERELDaten().setVerzoegerterAnsparbeginnJahre((int)this.cbAnzahlJahre.Value);
            }
            // The stored amounts are divided by 12 to show the monthly figures the labels name.
            this.neSparleistungHeute.Value = szenario.getELLERELDaten().getSparleistungBeginnjahr() / 12;
            this.neSparleistungVariabel.Value = szenario.getELLERELDaten().getSparleistungVerzoegert() / 12;
         
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.setData(Convert.ToDouble(szenario.getELLERELDaten().getSparleistungBeginnjahr()) / 12, Convert.ToDouble(szenario.getELLERELDaten().getSparleistungVerzoegert())/12);
            // Y axis runs from 0 to 110% of the delayed monthly amount, cut to an int; e.g. 500
            // gives 550.
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.setChart(EnumAxis.Y, 0, (int)(szenario.getELLERELDaten().getSparleistungVerzoegert() / 12 * 1.1m));
          
            
            updating = false;
            
        }
      
        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            Close();
        }
      

        private void cbAnzahlJahre_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }
            szenario.getELLERELDaten().setVerzoegerterAnsparbeginnJahre((int)cbAnzahlJahre.Value);
            fillGUI();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            Close();
        }

        private void InfoVerzoegerteAusfinanzierung_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (this.DialogResult == DialogResult.Cancel)
            {
                // Only on Cancel; after OK the delay chosen in the combo stays in the scenario.
                szenario.getELLERELDaten().setVerzoegerterAnsparbeginnJahre(oldValueVerzoegerterAnsparbeginn);
            }
        }
    }
}
