/*
 * Edits the two salary-conversion routes of one person's pension scenario and keeps the form and
 * the model in step. setData stores the customer, person key and controller, then calls fillGUI.
 * fillGUI fetches the scenario, fills route 1, passes route 1's calculated output to route 2, and
 * hands the same customer to the embedded result control. Each event handler writes the edited
 * value into the person's BAV proposal or BAV data, may raise the changed flags, and calls the
 * inherited fireUpdateGUI. The updating flag is shared by all of these, so values that fillGUI
 * sets are not written back as user edits.
 */
using System;
using System.Collections.Generic;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Common_UI.Util;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_UI.BAVGR2.ApplicationFrames;
using System.Windows.Forms;
using Common_UI.Application.Interfaces;
using Common_Core.Model.Adapter.BAV.Output;
using Common_UI.ApplicationImplementation.Base;

namespace Tool_UI.BAVGR2.CustomControls {

    /// <summary>
    /// Screen for two salary-conversion pension routes ("Weg" 1 and 2). It reads from and writes to
    /// the scenario of the customer passed to setData, and shows the calculated result in the
    /// embedded result control.
    /// </summary>
    public class UCEntgeldtumwandlung2 : UIBasisControl {

        /// <summary>
        /// Set while fillGUI copies model values into the controls. Setting a control value fires
        /// its change handler, and the guarded handlers return early instead of writing those
        /// values back or starting another refresh.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Passed unchanged to every getPersonBAVGR, getPerson and berechneBAV call, so it selects
        /// whose data is shown and edited.
        /// </summary>
        private VIPA vipa;
        /// <summary>
        /// Reassigned at the start of each fillGUI from kundeControl. Handlers reach the person
        /// data through this cached reference, and it is null until the first fillGUI.
        /// </summary>
        private BAVGRSzenario2 szenario;
        /// <summary>
        /// Optional. Every use is null-checked, so the control also works with no controller, and
        /// then no data-changed flag is raised.
        /// </summary>
        private IController baseController;
        /// <summary>
        /// The customer whose scenario and person data are read and written. setData fills it with
        /// the passed customer or, if that is null, the inherited Kunde.
        /// </summary>
        private Kunde kundeControl;
        /// <summary>
        /// Chooses the label source for route entries in fillDurchfuehrungsweg: the configured
        /// default product name when true, otherwise the configured text for ProduktVariante.BAV.
        /// </summary>
        private bool useDefaultProductname;

        /// <summary>
        /// Owns both binding sources, because they are created with this container. Dispose
        /// releases it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private UltraLabel label3;
        private UltraComboEditor cbBAVWeg1;
        private UltraGroupBox grpNeueBAV;
        private UltraCheckEditor chkVLUmwandlung;
        private UltraLabel label2;
        /// <summary>
        /// Item list behind cbBAVWeg1. Items are KeyValuePair&lt;Enum, String&gt;, and the combo's
        /// ValueMember "Key" and DisplayMember "Value" make the route type its Value and the text
        /// its display.
        /// </summary>
        protected BindingSource bindingAuswahlDurchfuehrungsweg1;
        private CalcButton calcAGZuschuss1;
        private InfoButton infoUmwandlung;
        private UltraLabel label4;
        private UCEntgeldtumwandlungErgebnis ucEntgeldtumwandlungErgebnis1;
        private UltraPanel panel1;
        private InfoButton infoInvest;
        private UltraLabel label5;
        private UltraCheckEditor chkInvestitionUmwandlungspotential;
        private InfoButton infoBeitragsvorgabe1;
        /// <summary>
        /// Gets its DataSource in the constructor, not in InitializeComponent, so it has no entries
        /// until the constructor's list is assigned.
        /// </summary>
        private UltraComboEditor cbEntgeldumwandlung1;
        /// <summary>
        /// One amount field whose meaning follows the route-1 contribution type: gross, net or
        /// total contribution.
        /// </summary>
        private CurrencyInput neEntgeltumwandlungVorgegeben1;
        private UltraGroupBox groupBox1;
        private InfoButton infoBeitragsvorgabe2;
        private UltraComboEditor cbEntgeldumwandlung2;
        private CurrencyInput neEntgeltumwandlungVorgegeben2;
        private UltraComboEditor cbBAVWeg2;
        private UltraLabel label8;
        /// <summary>
        /// Item list behind cbBAVWeg2. It is built the same way as the route-1 list but is cleared
        /// and refilled on its own.
        /// </summary>
        protected BindingSource bindingAuswahlDurchfuehrungsweg2;
        /// <summary>
        /// Its checked state is the inverse of the model's isUseAGZuschuss2 flag.
        /// </summary>
        private UltraCheckEditor chkAGZuschussIdentisch;
        private UltraPanel pnlAGZuschuss2;
        private CalcButton calcAGZuschuss2;
        private UltraLabel label1;
        /// <summary>
        /// Sits at the same location as panel1. The visibility rules in fillWeg1 show at most one
        /// of the two at a time.
        /// </summary>
        private UltraPanel panelVLErstbezug;
        private UltraLabel labelErstbezugVL;
        private InfoButton infoErstbezug;
        private CurrencyInput neVLErstbezug;
        private InfoButton infoAGZuschuss1;
        private InfoButton infoAGZuschuss2;

        /// <summary>
        /// Builds the contribution-type choices once. Each entry maps a Beitragsvorgabe value to
        /// its label, so the combo's Value is the enum, not the text.
        /// </summary>
        public UCEntgeldtumwandlung2() {
            // Must run first, because it creates the combo editors that receive their data sources
            // below.
            InitializeComponent();

            //Variante Brutto/Netto
            IListJN<KeyValuePairJN<Enum, String>> displayListBrutto = new ListJN<KeyValuePairJN<Enum, String>>();
            // Each combo gets its own list instance. WinForms keys currency managers by data
            // source, so if both combos shared one list, picking an entry in one would move the
            // selection in the other.
            IListJN<KeyValuePairJN<Enum, String>> displayListNetto = new ListJN<KeyValuePairJN<Enum, String>>();
            // Enum values with no case below are left out of both lists.
            foreach (Enum val in EnumUtilsJN.getEnumValues(typeof(Beitragsvorgabe))) {
                // Each value from EnumUtilsJN is cast back so the switch can match the known
                // contribution types.
                Beitragsvorgabe beitragsvorgabe = (Beitragsvorgabe) val;
                switch (beitragsvorgabe) {
                    case Beitragsvorgabe.BRUTTO:
                        displayListBrutto.add(new KeyValuePairJN<Enum, String>(Beitragsvorgabe.BRUTTO, "Bruttoumwandlung p.M."));
                        displayListNetto.add(new KeyValuePairJN<Enum, String>(Beitragsvorgabe.BRUTTO, "Bruttoumwandlung p.M."));
                        break;
                    case Beitragsvorgabe.NETTO:
                        displayListBrutto.add(new KeyValuePairJN<Enum, String>(Beitragsvorgabe.NETTO, "Nettoumwandlung p.M."));
                        displayListNetto.add(new KeyValuePairJN<Enum, String>(Beitragsvorgabe.NETTO, "Nettoumwandlung p.M."));
                        break;
                    case Beitragsvorgabe.MAXIMAL:
                        displayListBrutto.add(new KeyValuePairJN<Enum, String>(Beitragsvorgabe.MAXIMAL, "förderopt. Umwandlung p.M."));
                        displayListNetto.add(new KeyValuePairJN<Enum, String>(Beitragsvorgabe.MAXIMAL, "förderopt. Umwandlung p.M."));
                        break;
                    case Beitragsvorgabe.GESAMTBEITRAG:
                        displayListBrutto.add(new KeyValuePairJN<Enum, String>(Beitragsvorgabe.GESAMTBEITRAG, "Gesamtbeitrag p.M."));
                        displayListNetto.add(new KeyValuePairJN<Enum, String>(Beitragsvorgabe.GESAMTBEITRAG, "Gesamtbeitrag p.M."));
                        break;
                }
            }
            // Assigning a DataSource can fire ValueChanged. The handler for that event returns
            // early while szenario is still null.
            cbEntgeldumwandlung1.DataSource = displayListBrutto;
            cbEntgeldumwandlung2.DataSource = displayListNetto;
        }

