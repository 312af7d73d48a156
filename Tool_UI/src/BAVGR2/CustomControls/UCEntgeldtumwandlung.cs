using System;
using System.Collections.Generic;
using System.Windows.Forms;

using Common_Base.Config;

using Common_Base_Calc.Types.Enums;

using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;

using Common_UI.Application.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;

using Common_Core.Model.Kundendaten;

using Tool_Core.BAVGR2.Model.SzenarioDaten;

using Tool_UI.BAVGR2.ApplicationFrames;
    
namespace Tool_UI.BAVGR2.CustomControls
{
    /// <summary>
    /// Usercontrol für die Durchführung der Umwandlung von Entgeltbestandteilen.
    /// </summary>
    public partial class UCEntgeldtumwandlung : UIBasisControl
    {
        /// <summary>
        /// Gibt an, ob die Anzeige gerade aktualisiert wird
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Die Person
        /// </summary>
        private VIPA vipa;
        /// <summary>
        /// Das Szenario
        /// </summary>
        private BAVGRSzenario2 szenario;
        /// <summary>
        /// Der Controller der Eingabemaske
        /// </summary>
        private IController baseController;
        /// <summary>
        /// Kunde
        /// </summary>
        private Kunde kundeControl;
        /// <summary>
        /// Gibt an, ob die Standardproduktnamen verwendet werden sollen
        /// </summary>
        private bool useDefaultProductname;
        /// <summary>
        /// Konstruktor
        /// </summary>
        public UCEntgeldtumwandlung()
            : base()
        {
            this.InitializeComponent();
            this.ucVorschlag1.updateGUI += new UIBasisControl.UpdateGUI(this.fillGUI);
            this.ucVorschlag2.updateGUI += new UIBasisControl.UpdateGUI(this.fillGUI);
            this.ucVorschlag3.updateGUI += new UIBasisControl.UpdateGUI(this.fillGUI);
        }

        /// <summary>
        /// Initialisiert die Anzeige
        /// </summary>
        /// <param name="vipa1">Person</param>
        /// <param name="baseController1">Controller der Eingabemaske</param>
        /// <param name="kunde1">Kunde</param>
        /// <param name="useDefaultProductname1">Gibt an, ob die Standardproduktnamen verwendet werden sollen</param>
        /// <param name="bAVWegEditable">Gibt an, ob der bAV-Weg bearbeitbar ist</param>
        /// <param name="anzahlVorschlaegeEditable">Gibt an, ob die Anzahl der Vorschläge bearbeitbar ist</param>
        public void setData(VIPA vipa1, IController baseController1, Kunde kunde1, bool useDefaultProductname1 = true, bool bAVWegEditable = true, bool anzahlVorschlaegeEditable = true)
        {
            this.vipa = vipa1;
            this.baseController = baseController1;
            this.useDefaultProductname = useDefaultProductname1;
            kundeControl = kunde1; 
            this.cbBAVWeg.Enabled = bAVWegEditable;
            this.cbVorschlaege.Enabled = anzahlVorschlaegeEditable;

            fillGUI();
        }
       
