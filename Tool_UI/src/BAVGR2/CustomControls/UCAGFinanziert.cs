/*
 * Edits the employer-funded bAV of one person: a dropdown of supported Durchführungswege for Weg 1
 * and a currency field for the fixed employer contribution in BAVDaten(1), next to an embedded
 * result control. setData stores the VIPA, controller and customer, then calls fillGUI. fillGUI
 * rebuilds the dropdown from the application configuration and reloads all values from the
 * customer's scenario. User edits write straight into the scenario, then refresh this control via
 * fillGUI and others via fireUpdateGUI. The updating flag marks a running fillGUI.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Common_UI.Application.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace Tool_UI.BAVGR2.CustomControls
{
    public partial class UCAGFinanziert : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {

        #region Private Members
        /// <summary>
        /// True only while fillGUI runs; nested fillGUI calls return at once, and the dropdown
        /// handler ignores changes made then.
        /// </summary>
        private bool updating = false;
        private VIPA vipa;
        /// <summary>
        /// Recached from the customer on each fillGUI; the handlers dereference it, so setData must
        /// run before any user edit.
        /// </summary>
        private BAVGRSzenario2 szenario;
        private IController baseController;
        private Common_Core.Model.Kundendaten.Kunde kundeControl;
        /// <summary>
        /// Picks the dropdown text: the configured default product name, or the text of the
        /// UMFASSEND product variant.
        /// </summary>
        private bool useDefaultProductname;        
        #endregion



        #region internal Methods
        public UCAGFinanziert()
        {
            InitializeComponent();
        }

        /// <summary>
        /// A false bAVWegEditable disables the dropdown, but the stored value still appears in it.
        /// </summary>
        public void setData(VIPA vipa, IController baseController, Common_Core.Model.Kundendaten.Kunde kunde, bool useDefaultProductname = true, bool bAVWegEditable = true
            , bool anzahlVorschlaegeEditable = true)
        {
            this.vipa = vipa;
            this.baseController = baseController;
            this.useDefaultProductname = useDefaultProductname;
            kundeControl = kunde;
            cbBAVWeg.Enabled = bAVWegEditable;
            fillGUI();
        }

        public override void fillGUI()
        {
            if (updating)
                return;
            updating = true; 
            
            // The cast throws if the customer's scenario is not a BAVGRSzenario2.
            szenario = (BAVGRSzenario2)kundeControl.getSzenario();

            // The list is emptied before refilling so that repeated fillGUI calls do not add
            // duplicate entries.
            this.bindingAuswahlDurchfuehrungsweg.Clear();
            
            // The call order fixes the dropdown order; types the configuration marks as
            // unsupported are left out.
            this.fillDurchfuehrungsweg(Rententyp.DV);
            this.fillDurchfuehrungsweg(Rententyp.RBL);
            this.fillDurchfuehrungsweg(Rententyp.PEX);
            this.fillDurchfuehrungsweg(Rententyp.PKA);
            this.fillDurchfuehrungsweg(Rententyp.UKA);

            
            // Matched against each entry's Key, which is the Rententyp, because the combo's
            // ValueMember is "Key".
            this.cbBAVWeg.Value = szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1();

            // Reads the same BAVDaten(1) slot that the currency input writes to.
            this.neFixerArbeitgeberZuschussVorgabe.Value = szenario.getPersonBAVGR(vipa).getBAVDaten(1).getFixerArbeitgeberZuschuss();


            
            this.ucEntgeldtumwandlungErgebnis1.setData(kundeControl, vipa);

            updating = false;
        }

        /// <summary>
        /// Adds one entry whose Key is the Rententyp and whose Value is the display text, but only
        /// if the configuration supports that type.
        /// </summary>
        private void fillDurchfuehrungsweg(Rententyp rententyp)
        {
            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getSupported(rententyp))
            {
                if (useDefaultProductname)
                    this.bindingAuswahlDurchfuehrungsweg.Add(new System.Collections.Generic.KeyValuePair<Enum, string>(rententyp, Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(rententyp)));
                else
                    this.bindingAuswahlDurchfuehrungsweg.Add(new System.Collections.Generic.KeyValuePair<Enum, string>(rententyp, Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.UMFASSEND, rententyp)));
            }
        }

        #endregion




        #region Event Handling
        /// <summary>
        /// Ignores a cleared selection; the cast relies on every entry's key being a Rententyp.
        /// </summary>
        private void cbBAVWeg_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating || cbBAVWeg.Value == null)
                return;
            Rententyp rententyp = (Rententyp)cbBAVWeg.Value;
            // Stores the choice, flags unsaved data if a controller was given, notifies other
            // views, then rebuilds this control from the scenario.
            this.szenario.getPersonBAVGR(vipa).setAusgewaehlterWeg1(rententyp);
            
            if (this.baseController != null)
                this.baseController.SetDataChanged(true);

            fireUpdateGUI();
            fillGUI();
        }

       

        private void calcAGZuschuss_Click(object sender, EventArgs e)
        {
            // The dialog is modal, so fireUpdateGUI runs only after it closes, for Weg 1.
            new Tool_UI.BAVGR2.ApplicationFrames.ErfassungAGZuschuss(vipa, kundeControl, 1).ShowDialog();
            fireUpdateGUI();
        }

      

        private void infoUmwandlung_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoBAVGRUmwandlungVLinBAV", "Umwandlung von VL in bAV", "Umwandlung von VL in bAV");
        }

        private void infoInvest_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoBAVGRInvestitionGewonneneErsparnis", "Investition der gewonnenen Ersparnis", "Investition der gewonnenen Ersparnis");
        }

        private void neVLErstbezug_ValueChanged(object sender, EventArgs e)
        {
            // The scenario is written first so that the following fillGUI and fireUpdateGUI both
            // see the new amount.
            this.szenario.getPersonBAVGR(vipa).getBAVDaten(1).setFixerArbeitgeberZuschuss(this.neFixerArbeitgeberZuschussVorgabe.Value);
            this.fillGUI();
            this.fireUpdateGUI();
        }

        private void infoErstbezug_Click(object sender, EventArgs e)
        {
            // Opens the info text for the employer contribution field.
            this.openInfoBox("InfoArbeitgeberfinanzierteBAV", "Arbeitgeberbeitrag", "Arbeitgeberbeitrag");
        }
        


        #endregion


    }
}