        /// <summary>
        /// Must be called before the control is used, because szenario, vipa and kundeControl stay
        /// null until then. If kunde1 is null, the inherited Kunde is used.
        /// </summary>
        public void setData(VIPA vipa1, IController baseController1, Kunde kunde1 = null, bool useDefaultProductname1 = true, bool bAVWegEditable = true) {
            // Stores the context first, because fillGUI and every handler depend on these fields.
            this.vipa = vipa1;
            this.baseController = baseController1;
            this.useDefaultProductname = useDefaultProductname1;
            if (kunde1 != null) {
                this.kundeControl = kunde1;
            } else {
                kundeControl = Kunde;
            }
            // Disabling the route combos only blocks user choice. fillWeg1 and fillWeg2 still set
            // their Value on each refresh.
            cbBAVWeg1.Enabled = bAVWegEditable;
            cbBAVWeg2.Enabled = bAVWegEditable;
            // Loads the model into the controls at once, so the screen reflects the customer right
            // after setData.
            fillGUI();
        }

        /// <summary>
        /// Reentrant calls return at once, so handlers that call fillGUI while a refresh is running
        /// do nothing more.
        /// </summary>
        public override void fillGUI() {
            if (updating) {
                return;
            }
            updating = true;
            // The scenario returned by the customer is cast to BAVGRSzenario2. Any other scenario
            // type raises an InvalidCastException here, before any control is touched.
            szenario = (BAVGRSzenario2) kundeControl.getSzenario();
            // Fetched once and shared by both fill methods, so both routes read the same person
            // entry.
            PersonBAVGR personBavgr = szenario.getPersonBAVGR(this.vipa);
            // Route 1 is filled first. Its calculated result is passed to route 2, whose maximum
            // depends on what route 1 already uses.
            IOutputBAV outputBav1 = fillWeg1(personBavgr);
            fillWeg2(personBavgr, outputBav1);
            // The result control gets the same customer and person key, so it shows figures for
            // the values just loaded.
            ucEntgeldtumwandlungErgebnis1.setData(kundeControl, vipa);
            updating = false;
        }

        /// <summary>
        /// Loads route 1 into the controls and returns the calculation for route 1, which the
        /// caller needs for route 2.
        /// </summary>
        private IOutputBAV fillWeg1(PersonBAVGR personBavgr) {

            IOutputBAV outputBav = new OutputBAV();
            // Computed before the contribution type is checked, because the MAXIMAL case shows
            // this calculated gross conversion instead of a stored value.
            outputBav = szenario.berechneBAV(kundeControl, vipa, 1, null, false); //es wird die Bruttoumwandlung von Weg 1 bestimmt

            // Route 1's stored proposal. Its contribution type is nullable, and a null type
            // matches no case in the switch below.
            BAVVorschlag bavVorschlag = personBavgr.getBAVVorschlag(1);
            Beitragsvorgabe? beitragsvorgabe = bavVorschlag.getBeitragsvorgabe();

            // Holds route 1's VL flags, which drive the checkboxes and the two VL panels.
            BAVDaten bavDaten = szenario.getPersonBAVGR(vipa).getBAVDatenWeg1();

            // The choice list is rebuilt on every refresh. The combo value is set only after
            // refilling, so the stored route can be matched against the new entries.
            bindingAuswahlDurchfuehrungsweg1.Clear();
            fillDurchfuehrungsweg(Rententyp.DV, 1);
            fillDurchfuehrungsweg(Rententyp.BAV_20_DR, 1);
            fillDurchfuehrungsweg(Rententyp.BAV_40_DR, 1);
            fillDurchfuehrungsweg(Rententyp.BV_WEITERVERSICHERUNG, 1);
            fillDurchfuehrungsweg(Rententyp.BV_AUSFINANZIERUNG, 1);

            // Set while updating is true, so cbBAVWeg1_SelectedIndexChanged ignores this
            // programmatic change.
            cbBAVWeg1.Value = szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1();
            // The subsidy info button is hidden for the two BV route types and shown for every
            // other route.
            bool infoAGZuschussVisible = 
                (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() != Rententyp.BV_WEITERVERSICHERUNG && 
                szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() != Rententyp.BV_AUSFINANZIERUNG);
            infoAGZuschuss1.Visible = infoAGZuschussVisible;
            chkVLUmwandlung.Checked = bavDaten.isVLUmwandlung();
            // Setting this value can raise ValueChanged. That handler has no updating check, so it
            // writes the same amount back to the wage data and calls fireUpdateGUI. Its nested
            // fillGUI call returns at once.
            neVLErstbezug.Value = kundeControl.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeberErstbezug();
            
            // The savings-investment option applies only when VL conversion is on and the person
            // already has VL. In every other case it is hidden.
            if (bavDaten.isVLUmwandlung()) {
                if (kundeControl.getPerson(vipa).getLohndaten().isBestehendeVL()) {
                    panel1.Visible = true;
                } else {
                    panel1.Visible = false;
                }
            } else {
                panel1.Visible = false;
            }
            // In its place the first-time employer VL field is shown when VL conversion is on and
            // the person has no VL yet.
            panelVLErstbezug.Visible = bavDaten.isVLUmwandlung() && !kundeControl.getPerson(vipa).getLohndaten().isBestehendeVL();
            chkInvestitionUmwandlungspotential.Checked = bavDaten.isInvestitionErsparnisVL();
            // The combo's ValueMember is the enum key, so the nullable enum selects the matching
            // entry.
            cbEntgeldumwandlung1.Value = beitragsvorgabe;
            // Example: with NETTO and a stored net contribution of 100, the field shows 100. With
            // a null type no case matches, so the field keeps its previous value.
            switch (beitragsvorgabe) {
                case Beitragsvorgabe.BRUTTO:
                    neEntgeltumwandlungVorgegeben1.Value = bavVorschlag.getBruttoumwandlung();
                    break;
                case Beitragsvorgabe.MAXIMAL:
                    neEntgeltumwandlungVorgegeben1.Value = outputBav.getBruttoumwandlung();
                    break;
                case Beitragsvorgabe.GESAMTBEITRAG:
                    neEntgeltumwandlungVorgegeben1.Value = bavVorschlag.getProduktbeitrag();
                    break;
                case Beitragsvorgabe.NETTO:
                    neEntgeltumwandlungVorgegeben1.Value = bavVorschlag.getNettobeitrag();
                    break;
            }
            // In MAXIMAL mode the amount is calculated, so the field is read-only and is skipped
            // by Tab. The other modes accept input.
            neEntgeltumwandlungVorgegeben1.ReadOnly = (beitragsvorgabe == Beitragsvorgabe.MAXIMAL) && beitragsvorgabe != null;
            neEntgeltumwandlungVorgegeben1.TabStop = !neEntgeltumwandlungVorgegeben1.ReadOnly;
            // Returned so that fillGUI can pass route 1's calculated result into route 2's MAXIMAL
            // calculation.
            return outputBav;
        }

