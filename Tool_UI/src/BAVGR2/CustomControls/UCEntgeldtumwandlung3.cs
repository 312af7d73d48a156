/*
 * Edits the third proposal of one person's bAV scenario and the chosen implementation route, and
 * keeps the on-screen fields in step with the BAVGRSzenario2 model. setData stores the person key,
 * controller and customer and then calls fillGUI, which reads the scenario and fills the route
 * list, the result sub-control, the contribution mode and the amount field. The event handlers
 * write user edits back into PersonBAVGR and BAVVorschlag, mark data or defaults as changed, and
 * redraw through fillGUI and fireUpdateGUI. The updating flag stops re-entry, because setting
 * combo values inside fillGUI raises their ValueChanged handlers. setData must run before any
 * handler that touches szenario.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using Common_UI.Application.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_UI.BAVGR2.ApplicationFrames;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win.UltraWinMaskedEdit;

namespace Tool_UI.BAVGR2.CustomControls
{
    public partial class UCEntgeldtumwandlung3 : UIBasisControl
    {
        /// <summary>
        /// True while fillGUI runs; nested fillGUI calls and the route handler return at once while
        /// it is set.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Key passed to every getPersonBAVGR and berechneBAV call to select the person.
        /// </summary>
        private VIPA vipa;
        private BAVGRSzenario2 szenario;
        private IController baseController;
        /// <summary>
        /// Customer whose scenario is read; set in setData, or taken from the inherited Kunde
        /// property when none is passed.
        /// </summary>
        private Kunde kundeControl;
        /// <summary>
        /// Picks the label source for the route entries in fillDurchfuehrungsweg.
        /// </summary>
        private bool useDefaultProductname;
        public UCEntgeldtumwandlung3()
        {
            InitializeComponent();
            // Builds the contribution-mode choices; enum values not named in the switch get no
            // entry, so only these four can be chosen, in the order getEnumValues returns them.
            IListJN<KeyValuePairJN<Enum, String>> bes = new ListJN<KeyValuePairJN<Enum, String>>();
            foreach (Enum e in EnumUtilsJN.getEnumValues(typeof(Beitragsvorgabe)))
            {
                Beitragsvorgabe bv = (Beitragsvorgabe)e;
                switch (bv)
                {
                    case Beitragsvorgabe.brutto:
                        bes.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.brutto, "Bruttoumwandlung p.M."));
                        break;
                    case Beitragsvorgabe.netto:
                        bes.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.netto, "Nettoumwandlung p.M."));
                        break;
                    case Beitragsvorgabe.forderbrutto:
                        bes.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.forderbrutto, "förderopt. Umwandlung p.M."));
                        break;
                    case Beitragsvorgabe.produktbeitrag:
                        bes.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.produktbeitrag, "Gesamtbeitrag p.M."));
                        break;
                    default:
                        break;
                }
            }
            // Bound here, before setData, so the combo already has its choices when fillGUI sets a
            // value.
            cbEntgeldumwandlung.DataSource = bes;
        }

        public void setData(VIPA vipa1, IController baseController1, Kunde kunde1 = null, bool useDefaultProductname1 = true, Boolean bAVWegEditable = true)
        {
            vipa = vipa1;
            baseController = baseController1;
            useDefaultProductname = useDefaultProductname1;
            if (kunde1 != null)
            {
                kundeControl = kunde1;
            }
            else
            {
                kundeControl = Kunde;
            }
            cbBAVWeg.Enabled = bAVWegEditable;
            // Redraws at once, so every field reflects the new person and customer.
            fillGUI();
        }

        public override void fillGUI()
        {
            if (updating) return;
            updating = true;
            // The explicit cast throws InvalidCastException if the customer's scenario is not a
            // BAVGRSzenario2.
            szenario = (BAVGRSzenario2)kundeControl.getSzenario();
            // Emptied first so repeated fillGUI calls do not add each route twice.
            bindingAuswahlDurchfuehrungsweg.Clear();
            // The call order sets the list order; routes the configuration does not support are
            // skipped.
            fillDurchfuehrungsweg(Rententyp.rdv);
            fillDurchfuehrungsweg(Rententyp.kvgn);
            fillDurchfuehrungsweg(Rententyp.bu);
            fillDurchfuehrungsweg(Rententyp.gf);
            fillDurchfuehrungsweg(Rententyp.uv);
            // Raises ValueChanged, which the route handler ignores because updating is set.
            cbBAVWeg.Value = szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1();
            ucEntgeldtumwandlungErgebnis1.setData(kundeControl, vipa);
            PersonBAVGR pb = szenario.getPersonBAVGR(vipa);
            BAVVorschlag bav3 = pb.getBAVVorschlag(3);
            Beitragsvorgabe? bvPerson = bav3.getBeitragsvorgabe();

            // The employer-subsidy info button is shown for every route except gf and uv.
            infoAGZuschuss.Visible = (pb.getAusgewaehlterWeg1() != Rententyp.gf && pb.getAusgewaehlterWeg1() != Rententyp.uv);
            // Vorschlag 3
            cbEntgeldumwandlung.Value = bvPerson;
            // Shows the amount matching the stored mode; for a null mode the field keeps its
            // previous value.
            switch (bvPerson)
            {
                case Beitragsvorgabe.brutto:
                    neEntgeltumwandlungVorgegeben.Value = bav3.getBruttoumwandlung();
                    break;
                case Beitragsvorgabe.forderbrutto:
                    // die Bruttoumwandlungshöhe wird durch die Systematik, z.B. bei der Basis-Rente, bestimmt. Sie ist deshalb read-only und nicht (direkt) vom Berater zu ändern.
                    IOutputBAV outB = szenario.berechneBAV(kundeControl, vipa, 3, null, false);
                    neEntgeltumwandlungVorgegeben.Value = outB.getBruttoumwandlung();
                    break;
                case Beitragsvorgabe.produktbeitrag:
                    neEntgeltumwandlungVorgegeben.Value = bav3.getProduktbeitrag();
                    break;
                case Beitragsvorgabe.netto:
                    neEntgeltumwandlungVorgegeben.Value = bav3.getNettobeitrag();
                    break;
                default:
                    break;
            }
            // Only the förderbrutto mode is read-only, and TabStop follows it so tabbing skips a
            // field that cannot be edited.
            neEntgeltumwandlungVorgegeben.ReadOnly = (bvPerson == Beitragsvorgabe.forderbrutto);
            neEntgeltumwandlungVorgegeben.TabStop = !neEntgeltumwandlungVorgegeben.ReadOnly;
            updating = false;
        }

        /// <summary>
        /// Adds one key-value entry for a supported route: the key is the Rententyp, and the text
        /// is either the default product name or the text for the default ProduktVariante.
        /// </summary>
        private void fillDurchfuehrungsweg(Rententyp rententyp)
        {
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getSupported(rententyp))
            {
                if (useDefaultProductname)
                {
                    bindingAuswahlDurchfuehrungsweg.Add(new KeyValuePair<Enum, string>(rententyp, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(rententyp)));
                }
                else
                {
                    bindingAuswahlDurchfuehrungsweg.Add(new KeyValuePair<Enum, string>(rententyp, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(default(ProduktVariante), rententyp)));
                }
            }
        }


        private void cbBAVWeg_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A null value, such as typed text that matches no entry, is ignored.
            if (updating || cbBAVWeg.Value == null) return;
            // The keys added in fillDurchfuehrungsweg are Rententyp values, so the cast holds for
            // any listed entry.
            Rententyp res = (Rententyp)cbBAVWeg.Value;           
            szenario.getPersonBAVGR(vipa).setAusgewaehlterWeg1(res);
            // The controller is optional; without it no data-changed flag is raised.
            if (baseController != null)
            {
                baseController.SetDataChanged(true);
            }
            fireUpdateGUI();
            // Redraws so the info-button visibility and any computed förderbrutto amount follow
            // the new route.
            fillGUI();
        }

        private void calcAGZuschuss_Click(object sender, EventArgs e)
        {
            // Modal; other views are notified only after the dialog closes.
            new ErfassungAGZuschuss(vipa, kundeControl, 1).ShowDialog();
            fireUpdateGUI();
        }

        private void infoUmwandlung_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBAVGRUmwandlungVLinBAV", "Umwandlung von VL in bAV", "Umwandlung von VL in bAV");
        }

        private void infoInvest_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBAVGRInvestitionGewonneneErsparnis", "Investition der gewonnenen Ersparnis", "Investition der gewonnenen Ersparnis");
        }

        private void cbEntgeldumwandlung_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Does nothing until setData has run fillGUI and loaded a scenario.
            if (szenario == null) return;
            Beitragsvorgabe? bvAlt = szenario.getPersonBAVGR(vipa).getBAVVorschlag(3).getBeitragsvorgabe();
            szenario.getPersonBAVGR(vipa).getBAVVorschlag(3).setBeitragsvorgabe((Beitragsvorgabe?)cbEntgeldumwandlung.Value);
            // wurde die Änderung der Vorgaben durch den Programmablauf gemacht, oder durch den Benutzer?
            if (bvAlt != szenario.getPersonBAVGR(vipa).getBAVVorschlag(3).getBeitragsvorgabe())
            {
                szenario.getPersonBAVGR(vipa).setDefaultsChanged(true);
            }
            // When reached from inside fillGUI, this call returns at once because updating is set.
            fillGUI();
            fireUpdateGUI();
        }

        private void infoBeitragsvorgabe_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBAVGREmpfehlungUmwandlungsvorgabe", "Umwandlungsvorgabe", "Umwandlungsvorgabe");
        }

        private void neEntgeltumwandlungVorgegeben_Validated(object sender, EventArgs e)
        {
            BAVVorschlag bav3 = szenario.getPersonBAVGR(vipa).getBAVVorschlag(3);
            // The stored gross amount, read before the write below.
            decimal betragAlt = bav3.getBruttoumwandlung();
            // Netto and produktbeitrag each write their own amount; every other mode, null
            // included, writes the gross amount.
            switch (bav3.getBeitragsvorgabe())
            {
                case Beitragsvorgabe.netto:
                    bav3.setNettoumwandlung(neEntgeltumwandlungVorgegeben.Value);
                    break;
                case Beitragsvorgabe.produktbeitrag:
                    bav3.setProduktbeitrag(neEntgeltumwandlungVorgegeben.Value);
                    break;
                default:
                    {
                        bav3.setBruttoumwandlung(neEntgeltumwandlungVorgegeben.Value);
                        break;
                    }
            }
            // The fundable-maximum check runs only for the rdv, bu and kvgn routes.
            if (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.rdv || (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.bu) || (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.kvgn))
            {
                // The run whose last argument is true gives the value the message reports as the
                // maximum fundable gross amount. If, say, 300 is entered and that run yields 250,
                // the warning shows 250.
                IOutputBAV outB = szenario.berechneBAV(kundeControl, vipa, 3, null, false);
                IOutputBAV outV = szenario.berechneBAV(kundeControl, vipa, 3, null, true);
                if (outV.getBruttoumwandlung() < outB.getBruttoumwandlung())
                {
                    // Informs only; the entered amount stays stored. C2 formats it as currency
                    // with two decimals in the current culture.
                    new CustomMessageBox("Bitte beachten Sie, dass die eingegebene Bruttoumwandlungshöhe über der (verbleibenden) maximal förderbaren Bruttoumwandlungshöhe ("+outV.getBruttoumwandlung().ToString("C2")+") liegt.",
                        "Hinweis").ShowDialog();
                }
            }
            // wurde die Änderung der Vorgaben durch den Programmablauf gemacht, oder durch den Benutzer?
            if (betragAlt != neEntgeltumwandlungVorgegeben.Value)
            {
                szenario.getPersonBAVGR(vipa).setDefaultsChanged(true);
            }

            // Redraws from the model, then notifies other views.
            fillGUI();
            fireUpdateGUI();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // Releases the binding source and the designer's container before the base class
                // cleans up.
                bindingAuswahlDurchfuehrungsweg.Dispose();
                if (components != null)
                    components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // Handler for the employer-subsidy info button next to the Erfassen button.
            openInfoBox("InfoArbeitgeberzuschussbAV363", "Arbeitgeber-Zuschuss","Arbeitgeber-Zuschuss");
        }
    }
}