        /// <summary>
        /// Anzeige initialisieren
        /// </summary>
        public override void fillGUI()
        {
            // fillGUI is reached again while it runs: setting combo values, checkboxes and the
            // currency input raises their change handlers, which call fillGUI themselves. The flag
            // makes those nested calls return at once, so the form is filled only by the outer
            // call.
            if (updating)
            {
                return;
            }

            // The flag must be cleared at the end; an exception thrown before that leaves it set,
            // and every later fillGUI and every guarded handler then does nothing.
            updating = true;

            // The scenario is fetched again on every fill, so a scenario replaced on the customer
            // is picked up; the handlers use the copy stored here.
            szenario = (BAVGRSzenario2)kundeControl.getSzenario();

            // The list is rebuilt from scratch each time, so ways switched off in the
            // configuration drop out and no entry appears twice.
            bindingAuswahlDurchfuehrungsweg.Clear();

            // Auswahl des bAV-Produkts
            fillDurchfuehrungsweg(Rententyp.Direktversicherung);
            fillDurchfuehrungsweg(Rententyp.SteuerlicheDirektversicherung);
            fillDurchfuehrungsweg(Rententyp.Pensionsfonds);
            fillDurchfuehrungsweg(Rententyp.Versorgungswerk);
            fillDurchfuehrungsweg(Rententyp.Basisrente);

            // The combo's value member is the enum key, so this selects the entry whose key equals
            // the chosen way; a way not in the list leaves no matching entry.
            cbBAVWeg.Value = szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1();

            // The model count runs 1 to 3 and the combo items hold "1", "2", "3", so index = count
            // - 1; a count of 2 selects index 1. A count outside 1..3 gives an index outside the
            // list.
            cbVorschlaege.SelectedIndex = szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() - 1;
            
            // This runs with updating set, so the ValueChanged handler's write-back and refill are
            // not guarded by the flag; its nested fillGUI returns early, but the value is still
            // written to the person's wage data.
            neVLErstbezug.Value = kundeControl.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeberErstbezug();
            
            // AG-Zuschuss ist nur bei Versorgungswerk und Basisrente nicht auswählbar
            bool zuschussMoeglich = szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() != Rententyp.Versorgungswerk && szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() != Rententyp.Basisrente;
            // The subsidy info button is hidden when way 1 is Versorgungswerk or Basisrente; it is
            // shown for all other ways.
            infoAGZuschuss.Visible = zuschussMoeglich;
            
            chkVLUmwandlung.Checked = szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().isVLUmwandlung();
            
            if (szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().isVLUmwandlung())
            {

                if (kundeControl.getPerson(vipa).getLohndaten().isBestehendeVL())
                {
                    // The investment option is offered only when VL conversion is on and the
                    // person already has VL.
                    this.panel1.Visible = true;
                }
                else
                {//da hier 2.te Eingabe
                    this.panel1.Visible = false;
                }
            }
            else
            {//da Eingabe 1
                panel1.Visible = false;
            }
            // In its place the first-time employer VL field is shown when VL conversion is on and
            // the person has no VL yet.
            panelVLErstbezug.Visible = szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().isVLUmwandlung() && !kundeControl.getPerson(vipa).getLohndaten().isBestehendeVL();

            chkInvestitionUmwandlungspotential.Checked = szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().isInvestitionErsparnisVL();
            
            // Proposal 1 is always filled; proposals 2 and 3 only when the count reaches them, and
            // hidden ones keep whatever data they last received.
            ucVorschlag1.setData(baseController, vipa, 1, kundeControl);

            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1)
            {
                ucVorschlag2.Visible = true;
                ucVorschlag2.setData(baseController, vipa, 2, kundeControl);
            }
            else
            {
                ucVorschlag2.Visible = false;
            }


            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2)
            {
                ucVorschlag3.Visible = true;
                ucVorschlag3.setData(baseController, vipa, 3, kundeControl);
            }
            else
            {
                ucVorschlag3.Visible = false;
            }

            // The result view is filled last, after all proposals, so it reflects this pass's
            // settings.
            ucEntgeldtumwandlungErgebnis1.setData(kundeControl, vipa);