        /// <summary>
        /// Loads route 2. outputBav is route 1's result, used as the starting point of the MAXIMAL
        /// calculation.
        /// </summary>
        private void fillWeg2(PersonBAVGR personBavgr, IOutputBAV outputBav) {
            BAVVorschlag bavVorschlag2 = personBavgr.getBAVVorschlag(2);
            Beitragsvorgabe? beitragsvorgabe2 = bavVorschlag2.getBeitragsvorgabe();

            // Cleared and refilled on every refresh for the same reason as route 1's list: the
            // stored route is matched against fresh entries.
            bindingAuswahlDurchfuehrungsweg2.Clear();
            fillDurchfuehrungsweg(Rententyp.DV, 2);
            fillDurchfuehrungsweg(Rententyp.BAV_20_DR, 2);
            fillDurchfuehrungsweg(Rententyp.BAV_40_DR, 2);
            fillDurchfuehrungsweg(Rententyp.BV_WEITERVERSICHERUNG, 2);
            fillDurchfuehrungsweg(Rententyp.BV_AUSFINANZIERUNG, 2);

            cbBAVWeg2.Value = szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg2();
            // Set while updating is true, so cbEntgeldumwandlung2's handler does not store it
            // back.
            cbEntgeldumwandlung2.Value = beitragsvorgabe2;
            switch (beitragsvorgabe2) {
                case Beitragsvorgabe.BRUTTO:
                    neEntgeltumwandlungVorgegeben2.Value = bavVorschlag2.getBruttoumwandlung();
                    break;
                case Beitragsvorgabe.MAXIMAL:
                    // hier wird ein neues BAV-Objekt erzeugt, die man in der Berechnung im maximalen Fall anpassen kann.
                    IOutputBAV outputBavTemp = szenario.berechneBAV(kundeControl, vipa, 2, outputBav, false);
                    neEntgeltumwandlungVorgegeben2.Value = outputBavTemp.getBruttoumwandlung();
                    break;
                case Beitragsvorgabe.GESAMTBEITRAG:
                    neEntgeltumwandlungVorgegeben2.Value = bavVorschlag2.getProduktbeitrag();
                    break;
                case Beitragsvorgabe.NETTO:
                    neEntgeltumwandlungVorgegeben2.Value = bavVorschlag2.getNettobeitrag();
                    break;
            }
            // Same rule as route 1: the info button is hidden only for the two BV route types.
            bool infoAGZuschussVisible =
                (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg2() != Rententyp.BV_WEITERVERSICHERUNG &&
                szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg2() != Rententyp.BV_AUSFINANZIERUNG);
            infoAGZuschuss2.Visible = infoAGZuschussVisible;
            
            neEntgeltumwandlungVorgegeben2.ReadOnly = (beitragsvorgabe2 == Beitragsvorgabe.MAXIMAL) && beitragsvorgabe2 != null;
            neEntgeltumwandlungVorgegeben2.TabStop = !neEntgeltumwandlungVorgegeben2.ReadOnly;
            // The checkbox is the inverse of the model flag. Checked means route 2 uses the same
            // employer subsidy as route 1, so its own subsidy panel is hidden.
            chkAGZuschussIdentisch.Checked = !szenario.getPersonBAVGR(vipa).isUseAGZuschuss2();
            // Route 2's own subsidy controls appear only when the model flag is set, which means
            // the checkbox is unchecked.
            pnlAGZuschuss2.Visible = szenario.getPersonBAVGR(vipa).isUseAGZuschuss2();
        }

