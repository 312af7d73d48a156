/*
 * Shows the retirement-provision layer comparison for the current client's scenario and lets the
 * user pick which provision routes count for later calculations. fillGUI copies the scenario's
 * investment wishes, eligibility data and recommended product routes into the layer diagram, the
 * checkboxes and the combo box for the two workplace routes. Each control handler writes the
 * user's choice back into those routes and then calls fillGUI again. The updating field and the
 * cached szenario reference tie the two directions together: fillGUI sets the flag while it
 * changes controls, and handlers that test the flag ignore those changes. The two workplace
 * handlers set NeedCleanup and dirty after their refresh and report the change to baseController,
 * and Dispose sets the cleanup flag again when the screen closes.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

using Common_Core.Util;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config.Entities.Interfaces;
using EvnoTo.Model.SzenarioDaten;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using Common_Print.Components.VorsorgeHaus;

namespace DrateMex.ApplicationControls
{
    public class Schichtenvergleich : Common_UI.ApplicationImplementation.Base.UIBasis
    {
        /// <summary>
        /// Re-entrancy guard shared by fillGUI, chkBAV_CheckedChanged and
        /// cbBAVWege_SelectedIndexChanged. The Privat, Basis, Riester and BAVDV handlers do not
        /// test it, so their model writes still happen while fillGUI is changing their checkboxes.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Assigned only in fillGUI and read by every handler, so the handlers rely on fillGUI
        /// having run, for example through DataUpdated, before the user can change a control.
        /// </summary>
        private ZenveLin szenario;

        /// <summary>
        /// Container passed to bindingUKDZ and both flow layout managers in InitializeComponent, so
        /// disposing it in Dispose also disposes them.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraLabel label15;
        /// <summary>
        /// Legend boxes next to label15, label14 and label13. fillGUI assigns their images on every
        /// refresh rather than the designer doing it once.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbGeeignet;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBedingtgeeignet;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUngeeignet;
        protected Infragistics.Win.Misc.UltraLabel lblBeruecksichtung;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasis;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAV;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiester;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivat;
        /// <summary>
        /// Lets the user pick between the Unterstützungskasse and Direktzusage routes. Its list
        /// comes from bindingUKDZ, its value is the chosen route's Rententyp, and it is enabled
        /// only while chkBAV is checked.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbBAVWege;
        protected Common_UI.Components.Schichtenmodell.Schichtenmodell schichtenmodell1;
        protected Infragistics.Win.Misc.UltraLabel lblHinweis;
        public Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        protected Common_UI.CustomControls.Schichtenvergleich.SchichtenDetailCtrl schichtenDetailCtrl1;
        /// <summary>
        /// Holds the overview page and the detail page. fillGUI shows or hides the detail page
        /// through the tab key "utabDetailauswertung".
        /// </summary>
        protected Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabDetailauswertung;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVDV;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        /// <summary>
        /// Rebuilt on every fillGUI with exactly two entries, UK then DZ. Each entry holds a
        /// route's Rententyp as Key and its default product name as Value.
        /// </summary>
        private System.Windows.Forms.BindingSource bindingUKDZ;
        /// <summary>
        /// The first manager stacks Riester, Direktversicherung and the BAV row vertically with a
        /// 4-pixel gap. The second lays out the BAV checkbox and combo box inside that row.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;

        /// <summary>
        /// Key handling and visual style are applied after the designer controls exist, because
        /// both work on those controls.
        /// </summary>
        public Schichtenvergleich() : base()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            this.setVisualStyle();
        }

        /// <summary>
        /// The controls are refreshed from the scenario before validation runs, so validation sees
        /// the current state.
        /// </summary>
        public override void DataUpdated()
        {
            this.fillGUI();
            this.checkValidation();
        }

        protected override void Dispose(bool disposing)
        {
            // The cleanup flag is touched only on a managed dispose with a component container. A
            // call with disposing false goes straight to the base class.
            if (disposing && (components != null))
            {
                components.Dispose();
                // Once the screen is closed, the recommendation products are flagged for cleanup
                // again. While the screen is open, fillGUI keeps that flag false.
                if (Kunde.getSzenario() != null)
                    ((AVCommonSzenario)Kunde.getSzenario()).getEmpfehlungRentenProdukte().setNeedCleanup(true);
            }

            base.Dispose(disposing);
        }
        /// <summary>
        /// Copies model state into the controls in one pass, but also writes to the model: it
        /// clears NeedCleanup, deselects Riester when no Riester recommendation is made, and can
        /// trigger model writes through the handlers of checkboxes it changes. Derived classes can
        /// override it, and DataUpdated and every handler call it.
        /// </summary>
        protected virtual void fillGUI()
        {
            // Setting Checked, Value or the binding list below fires the control handlers, and
            // most of them call fillGUI again. This flag makes those nested calls return at once,
            // and it makes cbBAVWege_SelectedIndexChanged ignore values that are set
            // programmatically.
            if (updating)
                return;

            updating = true;

            // fillGUI resets the cleanup flag to false on every refresh, so callers that want a
            // cleanup must set it to true only after their own fillGUI call has returned.
            szenario = (ZenveLin)Kunde.getSzenario();
            szenario.getEmpfehlungRentenProdukte().setNeedCleanup(false);

            Anlagewuensche anlagewuensche = szenario.getAnlagewuensche();
            // Images are loaded again on every refresh, not only once, so each call to fillGUI
            // reassigns all three legend boxes.
            pcbUngeeignet.Image = ResourceHelper.getResourceImage("KastenRot.png");
            pcbBedingtgeeignet.Image = ResourceHelper.getResourceImage("KastenGelb.png");
            pcbGeeignet.Image = ResourceHelper.getResourceImage("KastenGruen.png");

            // The detail tab is only filled once at least one question about investment wishes has
            // been answered. Otherwise the tab is hidden.
            if (anlagewuensche.isEineFrageBeantwortet())
            {
                // setData runs only on this branch, so the detail control is not refreshed while
                // no question about investment wishes is answered.
                schichtenDetailCtrl1.setData();
                this.ultraTabControl1.Tabs["utabDetailauswertung"].Visible = true;
            }
            else
            {
                this.ultraTabControl1.Tabs["utabDetailauswertung"].Visible = false;
            }

            // The hint asking for all answers stays visible until every question is answered.
            if (anlagewuensche.isAlleFragenBeantwortet())
            {
                lblHinweis.Visible = false;
            }
            else
            {
                lblHinweis.Visible = true;
            }

            // The statutory pension layer is labelled from the client's compulsory provision data,
            // independent of the investment wishes.
            schichtenmodell1.SetGesetzlicheRenteText(Kunde.getInteressent().getPflichtversorgung());

            // Each product's suitability rating from the investment wishes is passed to the
            // diagram for that product's layer.
            schichtenmodell1.SetEignung(anlagewuensche.getPrivateVersorgung(), EnumVorsorgeprodukt.PrivateVersorgung);
            schichtenmodell1.SetEignung(anlagewuensche.getRiesterRente(), EnumVorsorgeprodukt.RiesterRente);
            schichtenmodell1.SetEignung(anlagewuensche.getBetrieblichAlterversorgung(), EnumVorsorgeprodukt.BetrieblicheAltersversorgung);
            schichtenmodell1.SetEignung(anlagewuensche.getBasisrente(), EnumVorsorgeprodukt.Basisrente);
            // The unrated layer is always shown as having no information.
            schichtenmodell1.SetEignung(Eignung.KEINE_ANGABEN, EnumVorsorgeprodukt.GesetzlicheRente);

            // Without a Riester recommendation, the second layer is drawn as one block and the
            // Riester details are hidden.
            if (szenario.getBeratungsauswahl() == eBeratungsauswahl.ohneRiesterrente)
            {
                schichtenmodell1.ZweiteSchichtAufteilen = false;
                schichtenDetailCtrl1.SetVisibilityRiester(false);
            }
            else
            {
                schichtenmodell1.ZweiteSchichtAufteilen = true;
                schichtenDetailCtrl1.SetVisibilityRiester(true);
            }

            // The Basisrente option is locked when the client's retirement age is below the
            // earliest subsidised start age. Its checked state still comes from the model further
            // down.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Interessent) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {
                // Example: a retirement age of 60 against an earliest subsidised start age of 62
                // gives 60 < 62, so the box is disabled; at an age of 62 or more it is enabled.
                chkBasis.Enabled = false;
            }
            else
            {
                chkBasis.Enabled = true;
            }

            // The workplace options stay usable as long as either the client or the spouse
            // qualifies. Only when neither does are both boxes cleared and locked.
            if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Interessent) &&
                !istEhegatteBAVFoerderfaehig())
            {
                // Setting Checked to false fires CheckedChanged only if the box was checked.
                // chkBAV's handler then returns because updating is set, so UK and DZ keep their
                // model state.
                chkBAV.Enabled = false;
                chkBAV.Checked = false;
                chkBAVDV.Enabled = false;
                // chkBAVDV's handler does not test updating, so clearing the box here also clears
                // the Direktversicherung route's selection, chosen mark and implementation flag in
                // the model.
                chkBAVDV.Checked = false;
            }
            else
            {
                chkBAV.Enabled = true;
                chkBAVDV.Enabled = true;

                // This only ever sets the box to checked from the model. An already checked box is
                // not unchecked here.
                if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().isSelektiert() ||
                    szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().isSelektiert())
                {
                    chkBAV.Checked = true;
                }

                if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup().isSelektiert())
                {
                    // When this changes the box, chkBAVDV's handler also runs and marks the
                    // Direktversicherung route as chosen in the model. Its call to fillGUI returns
                    // at once.
                    chkBAVDV.Checked = true;
                }
            }
            {
                // If this unchecks the box, chkPrivat's handler also sets the private route's
                // implementation flag to false in the model.
                chkPrivat.Checked = szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().isSelektiert();
            }

            // UK, DZ
            bindingUKDZ.Clear();
            // UK is added before DZ, so it is the first entry in the list. The keys match
            // cbBAVWege's ValueMember "Key", and the names are shown through DisplayMember
            // "Value".
            bindingUKDZ.Add(new KeyValuePairJN<Enum, string>(szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().getRententyp(),
                                                             szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().getProduktDefaultName()));
            bindingUKDZ.Add(new KeyValuePairJN<Enum, string>(szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().getRententyp(),
                                                             szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().getProduktDefaultName()));


            // Auswahlbox nur aktiv stellen, wenn BAV-Checkbox aktiv ist:
            if (chkBAV.Checked)
            {
                // This test reads chkBAV after the eligibility and model checks above have set it,
                // so the combo box follows the final state of the checkbox.
                cbBAVWege.Enabled = true;
            }
            else
            {
                cbBAVWege.Enabled = false;
                // While the combo box is disabled it shows the Unterstützungskasse name as
                // placeholder text.
                cbBAVWege.NullText = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().getProduktDefaultName(); // "Unterstützungskasse";
            }

            // When both routes are marked as chosen, Direktzusage wins, because its value is
            // assigned last.
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().isAusgewaehlt())
                cbBAVWege.Value = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().getRententyp();

            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().isAusgewaehlt())
                cbBAVWege.Value = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().getRententyp();

            // The checked state comes from the model even while the eligibility check above has
            // disabled the box. Unchecking it here also clears the Basisrente implementation flag,
            // through chkBasis's handler.
            chkBasis.Checked = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup().isSelektiert();
            // Headings for displayed Pensions
            chkRiester.Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiesterOhneCleanup().getProduktDefaultName();
            // The captions are refreshed from the product default names on every call, replacing
            // the designer texts.
            chkPrivat.Text = szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().getProduktDefaultName();
            chkBasis.Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup().getProduktDefaultName();

            // Without a Riester recommendation, the Riester route is deselected in the model as
            // well, not only in the checkbox.
            if (((VersorgungsLueckeVALBEREL)Kunde.getSzenario().getVersorgungsluecke()).getBeratungsauswahl() == eBeratungsauswahl.ohneRiesterrente)
            {
                // This test reads the choice from the scenario's Versorgungsluecke, while the
                // layer split above uses szenario.getBeratungsauswahl().
                this.chkRiester.Checked = false;
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiesterOhneCleanup().setSelektiert(false);
            }
            else
            {
                // The designer starts chkRiester hidden and disabled. No branch here hides it
                // again, so once shown it stays visible.
                chkRiester.Visible = true;

                // As with BAV, Riester stays available when either the client or the spouse
                // qualifies.
                if (!Kunde.getInteressent().isFoerderfaehig() && !istEhegatteFoerderfaehig())
                {
                    chkRiester.Enabled = false;
                    // If this unchecks the box, chkRiester's handler also sets the Riester route's
                    // selection and implementation flag to false in the model.
                    chkRiester.Checked = false;
                }
                else
                {
                    chkRiester.Enabled = true;
                    chkRiester.Checked = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiesterOhneCleanup().isSelektiert();
                }

            }

            // Releasing the guard here re-enables the handlers that test it for the next user
            // action.
            updating = false;
        }

        private bool istEhegatteFoerderfaehig()
        {
            // The spouse is only queried for a married client. Otherwise the answer is false.
            if (!Kunde.isVerheiratet())
                return false;

            return Kunde.getEhegatte().isFoerderfaehig();
        }

        private bool istEhegatteBAVFoerderfaehig()
        {
            // Short-circuit evaluation means the spouse is only checked for a married client.
            return Kunde.isVerheiratet() && Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Ehegatte);
        }

        /// <summary>
        /// Checking a route only selects it. Unchecking it also withdraws its implementation flag,
        /// and the same applies in the Basis, Riester and BAVDV handlers.
        /// </summary>
        private void chkPrivat_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().setSelektiert(chkPrivat.Checked);
            if (!chkPrivat.Checked)
                szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().setUmsetzung(chkPrivat.Checked);

            // When this handler runs because fillGUI itself changed Checked, this call returns at
            // once. After a user click it refreshes every control from the updated model, which
            // can change other boxes in turn.
            fillGUI();
        }

        private void chkBAV_CheckedChanged(object sender, System.EventArgs e)
        {
            // Returning here means checkbox changes made by fillGUI never reach the UK or DZ
            // route.
            if (updating)
                return;
            // Nur beim Abhaken von BAV einen der beiden Wege als Vorgabe ausgewählt damit es zu keiner Empfehlung kommt (cleanup())
            updating = true;
            // This runs for both checking and unchecking. If UK is not yet selected, it is marked
            // as chosen and dirty before selection is applied to both routes.
            if (!szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().isSelektiert())
            {
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setIstAusgewaehlt(true);
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setDirty(true);
            }
            updating = false;

            // Both workplace routes get the same selection. Which of the two is used is decided by
            // the chosen mark, which the combo box sets.
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setSelektiert(chkBAV.Checked);
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setSelektiert(chkBAV.Checked);
            // On unchecking, both routes lose their selection, their implementation flag and their
            // chosen mark. This leaves no preset route behind when the box is ticked again.
            if (!chkBAV.Checked)
            {
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setUmsetzung(chkBAV.Checked);
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setUmsetzung(chkBAV.Checked);

                // Um cleanup zu verhindern
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setIstAusgewaehlt(false);
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setIstAusgewaehlt(false);
            }

            // fillGUI clears NeedCleanup, so the flag is set after this call rather than before
            // it.
            fillGUI();

            szenario.getEmpfehlungRentenProdukte().setNeedCleanup(true);
            // The two workplace handlers are the only ones that mark the product set dirty and
            // report a data change to baseController.
            szenario.getEmpfehlungRentenProdukte().setDirty(true);
            this.baseController.SetDataChanged(true);
        }

        private void cbBAVWege_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // This guard blocks the ValueChanged events fired when fillGUI clears bindingUKDZ and
            // assigns cbBAVWege.Value.
            if (updating)
                return;
            // The value is null while bindingUKDZ is being cleared and rebuilt, and while no entry
            // is chosen. In both cases the model is left as it is.
            if (this.cbBAVWege.Value == null)
                return;

            // Any existing implementation flag on either workplace route is carried over to the
            // newly chosen route. For example, if Direktzusage had Umsetzung true and the user
            // picks Unterstützungskasse, afterwards UK has Umsetzung true and DZ has false.
            bool notDevelopObligation = false;
            updating = true;
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().isUmsetzung() ||
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().isUmsetzung())
            {
                notDevelopObligation = true;
            }
            updating = false;

            // Both routes are reset first, so the previous choice is fully withdrawn before the
            // switch marks the new one.
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setIstAusgewaehlt(false);
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setIstAusgewaehlt(false);
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setUmsetzung(false);
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setUmsetzung(false);

            // At most one of the two routes ends up marked as chosen. Any value other than the two
            // BAV types leaves both routes unchosen and without implementation.
            switch ((Rententyp)this.cbBAVWege.Value) // (UK, DZ)
            {
                // The cast works because bindingUKDZ's keys are the two routes' Rententyp values.
                case Rententyp.BAV_RMUK:
                    szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setIstAusgewaehlt(true);
                    szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup().setUmsetzung(notDevelopObligation);
                    break;
                case Rententyp.BAV_RMDZ:
                    szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setIstAusgewaehlt(true);
                    szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusageOhneCleanup().setUmsetzung(notDevelopObligation);
                    break;
                default:
                    break;
            }

            // NeedCleanup has to be set after fillGUI, for the same reason as in
            // chkBAV_CheckedChanged.
            fillGUI();

            szenario.getEmpfehlungRentenProdukte().setNeedCleanup(true);
            szenario.getEmpfehlungRentenProdukte().setDirty(true);
            this.baseController.SetDataChanged(true);
        }

        private void chkBasis_CheckedChanged(object sender, System.EventArgs e)
        {
            // Same pattern as chkPrivat_CheckedChanged: selection follows the box, and the
            // implementation flag is cleared only on uncheck.
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup().setSelektiert(chkBasis.Checked);
            if (!chkBasis.Checked)
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrenteOhneCleanup().setUmsetzung(chkBasis.Checked);

            fillGUI();
        }

        private void chkRiester_CheckedChanged(object sender, System.EventArgs e)
        {
            // Same pattern as chkPrivat_CheckedChanged, applied to the Riester route. fillGUI can
            // force this box off and run this handler as a result.
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiesterOhneCleanup().setSelektiert(chkRiester.Checked);
            if (!chkRiester.Checked)
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiesterOhneCleanup().setUmsetzung(chkRiester.Checked);

            fillGUI();
        }

        /// <summary>
        /// Direktversicherung has no sub-route list, so selection and the chosen mark move together
        /// with the checkbox.
        /// </summary>
        private void chkBAVDV_CheckedChanged(object sender, EventArgs e)
        {
            // When fillGUI sets this box to checked, this still runs and sets both flags on the
            // Direktversicherung route.
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup().setSelektiert(chkBAVDV.Checked);
            // set IstAusgewaehlt:
            szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup().setIstAusgewaehlt(chkBAVDV.Checked);
            if (!chkBAVDV.Checked)
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup().setUmsetzung(chkBAVDV.Checked);

            fillGUI();
        }

        #region Vom Designer

        /// <summary>
        /// Builds the control tree and wires each checkbox's CheckedChanged and the combo box's
        /// ValueChanged to the handlers above. It also gives the second tab the key
        /// "utabDetailauswertung" that fillGUI looks up, binds cbBAVWege to bindingUKDZ, and starts
        /// chkRiester hidden and disabled until fillGUI enables it.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.chkRiester = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVDV = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.chkBAV = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.cbBAVWege = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingUKDZ = new System.Windows.Forms.BindingSource(this.components);
            this.schichtenmodell1 = new Common_UI.Components.Schichtenmodell.Schichtenmodell();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.lblBeruecksichtung = new Infragistics.Win.Misc.UltraLabel();
            this.pcbBedingtgeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.chkBasis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.chkPrivat = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.utabDetailauswertung = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.schichtenDetailCtrl1 = new Common_UI.CustomControls.Schichtenvergleich.SchichtenDetailCtrl();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraTabPageControl1.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVDV)).BeginInit();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingUKDZ)).BeginInit();
           
            ((System.ComponentModel.ISupportInitialize)(this.chkBasis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivat)).BeginInit();
            this.utabDetailauswertung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.flowLayoutPanel1);
            this.ultraTabPageControl1.Controls.Add(this.schichtenmodell1);
            this.ultraTabPageControl1.Controls.Add(this.lblHinweis);
            this.ultraTabPageControl1.Controls.Add(this.pcbUngeeignet);
            this.ultraTabPageControl1.Controls.Add(this.lblBeruecksichtung);
            this.ultraTabPageControl1.Controls.Add(this.pcbBedingtgeeignet);
            this.ultraTabPageControl1.Controls.Add(this.chkBasis);
            this.ultraTabPageControl1.Controls.Add(this.pcbGeeignet);
            this.ultraTabPageControl1.Controls.Add(this.chkPrivat);
            this.ultraTabPageControl1.Controls.Add(this.label15);
            this.ultraTabPageControl1.Controls.Add(this.label13);
            this.ultraTabPageControl1.Controls.Add(this.label14);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(769, 541);
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.chkRiester);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.chkBAVDV);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.flowLayoutPanel2);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(512, 187);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(247, 90);
            this.flowLayoutPanel1.TabIndex = 175;
            // 
            // chkRiester
            // 
            this.chkRiester.Enabled = false;
            this.chkRiester.Location = new System.Drawing.Point(0, 7);
            this.chkRiester.Margin = new System.Windows.Forms.Padding(0);
            this.chkRiester.Name = "chkRiester";
            this.chkRiester.Size = new System.Drawing.Size(207, 22);
            this.chkRiester.TabIndex = 167;
            this.chkRiester.Text = "kein Produkt";
            this.chkRiester.Visible = false;
            this.chkRiester.CheckedChanged += new System.EventHandler(this.chkRiester_CheckedChanged);
            // 
            // chkBAVDV
            // 
            this.chkBAVDV.Location = new System.Drawing.Point(0, 33);
            this.chkBAVDV.Margin = new System.Windows.Forms.Padding(0, 9, 0, 0);
            this.chkBAVDV.Name = "chkBAVDV";
            this.chkBAVDV.Size = new System.Drawing.Size(207, 22);
            this.chkBAVDV.TabIndex = 168;
            this.chkBAVDV.Text = "Direktversicherung";
            this.chkBAVDV.CheckedChanged += new System.EventHandler(this.chkBAVDV_CheckedChanged);
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAV);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.cbBAVWege);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(0, 59);
            this.flowLayoutPanel2.Margin = new System.Windows.Forms.Padding(0, 9, 0, 0);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(215, 23);
            this.flowLayoutPanel2.TabIndex = 178;
            // 
            // chkBAV
            // 
            this.chkBAV.Location = new System.Drawing.Point(0, 0);
            this.chkBAV.Margin = new System.Windows.Forms.Padding(0);
            this.chkBAV.Name = "chkBAV";
            this.chkBAV.Size = new System.Drawing.Size(17, 22);
            this.chkBAV.TabIndex = 168;
            this.chkBAV.CheckedChanged += new System.EventHandler(this.chkBAV_CheckedChanged);
            // 
            // cbBAVWege
            // 
            this.cbBAVWege.DataSource = this.bindingUKDZ;
            this.cbBAVWege.DisplayMember = "Value";
            this.cbBAVWege.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBAVWege.Location = new System.Drawing.Point(17, 1);
            this.cbBAVWege.Margin = new System.Windows.Forms.Padding(1, 0, 0, 0);
            this.cbBAVWege.Name = "cbBAVWege";
            this.cbBAVWege.Size = new System.Drawing.Size(169, 21);
            this.cbBAVWege.TabIndex = 172;
            this.cbBAVWege.ValueMember = "Key";
            this.cbBAVWege.ValueChanged += new System.EventHandler(this.cbBAVWege_SelectedIndexChanged);
            // 
            // bindingUKDZ
            // 
            this.bindingUKDZ.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            
            // 
            // schichtenmodell1
            // 
            this.schichtenmodell1.BackColor = System.Drawing.Color.Transparent;
            this.schichtenmodell1.BorderShadowColor = System.Drawing.Color.Empty;
            this.schichtenmodell1.ColorKopf = System.Drawing.Color.FromArgb(((int) (((byte) (105)))), ((int) (((byte) (105)))), ((int) (((byte) (105)))));
            this.schichtenmodell1.ColorSchichten = System.Drawing.Color.Gray;
            this.schichtenmodell1.FontEbenen = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte) (0)));
            this.schichtenmodell1.FontKopf = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte) (0)));
            this.schichtenmodell1.FontSchichten = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte) (0)));
            this.schichtenmodell1.Location = new System.Drawing.Point(16, 10);
            this.schichtenmodell1.Name = "schichtenmodell1";
            this.schichtenmodell1.SchichtentextAusrichtung = System.Drawing.StringFormatFlags.NoWrap;
            this.schichtenmodell1.Size = new System.Drawing.Size(465, 336);
            this.schichtenmodell1.TabIndex = 173;
            this.schichtenmodell1.Tag = "ignore";
            this.schichtenmodell1.TextColorEbenen = System.Drawing.Color.Black;
            this.schichtenmodell1.TextColorKopf = System.Drawing.Color.White;
            this.schichtenmodell1.TextColorSchichten = System.Drawing.Color.White;
            this.schichtenmodell1.VerhaeltnisSchichtTextZuBreite = 2;
            this.schichtenmodell1.ZweiteSchichtAufteilen = true;
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(198, 450);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(313, 50);
            this.lblHinweis.TabIndex = 174;
            this.lblHinweis.Text = "Bitte beantworten Sie alle Fragen zu den Anlagewünschen, damit eine Empfehlung ausgesprochen werden kann.";
            // 
            // pcbUngeeignet
            // 
            this.pcbUngeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbUngeeignet.Location = new System.Drawing.Point(201, 356);
            this.pcbUngeeignet.Name = "pcbUngeeignet";
            this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbUngeeignet.TabIndex = 160;
            // 
            // lblBeruecksichtung
            // 
            this.lblBeruecksichtung.Location = new System.Drawing.Point(509, 13);
            this.lblBeruecksichtung.Name = "lblBeruecksichtung";
            this.lblBeruecksichtung.Size = new System.Drawing.Size(242, 70);
            this.lblBeruecksichtung.TabIndex = 170;
            this.lblBeruecksichtung.Text = "Für nachfolgende Berechnungen sollen folgende Schichten/Versorgungswege berücksichtigt werden:";
            // 
            // pcbBedingtgeeignet
            // 
            this.pcbBedingtgeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBedingtgeeignet.Location = new System.Drawing.Point(201, 388);
            this.pcbBedingtgeeignet.Name = "pcbBedingtgeeignet";
            this.pcbBedingtgeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbBedingtgeeignet.TabIndex = 161;
            // 
            // chkBasis
            // 
            this.chkBasis.Location = new System.Drawing.Point(512, 274);
            this.chkBasis.Name = "chkBasis";
            this.chkBasis.Size = new System.Drawing.Size(207, 22);
            this.chkBasis.TabIndex = 169;
            this.chkBasis.Text = "Basisrente";
            this.chkBasis.CheckedChanged += new System.EventHandler(this.chkBasis_CheckedChanged);
            // 
            // pcbGeeignet
            // 
            this.pcbGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbGeeignet.Location = new System.Drawing.Point(201, 420);
            this.pcbGeeignet.Name = "pcbGeeignet";
            this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbGeeignet.TabIndex = 162;
            // 
            // chkPrivat
            // 
            this.chkPrivat.Location = new System.Drawing.Point(512, 125);
            this.chkPrivat.Name = "chkPrivat";
            this.chkPrivat.Size = new System.Drawing.Size(207, 22);
            this.chkPrivat.TabIndex = 166;
            this.chkPrivat.Text = "private Rente";
            this.chkPrivat.CheckedChanged += new System.EventHandler(this.chkPrivat_CheckedChanged);
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(245, 356);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(206, 24);
            this.label15.TabIndex = 163;
            this.label15.Text = "nicht empfehlenswert";
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(245, 420);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(206, 24);
            this.label13.TabIndex = 165;
            this.label13.Text = "empfehlenswert";
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(245, 388);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(206, 24);
            this.label14.TabIndex = 164;
            this.label14.Text = "eingeschränkt empfehlenswert";
            // 
            // utabDetailauswertung
            // 
            this.utabDetailauswertung.Controls.Add(this.schichtenDetailCtrl1);
            this.utabDetailauswertung.Location = new System.Drawing.Point(-10000, -10000);
            this.utabDetailauswertung.Name = "utabDetailauswertung";
            this.utabDetailauswertung.Size = new System.Drawing.Size(769, 541);
            // 
            // schichtenDetailCtrl1
            // 
            this.schichtenDetailCtrl1.Location = new System.Drawing.Point(3, 3);
            this.schichtenDetailCtrl1.Margin = new System.Windows.Forms.Padding(0);
            this.schichtenDetailCtrl1.Name = "schichtenDetailCtrl1";
            this.schichtenDetailCtrl1.Size = new System.Drawing.Size(760, 537);
            this.schichtenDetailCtrl1.Style = null;
            this.schichtenDetailCtrl1.TabIndex = 1;
            this.schichtenDetailCtrl1.Tag = "transparent";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.utabDetailauswertung);
            this.ultraTabControl1.Location = new System.Drawing.Point(14, 12);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(773, 567);
            this.ultraTabControl1.TabIndex = 112;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Überblick";
            ultraTab2.Key = "utabDetailauswertung";
            ultraTab2.TabPage = this.utabDetailauswertung;
            ultraTab2.Text = "Detailauswertung";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(769, 541);

            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalGap = 0;
            // 
            // Schichtenvergleich
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "Schichtenvergleich";
            this.Size = new System.Drawing.Size(804, 601);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVDV)).EndInit();
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBAV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingUKDZ)).EndInit();
            
            ((System.ComponentModel.ISupportInitialize)(this.chkBasis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivat)).EndInit();
            this.utabDetailauswertung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