            updating = false;
        }

        /// <summary>
        /// Füllt die Methode zur bAV-Durchführung.
        /// </summary>
        /// <param name="rententyp">rententyp</param>
        private void fillDurchfuehrungsweg(Rententyp rententyp)
        {
            // Only ways the configuration marks as supported become selectable.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getSupported(rententyp))
            {
                // Geänderter Zugriff wegen uneindeutiger Keys
                if (this.useDefaultProductname)
                {
                    bindingAuswahlDurchfuehrungsweg.Add(new KeyValuePair<Enum, string>(rententyp, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(rententyp)));
                }
                else
                {
                    bindingAuswahlDurchfuehrungsweg.Add(new KeyValuePair<Enum, string>(rententyp, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.None, rententyp)));
                }
            }
        }

        /// <summary>
        /// Wird vom Ereignis ValueChanged im Control cbBAVWeg aufgerufen.
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">e</param>
        private void cbBAVWeg_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A null value occurs while the list is cleared and refilled, or when the text matches
            // no entry; the cast below would fail on it.
            if (updating || cbBAVWeg.Value == null)
            {
                return;
            }

            //1x Wert holen
            Rententyp durchfuehrungsVariante = (Rententyp)cbBAVWeg.Value;
 
            // Only the first way is changed here; the refill below recomputes the subsidy
            // visibility from it.
            szenario.getPersonBAVGR(vipa).setAusgewaehlterWeg1(durchfuehrungsVariante);

            if (this.baseController != null)
            {
                this.baseController.SetDataChanged(true);
            }

            // Listeners are notified before this control refills itself, so they see the new way
            // while the form still shows the old state.
            this.fireUpdateGUI();

            this.fillGUI();
        }

        /// <summary>
        /// Wird vom Ereignis CheckedChanged im Control chkInvestitionUmwandlungspotential aufgerufen.
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">e</param>
        private void chkInvestitionUmwandlungspotential_CheckedChanged(object sender, EventArgs e)
        {

            if (updating)
            {
                return;
            }

            //1x Wert holen
            szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().setInvestitionErsparnisVL(chkInvestitionUmwandlungspotential.Checked);

            this.fireUpdateGUI();
        }

        /// <summary>
        /// Wird vom Ereignis CheckedChanged im Control chkVLUmwandlung aufgerufen.
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">e</param>
        private void chkVLUmwandlung_CheckedChanged(object sender, EventArgs e)
        {

            if (updating)
            {
                return;
            }

            //1x Wert holen
            szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().setVLUmwandlung(chkVLUmwandlung.Checked);

            this.fireUpdateGUI();
        }

        /// <summary>
        /// Click auf den Arbeitgeberzuschuss
        /// </summary>
        /// <param name="sender">sender Objekt</param>
        /// <param name="e">e EventArgs</param>
        private void calcAGZuschuss_Click(object sender, EventArgs e)
        {
            // The dialog is modal; the update is raised only after it closes, whether or not
            // anything was entered.
            ErfassungAGZuschuss ac = new ErfassungAGZuschuss(this.vipa, kundeControl, 1);
            ac.ShowDialog();

            this.fireUpdateGUI();
        }

        /// <summary>
        /// Wird vom Ereignis ValueChanged im Control cbVorschlaege aufgerufen.
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">e</param>
        private void cbVorschlaege_SelectedIndexChanged(object sender, EventArgs e)
        {
            //1x Wert holen
            szenario.getPersonBAVGR(vipa).setAnzahlVorschlaege(Convert.ToInt32(cbVorschlaege.Value));

            // The refill runs first so the proposal panels match the new count before listeners
            // react.
            this.fillGUI();
            this.fireUpdateGUI();
        }

        #region info buttons click events

        /// <summary>
        /// Info zur Umwandlung von VL-Entgeld in bAV-Beitrag
        /// </summary>
        /// <param name="sender">Objekt</param>
        /// <param name="e">Argumente</param>
        private void infoUmwandlung_Click(object sender, EventArgs e)
        {
            string infoKey = "InfoBAVGRUmwandlungVLinBAV";
            openInfoBox(infoKey, "Umwandlung von VL in bAV", "Umwandlung von VL in bAV");
        }

        /// <summary>
        /// Info zur Verwendung der gewonnenen Ersparnis fuer Umwandlung von VL-Entgelt in bAV-Beitrag
        /// </summary>
        /// <param name="sender">Objekt</param>
        /// <param name="e">Argumente</param>
        private void infoInvest_Click(object sender, EventArgs e)
        {
            string infoKey = "InfoBAVGRInvestitionGewonneneErsparnis";
            openInfoBox(infoKey, "Investition der gewonnenen Ersparnis", "Investition der gewonnenen Ersparnis");
        }

        /// <summary>
        /// Erstbezugsbeitrag hat sich geändert
        /// </summary>
        /// <param name="sender">Objekt</param>
        /// <param name="e">Argumente</param>
        private void neVLErstbezug_ValueChanged(object sender, EventArgs e)
        {
            // This handler has no updating check, so it also writes back the value while fillGUI
            // is setting it.
            kundeControl.getPerson(vipa).getLohndaten().setVLBeitragArbeitgeberErstbezug(neVLErstbezug.Value);
            fillGUI();

            this.fireUpdateGUI();
        }

        /// <summary>
        /// Info zum Arbeitgeberzuschuss bei Erstbezug
        /// </summary>
        /// <param name="sender">Objekt</param>
        /// <param name="e">Argumente</param>
        private void infoErstbezug_Click(object sender, EventArgs e)
        {
            string infoKey = "InfoEmpfehlungErstbezugVL";
            openInfoBox(infoKey, "AG-Zuschuss VL (Erstbezug)", "AG-Zuschuss VL (Erstbezug)");
        }

        /// <summary>
        /// Info zum Arbeitgeberzuschuss Erstellen/ Neuabschluss lt. Empfehlung
        /// </summary>
        /// <param name="sender">Objekt</param>
        /// <param name="e">Argumente</param>
        private void infoAGZuschuss_Click(object sender, EventArgs e)
        {
            string infoKey = "InfoArbeitgeberzuschussbAV363";
            openInfoBox(infoKey, "Arbeitgeber-Zuschuss", "Arbeitgeber-Zuschuss");
        }

        #endregion
    }
}