        /// <summary>
        /// Adds a route type to the choice list of route 1 or route 2, but only if the
        /// configuration marks it as supported. Any weg other than 1 or 2 adds nothing. Call order
        /// sets the order of the entries.
        /// </summary>
        private void fillDurchfuehrungsweg(Rententyp rententyp, int weg) {

            // Unsupported route types are skipped entirely, so the number and order of entries
            // follow the configuration.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getSupported(rententyp)) {
                switch (weg) {
                    case 1:
                        // Both branches add the same key. Only the label text differs, depending
                        // on useDefaultProductname.
                        if (useDefaultProductname) {
                            bindingAuswahlDurchfuehrungsweg1.Add(new KeyValuePair<Enum, String>(rententyp, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(rententyp)));
                        } else {
                            bindingAuswahlDurchfuehrungsweg1.Add(new KeyValuePair<Enum, String>(rententyp, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.BAV, rententyp)));
                        }
                        break;
                    case 2:
                        if (useDefaultProductname) {
                            bindingAuswahlDurchfuehrungsweg2.Add(new KeyValuePair<Enum, String>(rententyp, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(rententyp)));
                        } else {
                            bindingAuswahlDurchfuehrungsweg2.Add(new KeyValuePair<Enum, String>(rententyp, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.BAV, rententyp)));
                        }
                        break;
                }
            }
        }

        /// <summary>
        /// Value is null while the list is cleared and refilled, so that case is ignored along with
        /// programmatic updates.
        /// </summary>
        private void cbBAVWeg1_SelectedIndexChanged(object sender, System.EventArgs e) {
            if (updating || cbBAVWeg1.Value == null) {
                return;
            }
            // Value holds the entry's Key, the Rententyp stored as Enum, so it is unboxed back to
            // the route type.
            Rententyp rententyp = (Rententyp)cbBAVWeg1.Value;
            // Writes the choice straight into the person's scenario data, with no extra check.
            szenario.getPersonBAVGR(vipa).setAusgewaehlterWeg1(rententyp);
            if (baseController != null) {
                baseController.SetDataChanged(true);
            } 
            // Other views are notified first, then this screen refills, because the route choice
            // changes the list entries, visibility and calculated amounts.
            fireUpdateGUI();
            fillGUI();
        }

        /// <summary>
        /// Stores the investment flag on route 1's BAV data and notifies other views. This handler
        /// itself does not call fillGUI.
        /// </summary>
        private void chkInvestitionUmwandlungspotential_CheckedChanged(object sender, System.EventArgs e) {
            if (updating) {
                return;
            }
            szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().setInvestitionErsparnisVL(chkInvestitionUmwandlungspotential.Checked);
            fireUpdateGUI();
        }

        /// <summary>
        /// Stores VL conversion on route 1's data. This handler does not call fillGUI, so the two
        /// VL panels change visibility only on a later refresh.
        /// </summary>
        private void chkVLUmwandlung_CheckedChanged(object sender, System.EventArgs e) {
            if (updating) {
                return;
            }
            szenario.getPersonBAVGR(vipa).getBAVDatenWeg1().setVLUmwandlung(chkVLUmwandlung.Checked);
            fireUpdateGUI();
        }

        /// <summary>
        /// Opens the subsidy entry dialog for route 1 modally. fireUpdateGUI runs after it closes,
        /// whatever the dialog result.
        /// </summary>
        private void calcAGZuschuss1_Click(object sender, System.EventArgs e) {
            ErfassungAGZuschuss formAGZuschuss = new ErfassungAGZuschuss(vipa, kundeControl, 1);
            formAGZuschuss.ShowDialog();
            fireUpdateGUI();
        }

        private void infoUmwandlung_Click(object sender, System.EventArgs e) {
            // Each info button passes a fixed key and two title strings to the inherited
            // openInfoBox.
            openInfoBox(@"InfoBAVGRUmwandlungVLinBAV", @"Umwandlung von VL in bAV", @"Umwandlung von VL in bAV");
        }

        private void infoInvest_Click(object sender, System.EventArgs e) {
            openInfoBox(@"InfoBAVGRInvestitionGewonneneErsparnis", @"Investition der gewonnenen Ersparnis", @"Investition der gewonnenen Ersparnis");
        }

        /// <summary>
        /// Runs on leaving the field. The entered amount is stored under the meaning of the current
        /// contribution type, and BRUTTO and MAXIMAL both store it as gross conversion.
        /// </summary>
        private void neEntgeltumwandlungVorgegeben1_Validated(object sender, System.EventArgs e) {
            BAVVorschlag bavVorschlag = szenario.getPersonBAVGR(vipa).getBAVVorschlag(1);
            // Captured before the write below, because it is the baseline for the changed-defaults
            // check.
            decimal oldBruttoumwandlung = bavVorschlag.getBruttoumwandlung();
            // A null contribution type also falls into default, so the amount is stored as gross
            // conversion.
            switch (bavVorschlag.getBeitragsvorgabe()) {
                case Beitragsvorgabe.NETTO:
                    bavVorschlag.setNettoumwandlung(neEntgeltumwandlungVorgegeben1.Value);
                    break;
                case Beitragsvorgabe.GESAMTBEITRAG:
                    bavVorschlag.setProduktbeitrag(neEntgeltumwandlungVorgegeben1.Value);
                    break;
                default:
                    bavVorschlag.setBruttoumwandlung(neEntgeltumwandlungVorgegeben1.Value);
                    break;
            };
            // The over-limit warning applies only to the DV and BAV_DR route types. The other
            // types store the value without checking it.
            if (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.DV || szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.BAV_20_DR || szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.BAV_40_DR) {
                // Calculates route 1 with the amount just stored, which gives the gross conversion
                // to compare against the maximum.
                IOutputBAV outputBavOrigin = szenario.berechneBAV(kundeControl, vipa, 1, null, false);
                // The last argument asks for the maximum subsidised conversion. A warning is shown
                // when the entered gross conversion exceeds it, for example 300 entered against a
                // maximum of 250. The value is kept either way.
                IOutputBAV outputBavMax = szenario.berechneBAV(kundeControl, vipa, 1, null, true);
                // Example: if the maximum is 250 and the entered gross conversion is 250, no
                // warning appears, because only a strictly larger value triggers it.
                if (outputBavMax.getBruttoumwandlung() < outputBavOrigin.getBruttoumwandlung()) {
                    new CustomMessageBox("Bitte beachten Sie, dass die eingegebene Bruttoumwandlungshöhe über der (verbleibenden) maximal förderbaren Bruttoumwandlungshöhe (" + outputBavMax.getBruttoumwandlung().ToString("C2") + ") liegt.", "Hinweis").ShowDialog();
                }
            }
            // Marks defaults as changed only when the entered value differs from the gross
            // conversion stored before the edit.
            if (oldBruttoumwandlung != neEntgeltumwandlungVorgegeben1.Value) {
                szenario.getPersonBAVGR(vipa).setDefaultsChanged(true);
                if (baseController != null) {
                    baseController.SetDataChanged(true);
                }
            }
            // Runs on every validation, even when nothing changed and no flag was set.
            fireUpdateGUI();
        }

        /// <summary>
        /// Guarded by szenario and the updating flag. Before setData has run, szenario is null, so the ValueChanged
        /// fired by the constructor's DataSource assignment is ignored.
        /// </summary>
        private void cbEntgeldumwandlung1_SelectedIndexChanged(object sender, System.EventArgs e) {
            if (updating || szenario == null) {
                return;
            }
            // The old type is read back after setting so that only a real change of type marks the
            // defaults as changed. The data-changed flag is set in either case.
            Beitragsvorgabe? beitragsvorgabeOld = szenario.getPersonBAVGR(vipa).getBAVVorschlag(1).getBeitragsvorgabe();
            // The combo value is cast to the nullable enum. A null selection stores null as the
            // contribution type.
            szenario.getPersonBAVGR(vipa).getBAVVorschlag(1).setBeitragsvorgabe((Beitragsvorgabe?)cbEntgeldumwandlung1.Value);
            Beitragsvorgabe? beitragsvorgabeNew = szenario.getPersonBAVGR(vipa).getBAVVorschlag(1).getBeitragsvorgabe();
            // Example: switching from BRUTTO to NETTO marks the defaults as changed, but picking
            // BRUTTO again while BRUTTO is stored does not.
            if (beitragsvorgabeOld != beitragsvorgabeNew) {
                szenario.getPersonBAVGR(vipa).setDefaultsChanged(true);
            }
            if (baseController != null) {
                baseController.SetDataChanged(true);
            }
            // This handler does not call fillGUI, so the amount field and its read-only state are
            // not reloaded here.
            fireUpdateGUI();
        }

        private void cbBAVWeg2_SelectedIndexChanged(object sender, System.EventArgs e) {
            if (updating || cbBAVWeg2.Value == null) {
                return;
            }
            // Same unboxing as route 1: Value is the Rententyp key of the selected entry.
            Rententyp rententyp = (Rententyp)cbBAVWeg2.Value;
            szenario.getPersonBAVGR(vipa).setAusgewaehlterWeg2(rententyp);
            if (baseController != null) {
                baseController.SetDataChanged(true);
            }
            fireUpdateGUI();
            // Reloads both routes, so route 2's entries, amounts and info button follow the new
            // route type.
            fillGUI();
        }

        private void cbEntgeldumwandlung2_SelectedIndexChanged(object sender, System.EventArgs e) {
            if (updating || szenario == null) {
                return;
            }
            // Mirrors the route-1 handler, but reads and writes proposal 2.
            Beitragsvorgabe? beitragsvorgabeOld = szenario.getPersonBAVGR(vipa).getBAVVorschlag(2).getBeitragsvorgabe();
            szenario.getPersonBAVGR(vipa).getBAVVorschlag(2).setBeitragsvorgabe((Beitragsvorgabe?)cbEntgeldumwandlung2.Value);
            Beitragsvorgabe? beitragsvorgabeNew = szenario.getPersonBAVGR(vipa).getBAVVorschlag(2).getBeitragsvorgabe();
            if (beitragsvorgabeOld != beitragsvorgabeNew) {
                szenario.getPersonBAVGR(vipa).setDefaultsChanged(true);
            }
            if (baseController != null) {
                baseController.SetDataChanged(true);
            }
            fireUpdateGUI();
        }

        private void neEntgeltumwandlungVorgegeben2_Validated(object sender, System.EventArgs e) {
            BAVVorschlag bavVorschlag2 = szenario.getPersonBAVGR(vipa).getBAVVorschlag(2);
            // Route 2's baseline for the changed-defaults check, captured before the entered value
            // overwrites it.
            decimal oldBruttoumwandlung = bavVorschlag2.getBruttoumwandlung();
            // As with route 1, a null type falls into default and the amount is stored as gross
            // conversion.
            switch (bavVorschlag2.getBeitragsvorgabe()) {
                case Beitragsvorgabe.NETTO:
                    bavVorschlag2.setNettoumwandlung(neEntgeltumwandlungVorgegeben2.Value);
                    break;
                case Beitragsvorgabe.GESAMTBEITRAG:
                    bavVorschlag2.setProduktbeitrag(neEntgeltumwandlungVorgegeben2.Value);
                    break;
                default:
                    bavVorschlag2.setBruttoumwandlung(neEntgeltumwandlungVorgegeben2.Value);
                    break;
            };
            // Route 1 is recalculated first, because route 2's remaining maximum is measured
            // against route 1's current use.
            if (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg2() == Rententyp.DV || szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg2() == Rententyp.BAV_20_DR || szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg2() == Rententyp.BAV_40_DR) {
                // Route 1 is calculated here without the maximum flag, so the limit for route 2 is
                // what remains after route 1 as entered.
                IOutputBAV outputBav = szenario.berechneBAV(kundeControl, vipa, 1, null, false);
                IOutputBAV outputBavOrigin2 = szenario.berechneBAV(kundeControl, vipa, 2, outputBav, false); //normale Umwandlung Weg2
                IOutputBAV outputBavMax2 = szenario.berechneBAV(kundeControl, vipa, 2, outputBav, true); //Umwandlung Weg2 auf Maximalgrenze
                // Example: a remaining maximum of 150 against an entered 200 shows the warning
                // with 150 formatted as currency. The entered value is kept.
                if (outputBavMax2.getBruttoumwandlung() < outputBavOrigin2.getBruttoumwandlung()) {
                    new CustomMessageBox("Bitte beachten Sie, dass die eingegebene Bruttoumwandlungshöhe über der (verbleibenden) maximal förderbaren Bruttoumwandlungshöhe (" + outputBavMax2.getBruttoumwandlung().ToString("C2") + ") liegt.", "Hinweis").ShowDialog();
                }
            }
            // Compares against route 2's own previous gross conversion, not route 1's.
            if (oldBruttoumwandlung != neEntgeltumwandlungVorgegeben2.Value) {
                szenario.getPersonBAVGR(vipa).setDefaultsChanged(true);
                if (baseController != null) {
                    baseController.SetDataChanged(true);
                }
            }
            fireUpdateGUI();
        }

        /// <summary>
        /// Shared by both contribution-type info buttons, so both open the same info box.
        /// </summary>
        private void infoBeitragsvorgabe_Click(object sender, System.EventArgs e) {
            openInfoBox(@"InfoBAVGREmpfehlungUmwandlungsvorgabe", @"Umwandlungsvorgabe", @"Umwandlungsvorgabe");
        }

        /// <summary>
        /// Checked means identical to route 1, so the model flag for a separate route-2 subsidy is
        /// the inverse.
        /// </summary>
        private void chkAGZuschussIdentisch_CheckedChanged(object sender, System.EventArgs e) {
            // Has no updating check, so it also runs when fillWeg2 sets Checked. It then writes
            // back the inverted value that fillWeg2 just read.
            szenario.getPersonBAVGR(vipa).setUseAGZuschuss2(!chkAGZuschussIdentisch.Checked);
            fireUpdateGUI();
        }

        private void calcAGZuschuss2_Click(object sender, System.EventArgs e) {
            // The same dialog as route 1, opened with route 2 as its route argument.
            ErfassungAGZuschuss formAGZuschuss = new ErfassungAGZuschuss(vipa, kundeControl, 2);
            formAGZuschuss.ShowDialog();
            fireUpdateGUI();
        }

        /// <summary>
        /// Stores the first-time employer VL subsidy in the person's wage data, then refreshes.
        /// When fillGUI itself sets this field, the nested fillGUI call returns at once because of
        /// the updating flag.
        /// </summary>
        private void neVLErstbezug_ValueChanged(object sender, System.EventArgs e) {
            // Stores the amount first, so that the refresh and notification below read the new
            // value.
            kundeControl.getPerson(vipa).getLohndaten().setVLBeitragArbeitgeberErstbezug(neVLErstbezug.Value);
            fillGUI();
            fireUpdateGUI();
        }

        private void infoErstbezug_Click(object sender, System.EventArgs e) {
            openInfoBox(@"InfoEmpfehlungErstbezugVL", @"AG-Zuschuss VL (Erstbezug)", @"AG-Zuschuss VL (Erstbezug)");
        }

        /// <summary>
        /// Used by route 1's subsidy info button. infoButton1_Click opens the same box for route 2.
        /// </summary>
        private void infoAGZuschuss_Click(object sender, System.EventArgs e) {
            openInfoBox(@"InfoArbeitgeberzuschussbAV363", @"Arbeitgeber-Zuschuss", @"Arbeitgeber-Zuschuss");
        }

        private void infoButton1_Click(object sender, System.EventArgs e) {
            openInfoBox(@"InfoArbeitgeberzuschussbAV363", @"Arbeitgeber-Zuschuss", @"Arbeitgeber-Zuschuss");
        }

        /// <summary>
        /// The two binding sources are disposed explicitly, and the designer container is disposed
        /// only if it was created.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing) {
                // Each binding source is released explicitly before the container that also owns
                // them.
                bindingAuswahlDurchfuehrungsweg1.Dispose();
                bindingAuswahlDurchfuehrungsweg2.Dispose();
                if (components != null) {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout and wires every event handler listed above. Both binding sources get
        /// the KeyValuePair type as their DataSource, so the route combos know the Key and Value
        /// members before any items are added.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBAVWeg1 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuswahlDurchfuehrungsweg1 = new System.Windows.Forms.BindingSource(this.components);
            this.grpNeueBAV = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoAGZuschuss1 = new Common_UI.ButtonControls.InfoButton();
            this.panelVLErstbezug = new Infragistics.Win.Misc.UltraPanel();
            this.neVLErstbezug = new Common_UI.Components.Input.CurrencyInput();
            this.infoErstbezug = new Common_UI.ButtonControls.InfoButton();
            this.labelErstbezugVL = new Infragistics.Win.Misc.UltraLabel();
            this.infoBeitragsvorgabe1 = new Common_UI.ButtonControls.InfoButton();
            this.cbEntgeldumwandlung1 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neEntgeltumwandlungVorgegeben1 = new Common_UI.Components.Input.CurrencyInput();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.infoInvest = new Common_UI.ButtonControls.InfoButton();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInvestitionUmwandlungspotential = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.infoUmwandlung = new Common_UI.ButtonControls.InfoButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.calcAGZuschuss1 = new Common_UI.ButtonControls.CalcButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.chkVLUmwandlung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ucEntgeldtumwandlungErgebnis1 = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlungErgebnis();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlAGZuschuss2 = new Infragistics.Win.Misc.UltraPanel();
            this.infoAGZuschuss2 = new Common_UI.ButtonControls.InfoButton();
            this.calcAGZuschuss2 = new Common_UI.ButtonControls.CalcButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.infoBeitragsvorgabe2 = new Common_UI.ButtonControls.InfoButton();
            this.cbEntgeldumwandlung2 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neEntgeltumwandlungVorgegeben2 = new Common_UI.Components.Input.CurrencyInput();
            this.cbBAVWeg2 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuswahlDurchfuehrungsweg2 = new System.Windows.Forms.BindingSource(this.components);
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.chkAGZuschussIdentisch = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNeueBAV)).BeginInit();
            this.grpNeueBAV.SuspendLayout();
            this.panelVLErstbezug.ClientArea.SuspendLayout();
            this.panelVLErstbezug.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neVLErstbezug)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEntgeldumwandlung1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlungVorgegeben1)).BeginInit();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkInvestitionUmwandlungspotential)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVLUmwandlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.pnlAGZuschuss2.ClientArea.SuspendLayout();
            this.pnlAGZuschuss2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbEntgeldumwandlung2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlungVorgegeben2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAGZuschussIdentisch)).BeginInit();
            this.SuspendLayout();
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(6, 21);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(127, 23);
            this.label3.TabIndex = 12;
            this.label3.Text = "bAV-Weg";
            // 
            // cbBAVWeg1
            // 
            this.cbBAVWeg1.DataSource = this.bindingAuswahlDurchfuehrungsweg1;
            this.cbBAVWeg1.DisplayMember = "Value";
            this.cbBAVWeg1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBAVWeg1.Location = new System.Drawing.Point(139, 21);
            this.cbBAVWeg1.Name = "cbBAVWeg1";
            this.cbBAVWeg1.Size = new System.Drawing.Size(172, 21);
            this.cbBAVWeg1.TabIndex = 1;
            this.cbBAVWeg1.ValueMember = "Key";
            this.cbBAVWeg1.ValueChanged += new System.EventHandler(this.cbBAVWeg1_SelectedIndexChanged);
            // 
            // bindingAuswahlDurchfuehrungsweg1
            // 
            this.bindingAuswahlDurchfuehrungsweg1.DataSource = typeof(System.Collections.Generic.KeyValuePair<System.Enum, string>);
            // 
            // grpNeueBAV
            // 
            this.grpNeueBAV.Controls.Add(this.infoAGZuschuss1);
            this.grpNeueBAV.Controls.Add(this.panelVLErstbezug);
            this.grpNeueBAV.Controls.Add(this.infoBeitragsvorgabe1);
            this.grpNeueBAV.Controls.Add(this.cbEntgeldumwandlung1);
            this.grpNeueBAV.Controls.Add(this.neEntgeltumwandlungVorgegeben1);
            this.grpNeueBAV.Controls.Add(this.panel1);
            this.grpNeueBAV.Controls.Add(this.infoUmwandlung);
            this.grpNeueBAV.Controls.Add(this.label4);
            this.grpNeueBAV.Controls.Add(this.calcAGZuschuss1);
            this.grpNeueBAV.Controls.Add(this.label2);
            this.grpNeueBAV.Controls.Add(this.chkVLUmwandlung);
            this.grpNeueBAV.Controls.Add(this.cbBAVWeg1);
            this.grpNeueBAV.Controls.Add(this.label3);
            this.grpNeueBAV.Location = new System.Drawing.Point(0, 10);
            this.grpNeueBAV.Name = "grpNeueBAV";
            this.grpNeueBAV.Size = new System.Drawing.Size(318, 162);
            this.grpNeueBAV.TabIndex = 0;
            this.grpNeueBAV.Text = "1. bAV-Weg";
            // 
            // infoAGZuschuss1
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoAGZuschuss1.Appearance = appearance1;
            this.infoAGZuschuss1.BackColorInternal = System.Drawing.Color.Red;
            this.infoAGZuschuss1.ForeColor = System.Drawing.Color.Red;
            this.infoAGZuschuss1.Location = new System.Drawing.Point(175, 131);
            this.infoAGZuschuss1.Name = "infoAGZuschuss1";
            this.infoAGZuschuss1.Size = new System.Drawing.Size(22, 22);
            this.infoAGZuschuss1.TabIndex = 327;
            this.infoAGZuschuss1.TabStop = false;
            this.infoAGZuschuss1.Tag = "infoButton";
            this.infoAGZuschuss1.Click += new System.EventHandler(this.infoAGZuschuss_Click);
            // 
            // panelVLErstbezug
            // 
            this.panelVLErstbezug.ClientArea.Controls.Add(this.neVLErstbezug);
            this.panelVLErstbezug.ClientArea.Controls.Add(this.infoErstbezug);
            this.panelVLErstbezug.ClientArea.Controls.Add(this.labelErstbezugVL);
            this.panelVLErstbezug.Location = new System.Drawing.Point(6, 73);
            this.panelVLErstbezug.Name = "panelVLErstbezug";
            this.panelVLErstbezug.Size = new System.Drawing.Size(306, 22);
            this.panelVLErstbezug.TabIndex = 327;
            this.panelVLErstbezug.Visible = false;
            // 
            // neVLErstbezug
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVLErstbezug.Appearance = appearance2;
            this.neVLErstbezug.AutoSize = false;
            this.neVLErstbezug.Location = new System.Drawing.Point(225, 0);
            this.neVLErstbezug.Name = "neVLErstbezug";
            this.neVLErstbezug.PromptChar = ' ';
            this.neVLErstbezug.Size = new System.Drawing.Size(80, 22);
            this.neVLErstbezug.TabIndex = 326;
            this.neVLErstbezug.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVLErstbezug.ValueChanged += new System.EventHandler(this.neVLErstbezug_ValueChanged);
            // 
            // infoErstbezug
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.infoErstbezug.Appearance = appearance3;
            this.infoErstbezug.BackColorInternal = System.Drawing.Color.Red;
            this.infoErstbezug.ForeColor = System.Drawing.Color.Red;
            this.infoErstbezug.Location = new System.Drawing.Point(197, 0);
            this.infoErstbezug.Name = "infoErstbezug";
            this.infoErstbezug.Size = new System.Drawing.Size(22, 22);
            this.infoErstbezug.TabIndex = 325;
            this.infoErstbezug.TabStop = false;
            this.infoErstbezug.Tag = "infoButton";
            this.infoErstbezug.Click += new System.EventHandler(this.infoErstbezug_Click);
            // 
            // labelErstbezugVL
            // 
            this.labelErstbezugVL.Location = new System.Drawing.Point(0, 0);
            this.labelErstbezugVL.Name = "labelErstbezugVL";
            this.labelErstbezugVL.Size = new System.Drawing.Size(187, 22);
            this.labelErstbezugVL.TabIndex = 324;
            this.labelErstbezugVL.Text = "AG-Zuschuss VL (Erstbezug)";
            // 
            // infoBeitragsvorgabe1
            // 
            appearance4.BackColor = System.Drawing.Color.Red;
            appearance4.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe1.Appearance = appearance4;
            this.infoBeitragsvorgabe1.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe1.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe1.Location = new System.Drawing.Point(203, 102);
            this.infoBeitragsvorgabe1.Margin = new System.Windows.Forms.Padding(0);
            this.infoBeitragsvorgabe1.Name = "infoBeitragsvorgabe1";
            this.infoBeitragsvorgabe1.Size = new System.Drawing.Size(22, 22);
            this.infoBeitragsvorgabe1.TabIndex = 325;
            this.infoBeitragsvorgabe1.TabStop = false;
            this.infoBeitragsvorgabe1.Tag = "infoButton";
            this.infoBeitragsvorgabe1.Click += new System.EventHandler(this.infoBeitragsvorgabe_Click);
            // 
            // cbEntgeldumwandlung1
            // 
            this.cbEntgeldumwandlung1.DisplayMember = "Value";
            this.cbEntgeldumwandlung1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbEntgeldumwandlung1.Location = new System.Drawing.Point(9, 102);
            this.cbEntgeldumwandlung1.Name = "cbEntgeldumwandlung1";
            this.cbEntgeldumwandlung1.Size = new System.Drawing.Size(187, 21);
            this.cbEntgeldumwandlung1.TabIndex = 323;
            this.cbEntgeldumwandlung1.ValueMember = "Key";
            this.cbEntgeldumwandlung1.ValueChanged += new System.EventHandler(this.cbEntgeldumwandlung1_SelectedIndexChanged);
            // 
            // neEntgeltumwandlungVorgegeben1
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEntgeltumwandlungVorgegeben1.Appearance = appearance5;
            this.neEntgeltumwandlungVorgegeben1.AutoSize = false;
            this.neEntgeltumwandlungVorgegeben1.Location = new System.Drawing.Point(231, 102);
            this.neEntgeltumwandlungVorgegeben1.Name = "neEntgeltumwandlungVorgegeben1";
            this.neEntgeltumwandlungVorgegeben1.PromptChar = ' ';
            this.neEntgeltumwandlungVorgegeben1.Size = new System.Drawing.Size(80, 22);
            this.neEntgeltumwandlungVorgegeben1.TabIndex = 324;
            this.neEntgeltumwandlungVorgegeben1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEntgeltumwandlungVorgegeben1.Validated += new System.EventHandler(this.neEntgeltumwandlungVorgegeben1_Validated);
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.infoInvest);
            this.panel1.ClientArea.Controls.Add(this.label5);
            this.panel1.ClientArea.Controls.Add(this.chkInvestitionUmwandlungspotential);
            this.panel1.Location = new System.Drawing.Point(6, 73);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(259, 22);
            this.panel1.TabIndex = 5;
            // 
            // infoInvest
            // 
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.infoInvest.Appearance = appearance6;
            this.infoInvest.BackColorInternal = System.Drawing.Color.Red;
            this.infoInvest.ForeColor = System.Drawing.Color.Red;
            this.infoInvest.Location = new System.Drawing.Point(197, 0);
            this.infoInvest.Name = "infoInvest";
            this.infoInvest.Size = new System.Drawing.Size(22, 22);
            this.infoInvest.TabIndex = 325;
            this.infoInvest.TabStop = false;
            this.infoInvest.Tag = "infoButton";
            this.infoInvest.Click += new System.EventHandler(this.infoInvest_Click);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(192, 22);
            this.label5.TabIndex = 324;
            this.label5.Text = "Investition gewonnene Ersparnis";
            // 
            // chkInvestitionUmwandlungspotential
            // 
            this.chkInvestitionUmwandlungspotential.Location = new System.Drawing.Point(229, 1);
            this.chkInvestitionUmwandlungspotential.Name = "chkInvestitionUmwandlungspotential";
            this.chkInvestitionUmwandlungspotential.Size = new System.Drawing.Size(22, 22);
            this.chkInvestitionUmwandlungspotential.TabIndex = 323;
            this.chkInvestitionUmwandlungspotential.CheckedChanged += new System.EventHandler(this.chkInvestitionUmwandlungspotential_CheckedChanged);
            // 
            // infoUmwandlung
            // 
            appearance7.BackColor = System.Drawing.Color.Red;
            appearance7.ForeColor = System.Drawing.Color.Red;
            this.infoUmwandlung.Appearance = appearance7;
            this.infoUmwandlung.BackColorInternal = System.Drawing.Color.Red;
            this.infoUmwandlung.ForeColor = System.Drawing.Color.Red;
            this.infoUmwandlung.Location = new System.Drawing.Point(203, 47);
            this.infoUmwandlung.Name = "infoUmwandlung";
            this.infoUmwandlung.Size = new System.Drawing.Size(22, 22);
            this.infoUmwandlung.TabIndex = 1;
            this.infoUmwandlung.TabStop = false;
            this.infoUmwandlung.Tag = "infoButton";
            this.infoUmwandlung.Click += new System.EventHandler(this.infoUmwandlung_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 47);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(186, 22);
            this.label4.TabIndex = 320;
            this.label4.Text = "Umwandlung von VL in bAV";
            // 
            // calcAGZuschuss1
            // 
            appearance8.BackColor = System.Drawing.Color.Blue;
            appearance8.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss1.Appearance = appearance8;
            this.calcAGZuschuss1.BackColorInternal = System.Drawing.Color.Blue;
            this.calcAGZuschuss1.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss1.Location = new System.Drawing.Point(203, 130);
            this.calcAGZuschuss1.Name = "calcAGZuschuss1";
            this.calcAGZuschuss1.Size = new System.Drawing.Size(108, 25);
            this.calcAGZuschuss1.TabIndex = 307;
            this.calcAGZuschuss1.TabStop = false;
            this.calcAGZuschuss1.Tag = "calcButtonBig";
            this.calcAGZuschuss1.Text = "Erfassen";
            this.calcAGZuschuss1.Click += new System.EventHandler(this.calcAGZuschuss1_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(6, 130);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(186, 22);
            this.label2.TabIndex = 317;
            this.label2.Text = "Arbeitgeber-Zuschuss";
            // 
            // chkVLUmwandlung
            // 
            this.chkVLUmwandlung.Location = new System.Drawing.Point(235, 47);
            this.chkVLUmwandlung.Name = "chkVLUmwandlung";
            this.chkVLUmwandlung.Size = new System.Drawing.Size(22, 22);
            this.chkVLUmwandlung.TabIndex = 2;
            this.chkVLUmwandlung.CheckedChanged += new System.EventHandler(this.chkVLUmwandlung_CheckedChanged);
            // 
            // ucEntgeldtumwandlungErgebnis1
            // 
            this.ucEntgeldtumwandlungErgebnis1.Location = new System.Drawing.Point(324, 5);
            this.ucEntgeldtumwandlungErgebnis1.Margin = new System.Windows.Forms.Padding(0);
            this.ucEntgeldtumwandlungErgebnis1.Name = "ucEntgeldtumwandlungErgebnis1";
            this.ucEntgeldtumwandlungErgebnis1.Size = new System.Drawing.Size(464, 531);
            this.ucEntgeldtumwandlungErgebnis1.Style = null;
            this.ucEntgeldtumwandlungErgebnis1.TabIndex = 4;
            this.ucEntgeldtumwandlungErgebnis1.Tag = "transparent";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.pnlAGZuschuss2);
            this.groupBox1.Controls.Add(this.infoBeitragsvorgabe2);
            this.groupBox1.Controls.Add(this.cbEntgeldumwandlung2);
            this.groupBox1.Controls.Add(this.neEntgeltumwandlungVorgegeben2);
            this.groupBox1.Controls.Add(this.cbBAVWeg2);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.chkAGZuschussIdentisch);
            this.groupBox1.Location = new System.Drawing.Point(0, 178);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(318, 146);
            this.groupBox1.TabIndex = 326;
            this.groupBox1.Text = "2. bAV-Weg";
            // 
            // pnlAGZuschuss2
            // 
            this.pnlAGZuschuss2.ClientArea.Controls.Add(this.infoAGZuschuss2);
            this.pnlAGZuschuss2.ClientArea.Controls.Add(this.calcAGZuschuss2);
            this.pnlAGZuschuss2.ClientArea.Controls.Add(this.label1);
            this.pnlAGZuschuss2.Location = new System.Drawing.Point(6, 115);
            this.pnlAGZuschuss2.Name = "pnlAGZuschuss2";
            this.pnlAGZuschuss2.Size = new System.Drawing.Size(309, 25);
            this.pnlAGZuschuss2.TabIndex = 327;
            // 
            // infoAGZuschuss2
            // 
            appearance9.BackColor = System.Drawing.Color.Red;
            appearance9.ForeColor = System.Drawing.Color.Red;
            this.infoAGZuschuss2.Appearance = appearance9;
            this.infoAGZuschuss2.BackColorInternal = System.Drawing.Color.Red;
            this.infoAGZuschuss2.ForeColor = System.Drawing.Color.Red;
            this.infoAGZuschuss2.Location = new System.Drawing.Point(165, 0);
            this.infoAGZuschuss2.Name = "infoAGZuschuss2";
            this.infoAGZuschuss2.Size = new System.Drawing.Size(22, 22);
            this.infoAGZuschuss2.TabIndex = 328;
            this.infoAGZuschuss2.TabStop = false;
            this.infoAGZuschuss2.Tag = "infoButton";
            this.infoAGZuschuss2.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // calcAGZuschuss2
            // 
            appearance10.BackColor = System.Drawing.Color.Blue;
            appearance10.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss2.Appearance = appearance10;
            this.calcAGZuschuss2.BackColorInternal = System.Drawing.Color.Blue;
            this.calcAGZuschuss2.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss2.Location = new System.Drawing.Point(197, 0);
            this.calcAGZuschuss2.Name = "calcAGZuschuss2";
            this.calcAGZuschuss2.Size = new System.Drawing.Size(108, 25);
            this.calcAGZuschuss2.TabIndex = 318;
            this.calcAGZuschuss2.TabStop = false;
            this.calcAGZuschuss2.Tag = "calcButtonBig";
            this.calcAGZuschuss2.Text = "Erfassen";
            this.calcAGZuschuss2.Click += new System.EventHandler(this.calcAGZuschuss2_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(186, 22);
            this.label1.TabIndex = 319;
            this.label1.Text = "Arbeitgeber-Zuschuss";
            // 
            // infoBeitragsvorgabe2
            // 
            appearance11.BackColor = System.Drawing.Color.Red;
            appearance11.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe2.Appearance = appearance11;
            this.infoBeitragsvorgabe2.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe2.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe2.Location = new System.Drawing.Point(203, 46);
            this.infoBeitragsvorgabe2.Margin = new System.Windows.Forms.Padding(0);
            this.infoBeitragsvorgabe2.Name = "infoBeitragsvorgabe2";
            this.infoBeitragsvorgabe2.Size = new System.Drawing.Size(22, 22);
            this.infoBeitragsvorgabe2.TabIndex = 325;
            this.infoBeitragsvorgabe2.TabStop = false;
            this.infoBeitragsvorgabe2.Tag = "infoButton";
            this.infoBeitragsvorgabe2.Click += new System.EventHandler(this.infoBeitragsvorgabe_Click);
            // 
            // cbEntgeldumwandlung2
            // 
            this.cbEntgeldumwandlung2.DisplayMember = "Value";
            this.cbEntgeldumwandlung2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbEntgeldumwandlung2.Location = new System.Drawing.Point(9, 46);
            this.cbEntgeldumwandlung2.Name = "cbEntgeldumwandlung2";
            this.cbEntgeldumwandlung2.Size = new System.Drawing.Size(187, 21);
            this.cbEntgeldumwandlung2.TabIndex = 323;
            this.cbEntgeldumwandlung2.ValueMember = "Key";
            this.cbEntgeldumwandlung2.ValueChanged += new System.EventHandler(this.cbEntgeldumwandlung2_SelectedIndexChanged);
            // 
            // neEntgeltumwandlungVorgegeben2
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEntgeltumwandlungVorgegeben2.Appearance = appearance12;
            this.neEntgeltumwandlungVorgegeben2.AutoSize = false;
            this.neEntgeltumwandlungVorgegeben2.Location = new System.Drawing.Point(231, 46);
            this.neEntgeltumwandlungVorgegeben2.Name = "neEntgeltumwandlungVorgegeben2";
            this.neEntgeltumwandlungVorgegeben2.PromptChar = ' ';
            this.neEntgeltumwandlungVorgegeben2.Size = new System.Drawing.Size(80, 22);
            this.neEntgeltumwandlungVorgegeben2.TabIndex = 324;
            this.neEntgeltumwandlungVorgegeben2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEntgeltumwandlungVorgegeben2.Validated += new System.EventHandler(this.neEntgeltumwandlungVorgegeben2_Validated);
            // 
            // cbBAVWeg2
            // 
            this.cbBAVWeg2.DataSource = this.bindingAuswahlDurchfuehrungsweg2;
            this.cbBAVWeg2.DisplayMember = "Value";
            this.cbBAVWeg2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBAVWeg2.Location = new System.Drawing.Point(139, 17);
            this.cbBAVWeg2.Name = "cbBAVWeg2";
            this.cbBAVWeg2.Size = new System.Drawing.Size(172, 21);
            this.cbBAVWeg2.TabIndex = 1;
            this.cbBAVWeg2.ValueMember = "Key";
            this.cbBAVWeg2.ValueChanged += new System.EventHandler(this.cbBAVWeg2_SelectedIndexChanged);
            // 
            // bindingAuswahlDurchfuehrungsweg2
            // 
            this.bindingAuswahlDurchfuehrungsweg2.DataSource = typeof(System.Collections.Generic.KeyValuePair<System.Enum, string>);
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(6, 17);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(127, 23);
            this.label8.TabIndex = 12;
            this.label8.Text = "bAV-Weg";
            // 
            // chkAGZuschussIdentisch
            // 
            this.chkAGZuschussIdentisch.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAGZuschussIdentisch.Location = new System.Drawing.Point(5, 72);
            this.chkAGZuschussIdentisch.Name = "chkAGZuschussIdentisch";
            this.chkAGZuschussIdentisch.Size = new System.Drawing.Size(241, 44);
            this.chkAGZuschussIdentisch.TabIndex = 326;
            this.chkAGZuschussIdentisch.Text = "Arbeitgeber-Zuschuss\r\nidentisch zu bAV-Weg 1";
            this.chkAGZuschussIdentisch.CheckedChanged += new System.EventHandler(this.chkAGZuschussIdentisch_CheckedChanged);
            // 
            // UCEntgeldtumwandlung2
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.ucEntgeldtumwandlungErgebnis1);
            this.Controls.Add(this.grpNeueBAV);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCEntgeldtumwandlung2";
            this.Size = new System.Drawing.Size(793, 539);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNeueBAV)).EndInit();
            this.grpNeueBAV.ResumeLayout(false);
            this.grpNeueBAV.PerformLayout();
            this.panelVLErstbezug.ClientArea.ResumeLayout(false);
            this.panelVLErstbezug.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neVLErstbezug)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEntgeldumwandlung1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlungVorgegeben1)).EndInit();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkInvestitionUmwandlungspotential)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVLUmwandlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.pnlAGZuschuss2.ClientArea.ResumeLayout(false);
            this.pnlAGZuschuss2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbEntgeldumwandlung2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlungVorgegeben2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkAGZuschussIdentisch)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
