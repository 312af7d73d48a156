/*
 * A WinForms user control that shows a client's tax-deductible pension and provision expenses and,
 * when the client is married, the spouse's as well: compulsory pension contributions, existing
 * Basisrente, other provision contributions with an optional manual override, partner-director
 * cuts and the deductible totals. The Kunde model is the single source of truth. Each radio button
 * and field handler writes straight into it and then calls fillGUI, which asks
 * VorsorgeaufwendungenService for a fresh result and redraws every field. The constructor
 * snapshots the editable model values before anything writes to them, so ResetOldValues can
 * restore them. setReadOnly lets a caller lock the screen and supply the other-contribution
 * amounts shown in place of the model's.
 */
using System;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base.Application;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components;
using Common_UI.Util;
using Common_Base_Calc.Types;
using System.Drawing;
using Common_Core.Util;

namespace Common_UI.Vorsorgeaufwendungen
{
    /// <summary>
    /// Kunde, openInfoBox, registerKeyEventHandler and setVisualStyle are not declared here, so
    /// they come from UIBasisControl. Each handler below reaches the model through Kunde.
    /// </summary>
    public class Steuern : UIBasisControl
    {
        /// <summary>
        /// Values read at construction so ResetOldValues can restore the model after the adviser
        /// discards changes; readonly because they must stay the state from before editing.
        /// </summary>
        readonly private Decimal beitragSonstigeVorsorgeaufwendungenVI_Old;
        readonly private Decimal beitragSonstigeVorsorgeaufwendungenPA_Old;
        readonly private bool kuerzugHoechstbetragVI_Old;
        readonly private bool kuerzugHoechstbetragPA_Old;
        readonly private bool kuerzugVorwegabzugVI_Old;
        readonly private bool kuerzugVorwegabzugPA_Old;
        /// <summary>
        /// The manual flags are captured before checkManuelleEingabe runs, because its handler call
        /// already writes the flag during construction. A discard therefore also undoes that write.
        /// </summary>
        readonly private bool beiraegeManuellErfassenVI_Old;
        readonly private bool beiraegeManuellErfassenPA_Old;        
        /// <summary>
        /// This is false until setReadOnly is called, so the constructor's fill always uses model
        /// or calculated values.
        /// </summary>
        private bool isReadOnly = false;
        /// <summary>
        /// These amounts are set only through setReadOnly and stay zero until then.
        /// fillBeitragSonstigeVorsorgeaufwendungen reads them only when isReadOnly or
        /// beitraegeSonstigeVorsorgeaufwendungenVorgegeben is true.
        /// </summary>
        private Decimal beitragSonstigeVorsorgeaufwendungenVI;
        private Decimal beitragSonstigeVorsorgeaufwendungenPA;
        /// <summary>
        /// When this is true it outranks the calculated amount but not the model value in manual
        /// mode.
        /// </summary>
        private Boolean beitraegeSonstigeVorsorgeaufwendungenVorgegeben = false;
        /// <summary>
        /// fillGUI replaces this on every call, and fillBeitragSonstigeVorsorgeaufwendungen reads
        /// from it. That fill must therefore run after the assignment at the top of fillGUI.
        /// </summary>
        private Common_Core.Model.Adapter.Vorsorgeaufwendungen.OutputVorsorgeaufwendungen outputVorsorgeaufwendungen;





        #region AbschnittComponentDesigner
        /// <summary>
        ///  Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel lblBeitraegeSonstigePA;
        private Infragistics.Win.Misc.UltraLabel label6;
        /// <summary>
        /// label5 keeps the designer text unless the calculation year is 2009. Once replaced,
        /// nothing sets it back.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label9;

        /// <summary>
        /// checkVerheiratet hides this for an unmarried client, and fillGUI writes it only in the
        /// married branch.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA;
        /// <summary>
        /// This field is read-only. Its value comes from fillBeitragBasisrente, and
        /// calcBasisrenteVI is the way to change it.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naBeitraegeBasisrente;
        private Common_UI.Components.Input.CurrencyInput neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI;
        /// <summary>
        /// The two "sonstige" fields are editable only while "ja" is chosen. Their Validated
        /// handlers write the typed value into the model for the spouse and the client
        /// respectively.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neBeitraegeSonstigeAufwendungenPA;
        private Common_UI.Components.Input.CurrencyInput neBeitraegeSonstigeAufwendungenVI;
        /// <summary>
        /// This field and ciSonstigeVorsorgeaufwendungen show deductible amounts taken from the
        /// 2010 part of the calculation output.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput ciAltersvorsorgeaufwendungen;
        private Common_UI.Components.Input.CurrencyInput ciSonstigeVorsorgeaufwendungen;
        /// <summary>
        /// The two manual-entry buttons share groupBox2, so checking one unchecks the other, and
        /// only rdbManuellYes has a CheckedChanged handler.
        /// </summary>
        private RadioButton rdbManuellNo;
        private RadioButton rdbManuellYes;

        /// <summary>
        /// The constructor hides this button whatever the configuration says; the designer also
        /// starts it hidden.
        /// </summary>
        public Common_UI.ButtonControls.DetailButton btnVorsorgeaufwendungenDetails;
        protected Common_UI.ButtonControls.InfoButton btnInfo;

        



        /// <summary>
        /// fillGUI toggles only the two Höchstbetrag panels. The Vorwegabzug panels keep the
        /// designer's Visible=false, yet their radio buttons are still set from the model on every
        /// fill.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlKuerzungHoechstebtragVI;
        private Infragistics.Win.Misc.UltraPanel pnlKuerzungVorwegabzugVI;

        protected Common_UI.ButtonControls.InfoButton btnInfoKuerzungVorwegabzugVI;
        private Infragistics.Win.Misc.UltraLabel label4;
        private RadioButton rdbKuerzungVorwegabzugVINein;
        private RadioButton rdbKuerzungVorwegabzugVIJa;
        private Infragistics.Win.Misc.UltraPanel pnlKuerzungVorwegabzugPA;
        protected Common_UI.ButtonControls.InfoButton btnInfoKuerzungVorwegabzugPA;
        private Infragistics.Win.Misc.UltraLabel label7;
        private RadioButton rdbKuerzungVorwegabzugPANein;
        private RadioButton rdbKuerzungVorwegabzugPAJa;
        private Infragistics.Win.Misc.UltraPanel pnlKuerzungHoechstebtragPA;
        protected Common_UI.ButtonControls.InfoButton btnInfoKuerzungHoechstbetragPA;
        private Infragistics.Win.Misc.UltraLabel label3;
        private RadioButton rdbKuerzungHoechstbetragPANein;
        private RadioButton rdbKuerzungHoechstbetragPAJa;
        protected Common_UI.ButtonControls.InfoButton btnInfoKuerzungHoechstbetragVI;
        private Infragistics.Win.Misc.UltraLabel label1;
        private RadioButton rdbKuerzungHoechstbetragVINein;
        private RadioButton rdbKuerzungHoechstbetragVIJa;
        /// <summary>
        /// fillGUI shows this group only when at least one person on screen is a partner-director.
        /// </summary>
        public Infragistics.Win.Misc.UltraGroupBox grpKuerzungen;
        private Common_UI.Components.Input.CurrencyInput neAbzugsfaehigeVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraLabel label10;
        /// <summary>
        /// On the first fill with the cut group hidden, this box is moved up to the group's
        /// position.
        /// </summary>
        private Infragistics.Win.Misc.UltraGroupBox gbAbzugsfaehigeVorsorgeaufwendungen;
        protected Infragistics.Win.Misc.UltraLabel lblBeitraegeRentenversicherungPA;
        protected Infragistics.Win.Misc.UltraLabel lblBeitraegeRentenversicherungVI;
        /// <summary>
        /// This button opens the dialog for existing Basisrente and refills afterwards; read-only
        /// mode disables it.
        /// </summary>
        private Common_UI.ButtonControls.CalcButton calcBasisrenteVI;
        private Infragistics.Win.Misc.UltraPanel panel1;
        public ButtonControls.DetailButton btnAltersvorsorgeaufwendungenDetails;
        public ButtonControls.DetailButton btnSonstigeVorsorgeaufwendungenDetails;
        /// <summary>
        /// This one-shot guard makes sure the layout shrink in fillGUI is applied at most once per
        /// control instance.
        /// </summary>
        private Boolean isFirstStart = true;
        #endregion AbschnittComponentDesigner

        #region AbschnittFelder
        #endregion AbschnittFelder

        #region AbschnittKonstruktor
        /// <summary>
        /// The steps that follow the context check need the model. Every step reads Kunde, and the
        /// snapshots must be taken before fillGUI or checkManuelleEingabe can write to it.
        /// </summary>
        public Steuern()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
            // With no application context, such as in the designer, the model is not accessed and
            // the control stays with its designer defaults.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            // The other two detail buttons follow a single UI setting, so they are either both
            // shown or both hidden.
            btnVorsorgeaufwendungenDetails.Visible = false;
            btnAltersvorsorgeaufwendungenDetails.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBtnVorsorgeaufwendungenDetails();
            btnSonstigeVorsorgeaufwendungenDetails.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBtnVorsorgeaufwendungenDetails();

            if (Kunde.isVerheiratet())
            {
                // Spouse values are captured only when married; otherwise these fields keep their
                // default of zero and false, and ResetOldValues does not write them back.
                beitragSonstigeVorsorgeaufwendungenPA_Old = Kunde.getEhegatte().getSozialversicherungsdaten().getBeitragSonstigeVorsorgeaufwendungen();
                kuerzugHoechstbetragPA_Old = Kunde.getEhegatte().getSozialversicherungsdaten().isKuerzungHoechstbetragBasisrenteGGF();
                kuerzugVorwegabzugPA_Old = Kunde.getEhegatte().getSteuerdaten().isKuerzungVorwegabzugGGF();
                beiraegeManuellErfassenPA_Old = Kunde.getEhegatte().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell();
            }

            // The client's values are captured whether or not the client is married, and
            // ResetOldValues always writes them back.
            beitragSonstigeVorsorgeaufwendungenVI_Old = Kunde.getInteressent().getSozialversicherungsdaten().getBeitragSonstigeVorsorgeaufwendungen();
            kuerzugHoechstbetragVI_Old = Kunde.getInteressent().getSozialversicherungsdaten().isKuerzungHoechstbetragBasisrenteGGF();
            kuerzugVorwegabzugVI_Old = Kunde.getInteressent().getSteuerdaten().isKuerzungVorwegabzugGGF();
            beiraegeManuellErfassenVI_Old = Kunde.getInteressent().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell();

            // Order matters: the spouse fields are hidden first, then filled, then the manual mode
            // is applied, which refills once more.
            checkVerheiratet();
            // This first fill already sets the cut radio buttons. Where they differ from the
            // designer defaults, their handlers fire and write the same model values back.
            fillGUI();
            checkManuelleEingabe();
        }
        #endregion AbschnittKonstruktor

        #region AbschnittEigeneFunktionen

        /// <summary>
        /// Switches the screen to read-only or to values given by the caller. The given amounts are
        /// shown in place of the model values, see fillBeitragSonstigeVorsorgeaufwendungen.
        /// </summary>
        public void setReadOnly(bool isReadOnly1, Decimal beitragSonstigeVorsorgeaufwendungenVI1, Decimal beitragSonstigeVorsorgeaufwendungenPA1, Boolean beitraegeSonstigeVorsorgeaufwendungenVorgegeben1)
        {
            // Stored before fillGUI runs, because fillGUI reads these fields.
            beitraegeSonstigeVorsorgeaufwendungenVorgegeben = beitraegeSonstigeVorsorgeaufwendungenVorgegeben1;            
            // Stored before fillGUI runs, because fillGUI uses this flag both for the value source
            // and for locking the fields.
            this.isReadOnly = isReadOnly1;

            beitragSonstigeVorsorgeaufwendungenVI = beitragSonstigeVorsorgeaufwendungenVI1;
            beitragSonstigeVorsorgeaufwendungenPA = beitragSonstigeVorsorgeaufwendungenPA1;

            // Calling setReadOnly(false, …) later re-enables the radio buttons and the calc button
            // on this refill. It does not unlock the "sonstige" fields; only the manual handler
            // unlocks them.
            fillGUI();
        }

        /// <summary>
        /// Every handler ends here, so the method is built to run repeatedly. It recomputes,
        /// rewrites all values and visibilities, and has only one one-time side effect, the layout
        /// shrink guarded by isFirstStart. For a married couple where only the spouse is a
        /// partner-director, it shows grpKuerzungen, hides the client's Höchstbetrag panel and
        /// shows the spouse's.
        /// </summary>
        public override void fillGUI()
        {
            // The output is recalculated from the current model on every refill, so all shown
            // amounts reflect changes just written by the handlers.
            outputVorsorgeaufwendungen = VorsorgeaufwendungenService.getVorsorgeaufwendungen(Kunde);

            // Only for a calculation year of 2009 is the label changed to the older legal wording.
            if (AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() == 2009)
                label5.Text = "nach Recht bis 2009 (§ 10 Abs. 3 und 4 EStG)";

            // Both fallback kinds of compulsory cover are labelled as the statutory pension
            // insurance rather than by their own enum text.
            if (Kunde.getInteressent().getPflichtversorgung().Equals(Pflichtversorgung.Hilfsweise_gesetzliche_Rentenversicherung) || Kunde.getInteressent().getPflichtversorgung().Equals(Pflichtversorgung.Pauschal_gesetzliche_Rentenversicherung))
                this.lblBeitraegeRentenversicherungVI.Text = string.Format("Jahresbeitrag {0} (Interessent)", "gesetzliche Rentenversicherung");
            else
                this.lblBeitraegeRentenversicherungVI.Text = string.Format("Jahresbeitrag {0} (Interessent)", EnumTextPairProvider.getEnumTextPair(Kunde.getInteressent().getPflichtversorgung()).Text);

            // The Basisrente sum is read from the model's Versorgungssituation, not from
            // outputVorsorgeaufwendungen, so it does not depend on the calculation above.
            fillBeitragBasisrente();
            // The client's row is filled for every client; the spouse's row is filled only in the
            // married branch further down.
            fillBeitragSonstigeVorsorgeaufwendungen(VIPA.VI);

            neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.Value = outputVorsorgeaufwendungen.getBeitragPflichtversorgung(VIPA.VI);

            // These three totals always come from the 2010 output getters. The 2009 branch above
            // changes only the label text, not which values are shown.
            ciSonstigeVorsorgeaufwendungen.Value = outputVorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010();
            ciAltersvorsorgeaufwendungen.Value = outputVorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getAbzugsfaehigeAltersvorsorgeAufwendungen2010();
            neAbzugsfaehigeVorsorgeaufwendungen.Value = outputVorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getIngesamtAbzugsfaehig2010();

            // The cut options appear only for a client whose occupational group is
            // partner-director.
            if (Kunde.getInteressent().getBerufsgruppe().Equals(Berufsgruppe.Gesellschafter_Geschaeftsfuehrer_GGF))
            {
                // The client's radio buttons are set only inside this branch. For a non-GGF client
                // they keep whatever state they last had while their panel is hidden.
                this.pnlKuerzungHoechstebtragVI.Visible = true;
                // Setting Checked here can raise the Ja handler, which writes the same value back
                // and calls fillGUI again; this settles because the value then matches the model.
                this.rdbKuerzungHoechstbetragVIJa.Checked = Kunde.getInteressent().getSozialversicherungsdaten().isKuerzungHoechstbetragBasisrenteGGF();
                this.rdbKuerzungHoechstbetragVINein.Checked = !Kunde.getInteressent().getSozialversicherungsdaten().isKuerzungHoechstbetragBasisrenteGGF();

                this.rdbKuerzungVorwegabzugVIJa.Checked = Kunde.getInteressent().getSteuerdaten().isKuerzungVorwegabzugGGF();
                this.rdbKuerzungVorwegabzugVINein.Checked = !Kunde.getInteressent().getSteuerdaten().isKuerzungVorwegabzugGGF();
            }
            else
            {
                this.pnlKuerzungHoechstebtragVI.Visible = false;
            }

            if (Kunde.isVerheiratet())
            {
                // For an unmarried client the spouse's fields are neither filled nor shown, so no
                // spouse data is read.
                fillBeitragSonstigeVorsorgeaufwendungen(VIPA.PA);

                if (Kunde.getEhegatte().getPflichtversorgung().Equals(Pflichtversorgung.Hilfsweise_gesetzliche_Rentenversicherung) || Kunde.getEhegatte().getPflichtversorgung().Equals(Pflichtversorgung.Pauschal_gesetzliche_Rentenversicherung))
                    this.lblBeitraegeRentenversicherungPA.Text = string.Format("Jahresbeitrag {0} (Partner)", "gesetzliche Rentenversicherung");
                else
                    this.lblBeitraegeRentenversicherungPA.Text = string.Format("Jahresbeitrag {0} (Partner)", EnumTextPairProvider.getEnumTextPair(Kunde.getEhegatte().getPflichtversorgung()).Text);

                neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.Value = outputVorsorgeaufwendungen.getBeitragPflichtversorgung(VIPA.PA);

                if (Kunde.getEhegatte().getBerufsgruppe().Equals(Berufsgruppe.Gesellschafter_Geschaeftsfuehrer_GGF))
                {
                    // As on the client side, a change of Checked here raises the PA Ja handler.
                    // That handler writes the same value to the spouse and fills again.
                    this.rdbKuerzungHoechstbetragPAJa.Checked = Kunde.getEhegatte().getSozialversicherungsdaten().isKuerzungHoechstbetragBasisrenteGGF();
                    this.rdbKuerzungHoechstbetragPANein.Checked = !Kunde.getEhegatte().getSozialversicherungsdaten().isKuerzungHoechstbetragBasisrenteGGF();

                    this.rdbKuerzungVorwegabzugPAJa.Checked = Kunde.getEhegatte().getSteuerdaten().isKuerzungVorwegabzugGGF();
                    this.rdbKuerzungVorwegabzugPANein.Checked = !Kunde.getEhegatte().getSteuerdaten().isKuerzungVorwegabzugGGF();

                    this.pnlKuerzungHoechstebtragPA.Visible = true;
                }
                else
                {
                    this.pnlKuerzungHoechstebtragPA.Visible = false;
                }
            }
            else
            {
                this.pnlKuerzungHoechstebtragPA.Visible = false;
            }

            //#N Nur anzeigen, wenn auch tatsächlich Werte vorhanden sind.
            if (Kunde.isVerheiratet() && (Kunde.getEhegatte().getBerufsgruppe().Equals(Berufsgruppe.Gesellschafter_Geschaeftsfuehrer_GGF) || Kunde.getInteressent().getBerufsgruppe().Equals(Berufsgruppe.Gesellschafter_Geschaeftsfuehrer_GGF)))
            {
                // For a married couple, one partner-director is enough to show the group. Each
                // person's panel is then shown or hidden on its own above.
                this.grpKuerzungen.Visible = true;
            }
            else if (!Kunde.isVerheiratet() && Kunde.getInteressent().getBerufsgruppe().Equals(Berufsgruppe.Gesellschafter_Geschaeftsfuehrer_GGF))
            {
                this.grpKuerzungen.Visible = true;
            }
            else
            {
                // Take an unmarried client who is not a partner-director. With the designer
                // layout, the box moves from y=411 to y=323 and the control shrinks from 555 to
                // 475 pixels, because the group is 80 pixels high.
                this.grpKuerzungen.Visible = false;
                // The group is hidden and its height removed from the control only on the first
                // run; without isFirstStart every later fillGUI would shrink the control again and
                // move the box repeatedly.
                if (isFirstStart)
                {
                    // Moves the deductible box up into the space the hidden group leaves, so no
                    // gap remains.
                    this.gbAbzugsfaehigeVorsorgeaufwendungen.Location = this.grpKuerzungen.Location;
                    this.Height -= this.grpKuerzungen.Height;
                    isFirstStart = false;
                }
            }

            // Read-only only ever locks the fields here; unlocking happens in
            // radioManuell_CheckedChanged when "ja" is chosen.
            if (isReadOnly)
            {
                neBeitraegeSonstigeAufwendungenVI.ReadOnly = true;
                neBeitraegeSonstigeAufwendungenPA.ReadOnly = true;
            }

            // The cut buttons are disabled in read-only mode, and a later fill with isReadOnly
            // false enables them again.
            rdbKuerzungHoechstbetragVIJa.Enabled = !isReadOnly;
            rdbKuerzungHoechstbetragVINein.Enabled = !isReadOnly;
            rdbKuerzungHoechstbetragPAJa.Enabled = !isReadOnly;
            rdbKuerzungHoechstbetragPANein.Enabled = !isReadOnly;

            rdbKuerzungVorwegabzugVIJa.Enabled = !isReadOnly;
            rdbKuerzungVorwegabzugVINein.Enabled = !isReadOnly;
            rdbKuerzungVorwegabzugPAJa.Enabled = !isReadOnly;
            rdbKuerzungVorwegabzugPANein.Enabled = !isReadOnly;

            // The manual choice stays usable in read-only mode when the values are given by the
            // caller.
            rdbManuellYes.Enabled = !isReadOnly || beitraegeSonstigeVorsorgeaufwendungenVorgegeben;
            rdbManuellNo.Enabled = !isReadOnly || beitraegeSonstigeVorsorgeaufwendungenVorgegeben;

            // In read-only mode the existing Basisrente can no longer be edited from here.
            calcBasisrenteVI.Enabled = !isReadOnly;

            // Visibility of the deductible box comes from configuration and is set last, so it
            // overrides nothing above.
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowSteuernVorsorgeaufwendungen();
            
        }

        /// <summary>
        /// Picks the source of the shown amount by priority: values passed to setReadOnly, then the
        /// model value when manual entry is on, then the values given by the caller, then the
        /// calculated sum of all other contributions.
        /// </summary>
        private void fillBeitragSonstigeVorsorgeaufwendungen(VIPA vipa)
        {

            // Any value other than VIPA.VI takes the spouse branch, so callers pass VI or PA only.
            if (vipa.Equals(VIPA.VI))
            {
                // In read-only mode the amount given to setReadOnly wins, even over an amount
                // entered manually in the model. For example, setReadOnly(true, 1500, 0, false)
                // shows 1,500 whatever the model holds.
                if (isReadOnly)
                {
                    neBeitraegeSonstigeAufwendungenVI.Value = beitragSonstigeVorsorgeaufwendungenVI;
                }
                else if (Kunde.getInteressent().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell())
                {
                    neBeitraegeSonstigeAufwendungenVI.Value = Kunde.getInteressent().getSozialversicherungsdaten().getBeitragSonstigeVorsorgeaufwendungen();
                }
                else if (beitraegeSonstigeVorsorgeaufwendungenVorgegeben)
                {
                    neBeitraegeSonstigeAufwendungenVI.Value = beitragSonstigeVorsorgeaufwendungenVI;
                }
                else {
                    // When nothing else applies, the field shows the calculation input's sum of
                    // all other provision contributions. The Validated handler does not store this
                    // amount, because "ja" is not chosen.
                    neBeitraegeSonstigeAufwendungenVI.Value = outputVorsorgeaufwendungen.getInputVorsorgeaufwendungen().getBeitraegeAllerSonstigenVorsorgeaufwendungen(VIPA.VI);
                }
            }
            else
            {
                if (isReadOnly)
                {
                    neBeitraegeSonstigeAufwendungenPA.Value = beitragSonstigeVorsorgeaufwendungenPA;
                }
                else if (Kunde.getInteressent().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell())
                {
                    neBeitraegeSonstigeAufwendungenPA.Value = Kunde.getEhegatte().getSozialversicherungsdaten().getBeitragSonstigeVorsorgeaufwendungen();
                }
                else if (beitraegeSonstigeVorsorgeaufwendungenVorgegeben)
                {
                    neBeitraegeSonstigeAufwendungenPA.Value = beitragSonstigeVorsorgeaufwendungenPA;

                }
                else
                {
                    // This is the same calculated source as for the client, requested for the
                    // spouse.
                    neBeitraegeSonstigeAufwendungenPA.Value = outputVorsorgeaufwendungen.getInputVorsorgeaufwendungen().getBeitraegeAllerSonstigenVorsorgeaufwendungen(VIPA.PA);
                }
            }
        }

        /// <summary>
        /// Sums the existing Basisrente for client and spouse in the calculation year, e.g. 1,200
        /// and 800 give 2,000.
        /// </summary>
        private void fillBeitragBasisrente()
        {
            // The year is read from the application context on each call, so a changed calculation
            // date shows up at the next fill.
            Decimal beitragBasisrente = Kunde.getVersorgungssituation().getVorhandeneBasisrenteJahrI(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VIPA.VI) + Kunde.getVersorgungssituation().getVorhandeneBasisrenteJahrI(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VIPA.PA);
            naBeitraegeBasisrente.Value = beitragBasisrente;
        }

        /// <summary>
        /// For an unmarried client the spouse rows are hidden once; nothing here shows them again.
        /// </summary>
        private void checkVerheiratet()
        {
            // A married client keeps the designer visibility, and nothing here or in fillGUI shows
            // these rows again after hiding them.
            if (Kunde.isVerheiratet())
                return;

            this.lblBeitraegeRentenversicherungPA.Visible = false;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.Visible = false;

            this.lblBeitraegeSonstigePA.Visible = false;
            this.neBeitraegeSonstigeAufwendungenPA.Visible = false;
        }

        /// <summary>
        /// When married, "ja" is chosen if either person has manual entry; "nein" only if neither
        /// does.
        /// </summary>
        private void checkManuelleEingabe()
        {
            if (Kunde.isVerheiratet())
            {
                // If only the spouse has manual entry, "ja" is still chosen. The handler then
                // writes true for both people, so afterwards both flags are set.
                this.rdbManuellYes.Checked = Kunde.getInteressent().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell() || Kunde.getEhegatte().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell();
                this.rdbManuellNo.Checked = !Kunde.getInteressent().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell() && !Kunde.getEhegatte().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell();
            }
            else
            {
                // Neither button is checked in the designer. Checking "ja" here raises the handler
                // at once, while checking only "nein" does not.
                this.rdbManuellYes.Checked = Kunde.getInteressent().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell();
                this.rdbManuellNo.Checked = !Kunde.getInteressent().getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell();
            }
            // Radio buttons are set without their events firing the handler in every case, so it
            // is called directly once to apply the read-only state and the manual flag that match
            // the loaded data; it also ends in fillGUI.
            radioManuell_CheckedChanged(null, null);
        }

        #endregion

        #region AbschnittEventhandling



        /// <summary>
        /// Only rdbManuellYes is wired to this handler, but CheckedChanged fires on both checking
        /// and unchecking, so switching to "nein" also arrives here. It writes the manual flag into
        /// the model for the client and, when married, the spouse as well, then refills the screen.
        /// </summary>
        private void radioManuell_CheckedChanged(object sender, EventArgs e)
        {
            // If neither button were checked, nothing would be written to the model and only the
            // refill at the end would run.
            if (rdbManuellYes.Checked)
            {
                // In read-only mode this unlock is overridden by the fillGUI call at the end,
                // which sets ReadOnly back to true. The lock therefore wins because of the order
                // of the two steps.
                neBeitraegeSonstigeAufwendungenVI.ReadOnly = false;
                neBeitraegeSonstigeAufwendungenPA.ReadOnly = false;

                neBeitraegeSonstigeAufwendungenVI.TabStop = true;
                neBeitraegeSonstigeAufwendungenPA.TabStop = true;
                
                // Choosing "ja" turns manual entry on for both people. From then on,
                // fillBeitragSonstigeVorsorgeaufwendungen shows the amounts stored in the model.
                Kunde.getInteressent().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(true);
                if (Kunde.isVerheiratet())
                    Kunde.getEhegatte().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(true);
            }
            else if (rdbManuellNo.Checked)
            {
                neBeitraegeSonstigeAufwendungenVI.ReadOnly = true;
                neBeitraegeSonstigeAufwendungenPA.ReadOnly = true; 
               
                neBeitraegeSonstigeAufwendungenVI.TabStop = false;
                neBeitraegeSonstigeAufwendungenPA.TabStop = false;
                
                // Choosing "nein" turns manual entry off for both. The fields then show the
                // calculated sum again, and amounts typed earlier stay stored in the model but are
                // no longer shown.
                Kunde.getInteressent().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(false);
                if (Kunde.isVerheiratet())
                    Kunde.getEhegatte().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(false);
            }
            
            // Refilling after the flag changes makes fillBeitragSonstigeVorsorgeaufwendungen
            // choose its value source again, from the model when manual and from the calculated
            // input otherwise.
            fillGUI();
        }

        /// <summary>
        /// Writes back the values captured in the constructor, for the client always and for the
        /// spouse only when married.
        /// </summary>
        public void ResetOldValues()
        {
            // This method does not refill the screen. The restored values appear only at the next
            // fillGUI call.
            Kunde.getInteressent().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungen(beitragSonstigeVorsorgeaufwendungenVI_Old);
            Kunde.getInteressent().getSozialversicherungsdaten().setKuerzungHoechstbetragBasisrenteGGF(kuerzugHoechstbetragVI_Old);
            Kunde.getInteressent().getSteuerdaten().setKuerzungVorwegabzugGGF(kuerzugVorwegabzugVI_Old);
            Kunde.getInteressent().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(beiraegeManuellErfassenVI_Old);

            // For an unmarried client the spouse snapshots were never read, so writing their
            // defaults is skipped.
            if (Kunde.isVerheiratet())
            {
                Kunde.getEhegatte().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungen(beitragSonstigeVorsorgeaufwendungenPA_Old);
                Kunde.getEhegatte().getSozialversicherungsdaten().setKuerzungHoechstbetragBasisrenteGGF(kuerzugHoechstbetragPA_Old);
                Kunde.getEhegatte().getSteuerdaten().setKuerzungVorwegabzugGGF(kuerzugVorwegabzugPA_Old);
                Kunde.getEhegatte().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(beiraegeManuellErfassenPA_Old);
            }
        }

        /// <summary>
        /// The typed amount is stored only in manual mode; otherwise the field shows a calculated
        /// value that must not be written to the model.
        /// </summary>
        private void neBeitraegeSonstigeAufwendungenPA_Validated(object sender, EventArgs e)
        {
            // Validated runs after the field loses focus and passes validation. In manual mode a
            // typed 2,400 is stored for the spouse, and the refill reads that 2,400 back from the
            // model.
            if (rdbManuellYes.Checked)
            {
                Kunde.getEhegatte().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungen(neBeitraegeSonstigeAufwendungenPA.Value);
                fillGUI();
            }
        }

        private void neBeitraegeSonstigeAufwendungenVI_Validated(object sender, EventArgs e)
        {
            // This mirrors the spouse handler for the client. In read-only mode the refill shows
            // the amount given to setReadOnly, not the typed one.
            if (rdbManuellYes.Checked)
            {
                Kunde.getInteressent().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungen(neBeitraegeSonstigeAufwendungenVI.Value);
                fillGUI();
            }
        }
        
        private void btnInfo_Click(object sender, EventArgs e)
        {
            // openInfoBox gets a text key followed by two titles, the same pattern used by the
            // other info buttons.
            openInfoBox("InfoSonstigeVorsorgeaufwendungen", "Sonstige Vorsorgeaufwendungen", "Sonstige Vorsorgeaufwendungen");
        }

        /// <summary>
        /// Each Ja handler also covers a switch to "nein", since unchecking Ja raises the same
        /// event and Checked is then false.
        /// </summary>
        private void rdbKuerzungHoechstbetragVIJa_CheckedChanged(object sender, EventArgs e)
        {
            // Only the Ja button is wired, so each switch between ja and nein raises this handler
            // exactly once.
            Kunde.getInteressent().getSozialversicherungsdaten().setKuerzungHoechstbetragBasisrenteGGF(rdbKuerzungHoechstbetragVIJa.Checked);
            fillGUI();
        }

        private void rdbKuerzungHoechstbetragPAJa_CheckedChanged(object sender, EventArgs e)
        {
            // This writes to the spouse, so it relies on the panel being reachable only for a
            // married client.
            Kunde.getEhegatte().getSozialversicherungsdaten().setKuerzungHoechstbetragBasisrenteGGF(rdbKuerzungHoechstbetragPAJa.Checked);
            fillGUI();
        }

        private void rdbKuerzungVorwegabzugVIJa_CheckedChanged(object sender, EventArgs e)
        {
            Kunde.getInteressent().getSteuerdaten().setKuerzungVorwegabzugGGF(rdbKuerzungVorwegabzugVIJa.Checked);
            fillGUI();
        }

        private void rdbKuerzungVorwegabzugPAJa_CheckedChanged(object sender, EventArgs e)
        {
            Kunde.getEhegatte().getSteuerdaten().setKuerzungVorwegabzugGGF(rdbKuerzungVorwegabzugPAJa.Checked);
            fillGUI();
        }

        private void btnInfoKuerzungHoechstbetragVI_Click(object sender, EventArgs e)
        {
            // The client and spouse buttons open the same info text.
            openInfoBox("InfoEinkommenGGFKuerzungBasisrente", "Kürzung Höchstbetrag Basisrente", "Kürzung Höchstbetrag Basisrente");
        }

        private void btnInfoKuerzungHoechstbetragPA_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoEinkommenGGFKuerzungBasisrente", "Kürzung Höchstbetrag Basisrente", "Kürzung Höchstbetrag Basisrente");
        }

        private void btnInfoKuerzungVorwegabzugVI_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoEinkommenGGFKuerzungVorwegabzug", "Kürzung Vorwegabzug", "Kürzung Vorwegabzug");
        }

        private void btnInfoKuerzungVorwegabzugPA_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoEinkommenGGFKuerzungVorwegabzug", "Kürzung Vorwegabzug", "Kürzung Vorwegabzug");
        }

        /// <summary>
        /// Refills after the dialog closes so a changed existing Basisrente appears in the sum.
        /// </summary>
        private void calcBasisrenteVI_Click(object sender, EventArgs e)
        {
            // The dialog is modal, and the refill runs however the dialog was closed.
            ErfassungBestehendeBasisrente erfassungBestehendeBasisrente = new ErfassungBestehendeBasisrente();
            erfassungBestehendeBasisrente.ShowDialog();
            fillGUI();
        }

        /// <summary>
        /// This is protected virtual, so a derived screen can replace the detail dialog; the button
        /// itself stays hidden after construction.
        /// </summary>
        protected virtual void btnVorsorgeaufwendungenDetails_Click(object sender, EventArgs e)
        {            
            // The detail dialogs get a fresh input built from the current model and calculation
            // year, so they show the state at the moment of the click.
            VorsorgeaufwendungenScreenNeu formVorsorgeaufwendungenScreenNeu = new VorsorgeaufwendungenScreenNeu(new InputVorsorgeaufwendungen(Kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()), false, true, null);
            formVorsorgeaufwendungenScreenNeu.Titel = VorsorgeaufwendungenTexte.varTitel();
            // Unlike calcBasisrenteVI_Click, the detail dialogs are not followed by a refill, so
            // they only display values.
            formVorsorgeaufwendungenScreenNeu.ShowDialog(this);
        }

        private void btnAltersvorsorgeaufwendungenDetails_Click(object sender, EventArgs e)
        {
            // Each click builds its input from the current model and calculation year, so the
            // dialog matches the values on screen.
            AltersvorsorgeaufwendungenDetails altersvorsorgeaufwendungenDetails = new AltersvorsorgeaufwendungenDetails(new InputVorsorgeaufwendungen(Kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()), false, true, null);
            altersvorsorgeaufwendungenDetails.ShowDialog(this);
        }

        private void btnSonstigeVorsorgeaufwendungenDetails_Click(object sender, EventArgs e)
        {
            // This follows the same pattern as the Altersvorsorge details, for the other provision
            // expenses.
            SonstigeVorsorgeaufwendungenDetails sonstigeVorsorgeaufwendungenDetails = new SonstigeVorsorgeaufwendungenDetails(new InputVorsorgeaufwendungen(Kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()), false, true, null);
            sonstigeVorsorgeaufwendungenDetails.ShowDialog(this);
        }
        #endregion AbschnittEventhandling

        #region AbschnittPropertiesPublicLese
        #endregion AbschnittPropertiesPublicLese
        #region AbschnittPropertiesPrivateLese
        #endregion AbschnittPropertiesPrivateLese
        #region AbschnittPropertiesPublicSchreibe
        #endregion AbschnittPropertiesPublicSchreibe
        #region AbschnittPropertiesPrivateSchreibe
        #endregion AbschnittPropertiesPrivateSchreibe

        #region AbschnittAufgeschobeneAktionen
        #endregion AbschnittAufgeschobeneAktionen
        #region AbschnittPublicMethoden

        #endregion
        #region AbschnittPrivateMethoden

        #endregion
        #region AbschnittStandardMethoden
        /// <summary>
        ///  Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so the null check keeps Dispose from
            // throwing and only the base class cleanup runs.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }


        #endregion

        #region Component Designer generated code
        /// <summary>
        ///  Required method for Designer support - do not modify
        ///  the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance154 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance155 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance156 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.calcBasisrenteVI = new Common_UI.ButtonControls.CalcButton();
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA = new Common_UI.Components.Input.CurrencyInput();
            this.naBeitraegeBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI = new Common_UI.Components.Input.CurrencyInput();
            this.lblBeitraegeRentenversicherungPA = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblBeitraegeRentenversicherungVI = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.rdbManuellNo = new System.Windows.Forms.RadioButton();
            this.rdbManuellYes = new System.Windows.Forms.RadioButton();
            this.neBeitraegeSonstigeAufwendungenPA = new Common_UI.Components.Input.CurrencyInput();
            this.neBeitraegeSonstigeAufwendungenVI = new Common_UI.Components.Input.CurrencyInput();
            this.lblBeitraegeSonstigePA = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.gbAbzugsfaehigeVorsorgeaufwendungen = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAltersvorsorgeaufwendungenDetails = new Common_UI.ButtonControls.DetailButton();
            this.btnSonstigeVorsorgeaufwendungenDetails = new Common_UI.ButtonControls.DetailButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.neAbzugsfaehigeVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.btnVorsorgeaufwendungenDetails = new Common_UI.ButtonControls.DetailButton();
            this.ciAltersvorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.ciSonstigeVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.grpKuerzungen = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlKuerzungVorwegabzugPA = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfoKuerzungVorwegabzugPA = new Common_UI.ButtonControls.InfoButton();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbKuerzungVorwegabzugPANein = new System.Windows.Forms.RadioButton();
            this.rdbKuerzungVorwegabzugPAJa = new System.Windows.Forms.RadioButton();
            this.pnlKuerzungHoechstebtragPA = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfoKuerzungHoechstbetragPA = new Common_UI.ButtonControls.InfoButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbKuerzungHoechstbetragPANein = new System.Windows.Forms.RadioButton();
            this.rdbKuerzungHoechstbetragPAJa = new System.Windows.Forms.RadioButton();
            this.pnlKuerzungHoechstebtragVI = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfoKuerzungHoechstbetragVI = new Common_UI.ButtonControls.InfoButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbKuerzungHoechstbetragVINein = new System.Windows.Forms.RadioButton();
            this.rdbKuerzungHoechstbetragVIJa = new System.Windows.Forms.RadioButton();
            this.pnlKuerzungVorwegabzugVI = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfoKuerzungVorwegabzugVI = new Common_UI.ButtonControls.InfoButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbKuerzungVorwegabzugVINein = new System.Windows.Forms.RadioButton();
            this.rdbKuerzungVorwegabzugVIJa = new System.Windows.Forms.RadioButton();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitraegeSonstigeAufwendungenPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitraegeSonstigeAufwendungenVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbAbzugsfaehigeVorsorgeaufwendungen)).BeginInit();
            this.gbAbzugsfaehigeVorsorgeaufwendungen.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neAbzugsfaehigeVorsorgeaufwendungen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ciAltersvorsorgeaufwendungen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ciSonstigeVorsorgeaufwendungen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKuerzungen)).BeginInit();
            this.grpKuerzungen.SuspendLayout();
            this.pnlKuerzungVorwegabzugPA.ClientArea.SuspendLayout();
            this.pnlKuerzungVorwegabzugPA.SuspendLayout();
            this.pnlKuerzungHoechstebtragPA.ClientArea.SuspendLayout();
            this.pnlKuerzungHoechstebtragPA.SuspendLayout();
            this.pnlKuerzungHoechstebtragVI.ClientArea.SuspendLayout();
            this.pnlKuerzungHoechstebtragVI.SuspendLayout();
            this.pnlKuerzungVorwegabzugVI.ClientArea.SuspendLayout();
            this.pnlKuerzungVorwegabzugVI.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox1.Controls.Add(this.calcBasisrenteVI);
            this.groupBox1.Controls.Add(this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA);
            this.groupBox1.Controls.Add(this.naBeitraegeBasisrente);
            this.groupBox1.Controls.Add(this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI);
            this.groupBox1.Controls.Add(this.lblBeitraegeRentenversicherungPA);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.lblBeitraegeRentenversicherungVI);
            this.groupBox1.Location = new System.Drawing.Point(0, 3);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(527, 170);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.Text = "Anzusetzende Beiträge (Altersvorsorgeaufwendungen)";
       
            // 
            // calcBasisrenteVI
            // 
            appearance154.BackColor = System.Drawing.Color.Blue;
            appearance154.ForeColor = System.Drawing.Color.Blue;
            this.calcBasisrenteVI.Appearance = appearance154;
            this.calcBasisrenteVI.BackColorInternal = System.Drawing.Color.Blue;
            this.calcBasisrenteVI.ForeColor = System.Drawing.Color.Blue;
            this.calcBasisrenteVI.Location = new System.Drawing.Point(353, 95);
            this.calcBasisrenteVI.Name = "calcBasisrenteVI";
            this.calcBasisrenteVI.Size = new System.Drawing.Size(22, 22);
            this.calcBasisrenteVI.TabIndex = 4;
            this.calcBasisrenteVI.TabStop = false;
            this.calcBasisrenteVI.Tag = "calcButton";
            this.calcBasisrenteVI.Click += new System.EventHandler(this.calcBasisrenteVI_Click);
            		
            // 
            // neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA
            // 
            appearance155.BackColor = System.Drawing.SystemColors.Control;
            appearance155.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.Appearance = appearance155;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.AutoSize = false;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.BackColor = System.Drawing.SystemColors.Control;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.Location = new System.Drawing.Point(383, 62);
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.Name = "neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA";
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.PromptChar = ' ';
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.ReadOnly = true;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.Size = new System.Drawing.Size(127, 22);
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.TabIndex = 2;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA.TabStop = false;
            // 
            // naBeitraegeBasisrente
            // 
            appearance156.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitraegeBasisrente.Appearance = appearance156;
            this.naBeitraegeBasisrente.AutoSize = false;
            this.naBeitraegeBasisrente.Location = new System.Drawing.Point(383, 95);
            this.naBeitraegeBasisrente.Name = "naBeitraegeBasisrente";
            this.naBeitraegeBasisrente.PromptChar = ' ';
            this.naBeitraegeBasisrente.ReadOnly = true;
            this.naBeitraegeBasisrente.Size = new System.Drawing.Size(127, 22);
            this.naBeitraegeBasisrente.TabIndex = 1;
            this.naBeitraegeBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitraegeBasisrente.TabStop = false;
            // 
            // neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Control;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.Appearance = appearance1;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.AutoSize = false;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.BackColor = System.Drawing.SystemColors.Control;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.Location = new System.Drawing.Point(383, 27);
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.Name = "neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI";
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.PromptChar = ' ';
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.ReadOnly = true;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.Size = new System.Drawing.Size(127, 22);
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.TabIndex = 0;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI.TabStop = false;
            // 
            // lblBeitraegeRentenversicherungPA
            // 
            this.lblBeitraegeRentenversicherungPA.Location = new System.Drawing.Point(20, 62);
            this.lblBeitraegeRentenversicherungPA.Name = "lblBeitraegeRentenversicherungPA";
            this.lblBeitraegeRentenversicherungPA.Size = new System.Drawing.Size(348, 22);
            this.lblBeitraegeRentenversicherungPA.TabIndex = 2;
            this.lblBeitraegeRentenversicherungPA.Text = "Jahresbeitrag landwirtschaftliche Alterskasse (Partner)";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(20, 95);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(329, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "Jahresbeiträge Basisrente";
            // 
            // lblBeitraegeRentenversicherungVI
            // 
            this.lblBeitraegeRentenversicherungVI.Location = new System.Drawing.Point(20, 27);
            this.lblBeitraegeRentenversicherungVI.Name = "lblBeitraegeRentenversicherungVI";
            this.lblBeitraegeRentenversicherungVI.Size = new System.Drawing.Size(348, 22);
            this.lblBeitraegeRentenversicherungVI.TabIndex = 1;
            this.lblBeitraegeRentenversicherungVI.Text = "Jahresbeitrag gesetzliche Rentenversicherung";
            // 
            // groupBox2
            // 
            this.groupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox2.Controls.Add(this.btnInfo);
            this.groupBox2.Controls.Add(this.rdbManuellNo);
            this.groupBox2.Controls.Add(this.rdbManuellYes);
            this.groupBox2.Controls.Add(this.neBeitraegeSonstigeAufwendungenPA);
            this.groupBox2.Controls.Add(this.neBeitraegeSonstigeAufwendungenVI);
            this.groupBox2.Controls.Add(this.lblBeitraegeSonstigePA);
            this.groupBox2.Controls.Add(this.label6);
            this.groupBox2.Controls.Add(this.label8);
            this.groupBox2.Location = new System.Drawing.Point(0, 180);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(527, 134);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.Text = "Anzusetzende Beiträge (sonstige Vorsorgeaufwendungen)";
            // 
            // btnInfo
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Appearance = appearance2;
            this.btnInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(353, 99);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 34;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // rdbManuellNo
            // 
            this.rdbManuellNo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbManuellNo.Location = new System.Drawing.Point(454, 99);
            this.rdbManuellNo.Name = "rdbManuellNo";
            this.rdbManuellNo.Size = new System.Drawing.Size(61, 22);
            this.rdbManuellNo.TabIndex = 4;
            this.rdbManuellNo.TabStop = true;
            this.rdbManuellNo.Text = "nein";
            // 
            // rdbManuellYes
            // 
            this.rdbManuellYes.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbManuellYes.Location = new System.Drawing.Point(385, 99);
            this.rdbManuellYes.Name = "rdbManuellYes";
            this.rdbManuellYes.Size = new System.Drawing.Size(51, 22);
            this.rdbManuellYes.TabIndex = 3;
            this.rdbManuellYes.TabStop = true;
            this.rdbManuellYes.Text = "ja";
            this.rdbManuellYes.CheckedChanged += new System.EventHandler(this.radioManuell_CheckedChanged);
            // 
            // neBeitraegeSonstigeAufwendungenPA
            // 
            appearance3.BackColor = System.Drawing.SystemColors.Control;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitraegeSonstigeAufwendungenPA.Appearance = appearance3;
            this.neBeitraegeSonstigeAufwendungenPA.AutoSize = false;
            this.neBeitraegeSonstigeAufwendungenPA.BackColor = System.Drawing.SystemColors.Control;
            this.neBeitraegeSonstigeAufwendungenPA.Location = new System.Drawing.Point(383, 62);
            this.neBeitraegeSonstigeAufwendungenPA.Name = "neBeitraegeSonstigeAufwendungenPA";
            this.neBeitraegeSonstigeAufwendungenPA.PromptChar = ' ';
            this.neBeitraegeSonstigeAufwendungenPA.ReadOnly = true;
            this.neBeitraegeSonstigeAufwendungenPA.Size = new System.Drawing.Size(127, 22);
            this.neBeitraegeSonstigeAufwendungenPA.TabIndex = 1;
            this.neBeitraegeSonstigeAufwendungenPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitraegeSonstigeAufwendungenPA.TabStop = false;
            this.neBeitraegeSonstigeAufwendungenPA.Validated += new System.EventHandler(this.neBeitraegeSonstigeAufwendungenPA_Validated);
            // 
            // neBeitraegeSonstigeAufwendungenVI
            // 
            appearance6.BackColor = System.Drawing.SystemColors.Control;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitraegeSonstigeAufwendungenVI.Appearance = appearance6;
            this.neBeitraegeSonstigeAufwendungenVI.AutoSize = false;
            this.neBeitraegeSonstigeAufwendungenVI.BackColor = System.Drawing.SystemColors.Control;
            this.neBeitraegeSonstigeAufwendungenVI.Location = new System.Drawing.Point(383, 27);
            this.neBeitraegeSonstigeAufwendungenVI.Name = "neBeitraegeSonstigeAufwendungenVI";
            this.neBeitraegeSonstigeAufwendungenVI.PromptChar = ' ';
            this.neBeitraegeSonstigeAufwendungenVI.ReadOnly = true;
            this.neBeitraegeSonstigeAufwendungenVI.Size = new System.Drawing.Size(127, 22);
            this.neBeitraegeSonstigeAufwendungenVI.TabIndex = 0;
            this.neBeitraegeSonstigeAufwendungenVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitraegeSonstigeAufwendungenVI.TabStop = false;
            this.neBeitraegeSonstigeAufwendungenVI.Validated += new System.EventHandler(this.neBeitraegeSonstigeAufwendungenVI_Validated);
            // 
            // lblBeitraegeSonstigePA
            // 
            this.lblBeitraegeSonstigePA.Location = new System.Drawing.Point(20, 62);
            this.lblBeitraegeSonstigePA.Name = "lblBeitraegeSonstigePA";
            this.lblBeitraegeSonstigePA.Size = new System.Drawing.Size(348, 22);
            this.lblBeitraegeSonstigePA.TabIndex = 5;
            this.lblBeitraegeSonstigePA.Text = "Jahresbeiträge Partner";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(20, 99);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(327, 22);
            this.label6.TabIndex = 6;
            this.label6.Text = "Jahresbeiträge manuell anpassen?";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(20, 27);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(348, 22);
            this.label8.TabIndex = 4;
            this.label8.Text = "Jahresbeiträge Interessent";
            // 
            // gbAbzugsfaehigeVorsorgeaufwendungen
            // 
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.btnAltersvorsorgeaufwendungenDetails);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.btnSonstigeVorsorgeaufwendungenDetails);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.panel1);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.neAbzugsfaehigeVorsorgeaufwendungen);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.label10);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.btnVorsorgeaufwendungenDetails);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.ciAltersvorsorgeaufwendungen);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.ciSonstigeVorsorgeaufwendungen);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.label5);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Controls.Add(this.label9);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Location = new System.Drawing.Point(0, 411);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Name = "gbAbzugsfaehigeVorsorgeaufwendungen";
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Size = new System.Drawing.Size(527, 137);
            this.gbAbzugsfaehigeVorsorgeaufwendungen.TabIndex = 3;
            this.gbAbzugsfaehigeVorsorgeaufwendungen.Text = "Abzugsfähige Vorsorgeaufwendungen";
            // 
            // btnAltersvorsorgeaufwendungenDetails
            // 
            appearance7.BackColor = System.Drawing.Color.Green;
            appearance7.ForeColor = System.Drawing.Color.Green;
            this.btnAltersvorsorgeaufwendungenDetails.Appearance = appearance7;
            this.btnAltersvorsorgeaufwendungenDetails.BackColorInternal = System.Drawing.Color.Green;
            this.btnAltersvorsorgeaufwendungenDetails.ForeColor = System.Drawing.Color.Green;
            this.btnAltersvorsorgeaufwendungenDetails.Location = new System.Drawing.Point(353, 24);
            this.btnAltersvorsorgeaufwendungenDetails.Name = "btnAltersvorsorgeaufwendungenDetails";
            this.btnAltersvorsorgeaufwendungenDetails.Size = new System.Drawing.Size(22, 22);
            this.btnAltersvorsorgeaufwendungenDetails.TabIndex = 302;
            this.btnAltersvorsorgeaufwendungenDetails.TabStop = false;
            this.btnAltersvorsorgeaufwendungenDetails.Tag = "detailButton";
            this.btnAltersvorsorgeaufwendungenDetails.Click += new System.EventHandler(this.btnAltersvorsorgeaufwendungenDetails_Click);
            // 
            // btnSonstigeVorsorgeaufwendungenDetails
            // 
            appearance8.BackColor = System.Drawing.Color.Green;
            appearance8.ForeColor = System.Drawing.Color.Green;
            this.btnSonstigeVorsorgeaufwendungenDetails.Appearance = appearance8;
            this.btnSonstigeVorsorgeaufwendungenDetails.BackColorInternal = System.Drawing.Color.Green;
            this.btnSonstigeVorsorgeaufwendungenDetails.ForeColor = System.Drawing.Color.Green;
            this.btnSonstigeVorsorgeaufwendungenDetails.Location = new System.Drawing.Point(353, 60);
            this.btnSonstigeVorsorgeaufwendungenDetails.Name = "btnSonstigeVorsorgeaufwendungenDetails";
            this.btnSonstigeVorsorgeaufwendungenDetails.Size = new System.Drawing.Size(22, 22);
            this.btnSonstigeVorsorgeaufwendungenDetails.TabIndex = 301;
            this.btnSonstigeVorsorgeaufwendungenDetails.TabStop = false;
            this.btnSonstigeVorsorgeaufwendungenDetails.Tag = "detailButton";
            this.btnSonstigeVorsorgeaufwendungenDetails.Click += new System.EventHandler(this.btnSonstigeVorsorgeaufwendungenDetails_Click);
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(21, 92);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(486, 1);
            this.panel1.TabIndex = 300;
            // 
            // neAbzugsfaehigeVorsorgeaufwendungen
            // 
            appearance9.BackColor = System.Drawing.SystemColors.Control;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbzugsfaehigeVorsorgeaufwendungen.Appearance = appearance9;
            this.neAbzugsfaehigeVorsorgeaufwendungen.AutoSize = false;
            this.neAbzugsfaehigeVorsorgeaufwendungen.BackColor = System.Drawing.SystemColors.Control;
            this.neAbzugsfaehigeVorsorgeaufwendungen.Location = new System.Drawing.Point(381, 105);
            this.neAbzugsfaehigeVorsorgeaufwendungen.Name = "neAbzugsfaehigeVorsorgeaufwendungen";
            this.neAbzugsfaehigeVorsorgeaufwendungen.PromptChar = ' ';
            this.neAbzugsfaehigeVorsorgeaufwendungen.ReadOnly = true;
            this.neAbzugsfaehigeVorsorgeaufwendungen.Size = new System.Drawing.Size(127, 22);
            this.neAbzugsfaehigeVorsorgeaufwendungen.TabIndex = 21;
            this.neAbzugsfaehigeVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbzugsfaehigeVorsorgeaufwendungen.TabStop = false;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(20, 105);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(298, 22);
            this.label10.TabIndex = 299;
            this.label10.Text = "abzugsfähige Vorsorgeaufwendungen ";
            // 
            // btnVorsorgeaufwendungenDetails
            // 
            appearance10.BackColor = System.Drawing.Color.Green;
            appearance10.ForeColor = System.Drawing.Color.Green;
            this.btnVorsorgeaufwendungenDetails.Appearance = appearance10;
            this.btnVorsorgeaufwendungenDetails.BackColorInternal = System.Drawing.Color.Green;
            this.btnVorsorgeaufwendungenDetails.ForeColor = System.Drawing.Color.Green;
            this.btnVorsorgeaufwendungenDetails.Location = new System.Drawing.Point(353, 105);
            this.btnVorsorgeaufwendungenDetails.Name = "btnVorsorgeaufwendungenDetails";
            this.btnVorsorgeaufwendungenDetails.Size = new System.Drawing.Size(22, 22);
            this.btnVorsorgeaufwendungenDetails.TabIndex = 20;
            this.btnVorsorgeaufwendungenDetails.TabStop = false;
            this.btnVorsorgeaufwendungenDetails.Tag = "detailButton";
            this.btnVorsorgeaufwendungenDetails.Visible = false;
            this.btnVorsorgeaufwendungenDetails.Click += new System.EventHandler(this.btnVorsorgeaufwendungenDetails_Click);
            // 
            // ciAltersvorsorgeaufwendungen
            // 
            appearance4.BackColor = System.Drawing.SystemColors.Control;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.ciAltersvorsorgeaufwendungen.Appearance = appearance4;
            this.ciAltersvorsorgeaufwendungen.AutoSize = false;
            this.ciAltersvorsorgeaufwendungen.BackColor = System.Drawing.SystemColors.Control;
            this.ciAltersvorsorgeaufwendungen.Location = new System.Drawing.Point(383, 24);
            this.ciAltersvorsorgeaufwendungen.Name = "ciAltersvorsorgeaufwendungen";
            this.ciAltersvorsorgeaufwendungen.PromptChar = ' ';
            this.ciAltersvorsorgeaufwendungen.ReadOnly = true;
            this.ciAltersvorsorgeaufwendungen.Size = new System.Drawing.Size(127, 22);
            this.ciAltersvorsorgeaufwendungen.TabIndex = 1;
            this.ciAltersvorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.ciAltersvorsorgeaufwendungen.TabStop = false;
            // 
            // ciSonstigeVorsorgeaufwendungen
            // 
            appearance5.BackColor = System.Drawing.SystemColors.Control;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.ciSonstigeVorsorgeaufwendungen.Appearance = appearance5;
            this.ciSonstigeVorsorgeaufwendungen.AutoSize = false;
            this.ciSonstigeVorsorgeaufwendungen.BackColor = System.Drawing.SystemColors.Control;
            this.ciSonstigeVorsorgeaufwendungen.Location = new System.Drawing.Point(383, 60);
            this.ciSonstigeVorsorgeaufwendungen.Name = "ciSonstigeVorsorgeaufwendungen";
            this.ciSonstigeVorsorgeaufwendungen.PromptChar = ' ';
            this.ciSonstigeVorsorgeaufwendungen.ReadOnly = true;
            this.ciSonstigeVorsorgeaufwendungen.Size = new System.Drawing.Size(127, 22);
            this.ciSonstigeVorsorgeaufwendungen.TabIndex = 0;
            this.ciSonstigeVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.ciSonstigeVorsorgeaufwendungen.TabStop = false;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(20, 60);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(348, 22);
            this.label5.TabIndex = 7;
            this.label5.Text = "sonstige Vorsorgeaufwendungen";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(20, 24);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(245, 22);
            this.label9.TabIndex = 8;
            this.label9.Text = "Altersvorsorgeaufwendungen";
            // 
            // grpKuerzungen
            // 
            this.grpKuerzungen.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.grpKuerzungen.Controls.Add(this.pnlKuerzungVorwegabzugPA);
            this.grpKuerzungen.Controls.Add(this.pnlKuerzungHoechstebtragPA);
            this.grpKuerzungen.Controls.Add(this.pnlKuerzungHoechstebtragVI);
            this.grpKuerzungen.Controls.Add(this.pnlKuerzungVorwegabzugVI);
            this.grpKuerzungen.Location = new System.Drawing.Point(0, 323);
            this.grpKuerzungen.Name = "grpKuerzungen";
            this.grpKuerzungen.Size = new System.Drawing.Size(527, 80);
            this.grpKuerzungen.TabIndex = 2;
            this.grpKuerzungen.Text = "Kürzungen (sozialversicherungsfreier GGF) ";
            // 
            // pnlKuerzungVorwegabzugPA
            // 
            // 
            // pnlKuerzungVorwegabzugPA.ClientArea
            // 
            this.pnlKuerzungVorwegabzugPA.ClientArea.Controls.Add(this.btnInfoKuerzungVorwegabzugPA);
            this.pnlKuerzungVorwegabzugPA.ClientArea.Controls.Add(this.label7);
            this.pnlKuerzungVorwegabzugPA.ClientArea.Controls.Add(this.rdbKuerzungVorwegabzugPANein);
            this.pnlKuerzungVorwegabzugPA.ClientArea.Controls.Add(this.rdbKuerzungVorwegabzugPAJa);
            this.pnlKuerzungVorwegabzugPA.Location = new System.Drawing.Point(9, 98);
            this.pnlKuerzungVorwegabzugPA.Name = "pnlKuerzungVorwegabzugPA";
            this.pnlKuerzungVorwegabzugPA.Size = new System.Drawing.Size(510, 22);
            this.pnlKuerzungVorwegabzugPA.TabIndex = 44;
            this.pnlKuerzungVorwegabzugPA.Visible = false;
            // 
            // btnInfoKuerzungVorwegabzugPA
            // 
            appearance11.BackColor = System.Drawing.Color.Red;
            appearance11.ForeColor = System.Drawing.Color.Red;
            this.btnInfoKuerzungVorwegabzugPA.Appearance = appearance11;
            this.btnInfoKuerzungVorwegabzugPA.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoKuerzungVorwegabzugPA.ForeColor = System.Drawing.Color.Red;
            this.btnInfoKuerzungVorwegabzugPA.Location = new System.Drawing.Point(344, 0);
            this.btnInfoKuerzungVorwegabzugPA.Name = "btnInfoKuerzungVorwegabzugPA";
            this.btnInfoKuerzungVorwegabzugPA.Size = new System.Drawing.Size(22, 22);
            this.btnInfoKuerzungVorwegabzugPA.TabIndex = 43;
            this.btnInfoKuerzungVorwegabzugPA.TabStop = false;
            this.btnInfoKuerzungVorwegabzugPA.Tag = "infoButton";
            this.btnInfoKuerzungVorwegabzugPA.Click += new System.EventHandler(this.btnInfoKuerzungVorwegabzugPA_Click);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(11, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(329, 22);
            this.label7.TabIndex = 42;
            this.label7.Text = "Kürzung des Vorwegabzugs (Partner)";
            // 
            // rdbKuerzungVorwegabzugPANein
            // 
            this.rdbKuerzungVorwegabzugPANein.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbKuerzungVorwegabzugPANein.Checked = true;
            this.rdbKuerzungVorwegabzugPANein.Location = new System.Drawing.Point(444, 0);
            this.rdbKuerzungVorwegabzugPANein.Name = "rdbKuerzungVorwegabzugPANein";
            this.rdbKuerzungVorwegabzugPANein.Size = new System.Drawing.Size(367, 22);
            this.rdbKuerzungVorwegabzugPANein.TabIndex = 12;
            this.rdbKuerzungVorwegabzugPANein.TabStop = true;
            this.rdbKuerzungVorwegabzugPANein.Text = "nein";
            // 
            // rdbKuerzungVorwegabzugPAJa
            // 
            this.rdbKuerzungVorwegabzugPAJa.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbKuerzungVorwegabzugPAJa.Location = new System.Drawing.Point(376, 0);
            this.rdbKuerzungVorwegabzugPAJa.Name = "rdbKuerzungVorwegabzugPAJa";
            this.rdbKuerzungVorwegabzugPAJa.Size = new System.Drawing.Size(346, 22);
            this.rdbKuerzungVorwegabzugPAJa.TabIndex = 11;
            this.rdbKuerzungVorwegabzugPAJa.TabStop = true;
            this.rdbKuerzungVorwegabzugPAJa.Text = "ja";
            this.rdbKuerzungVorwegabzugPAJa.CheckedChanged += new System.EventHandler(this.rdbKuerzungVorwegabzugPAJa_CheckedChanged);
            // 
            // pnlKuerzungHoechstebtragPA
            // 
            // 
            // pnlKuerzungHoechstebtragPA.ClientArea
            // 
            this.pnlKuerzungHoechstebtragPA.ClientArea.Controls.Add(this.btnInfoKuerzungHoechstbetragPA);
            this.pnlKuerzungHoechstebtragPA.ClientArea.Controls.Add(this.label3);
            this.pnlKuerzungHoechstebtragPA.ClientArea.Controls.Add(this.rdbKuerzungHoechstbetragPANein);
            this.pnlKuerzungHoechstebtragPA.ClientArea.Controls.Add(this.rdbKuerzungHoechstbetragPAJa);
            this.pnlKuerzungHoechstebtragPA.Location = new System.Drawing.Point(9, 50);
            this.pnlKuerzungHoechstebtragPA.Name = "pnlKuerzungHoechstebtragPA";
            this.pnlKuerzungHoechstebtragPA.Size = new System.Drawing.Size(510, 22);
            this.pnlKuerzungHoechstebtragPA.TabIndex = 40;
            // 
            // btnInfoKuerzungHoechstbetragPA
            // 
            appearance12.BackColor = System.Drawing.Color.Red;
            appearance12.ForeColor = System.Drawing.Color.Red;
            this.btnInfoKuerzungHoechstbetragPA.Appearance = appearance12;
            this.btnInfoKuerzungHoechstbetragPA.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoKuerzungHoechstbetragPA.ForeColor = System.Drawing.Color.Red;
            this.btnInfoKuerzungHoechstbetragPA.Location = new System.Drawing.Point(344, 0);
            this.btnInfoKuerzungHoechstbetragPA.Name = "btnInfoKuerzungHoechstbetragPA";
            this.btnInfoKuerzungHoechstbetragPA.Size = new System.Drawing.Size(22, 22);
            this.btnInfoKuerzungHoechstbetragPA.TabIndex = 43;
            this.btnInfoKuerzungHoechstbetragPA.TabStop = false;
            this.btnInfoKuerzungHoechstbetragPA.Tag = "infoButton";
            this.btnInfoKuerzungHoechstbetragPA.Click += new System.EventHandler(this.btnInfoKuerzungHoechstbetragPA_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(11, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(329, 22);
            this.label3.TabIndex = 42;
            this.label3.Text = "Kürzung des Höchstbetrags Basisrente (Partner)";
            // 
            // rdbKuerzungHoechstbetragPANein
            // 
            this.rdbKuerzungHoechstbetragPANein.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbKuerzungHoechstbetragPANein.Checked = true;
            this.rdbKuerzungHoechstbetragPANein.Location = new System.Drawing.Point(444, 0);
            this.rdbKuerzungHoechstbetragPANein.Name = "rdbKuerzungHoechstbetragPANein";
            this.rdbKuerzungHoechstbetragPANein.Size = new System.Drawing.Size(367, 22);
            this.rdbKuerzungHoechstbetragPANein.TabIndex = 8;
            this.rdbKuerzungHoechstbetragPANein.TabStop = true;
            this.rdbKuerzungHoechstbetragPANein.Text = "nein";
            // 
            // rdbKuerzungHoechstbetragPAJa
            // 
            this.rdbKuerzungHoechstbetragPAJa.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbKuerzungHoechstbetragPAJa.Location = new System.Drawing.Point(376, 0);
            this.rdbKuerzungHoechstbetragPAJa.Name = "rdbKuerzungHoechstbetragPAJa";
            this.rdbKuerzungHoechstbetragPAJa.Size = new System.Drawing.Size(346, 22);
            this.rdbKuerzungHoechstbetragPAJa.TabIndex = 7;
            this.rdbKuerzungHoechstbetragPAJa.TabStop = true;
            this.rdbKuerzungHoechstbetragPAJa.Text = "ja";
            this.rdbKuerzungHoechstbetragPAJa.CheckedChanged += new System.EventHandler(this.rdbKuerzungHoechstbetragPAJa_CheckedChanged);
            // 
            // pnlKuerzungHoechstebtragVI
            // 
            // 
            // pnlKuerzungHoechstebtragVI.ClientArea
            // 
            this.pnlKuerzungHoechstebtragVI.ClientArea.Controls.Add(this.btnInfoKuerzungHoechstbetragVI);
            this.pnlKuerzungHoechstebtragVI.ClientArea.Controls.Add(this.label1);
            this.pnlKuerzungHoechstebtragVI.ClientArea.Controls.Add(this.rdbKuerzungHoechstbetragVINein);
            this.pnlKuerzungHoechstebtragVI.ClientArea.Controls.Add(this.rdbKuerzungHoechstbetragVIJa);
            this.pnlKuerzungHoechstebtragVI.Location = new System.Drawing.Point(9, 23);
            this.pnlKuerzungHoechstebtragVI.Name = "pnlKuerzungHoechstebtragVI";
            this.pnlKuerzungHoechstebtragVI.Size = new System.Drawing.Size(510, 22);
            this.pnlKuerzungHoechstebtragVI.TabIndex = 39;
            // 
            // btnInfoKuerzungHoechstbetragVI
            // 
            appearance13.BackColor = System.Drawing.Color.Red;
            appearance13.ForeColor = System.Drawing.Color.Red;
            this.btnInfoKuerzungHoechstbetragVI.Appearance = appearance13;
            this.btnInfoKuerzungHoechstbetragVI.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoKuerzungHoechstbetragVI.ForeColor = System.Drawing.Color.Red;
            this.btnInfoKuerzungHoechstbetragVI.Location = new System.Drawing.Point(344, 0);
            this.btnInfoKuerzungHoechstbetragVI.Name = "btnInfoKuerzungHoechstbetragVI";
            this.btnInfoKuerzungHoechstbetragVI.Size = new System.Drawing.Size(22, 22);
            this.btnInfoKuerzungHoechstbetragVI.TabIndex = 43;
            this.btnInfoKuerzungHoechstbetragVI.TabStop = false;
            this.btnInfoKuerzungHoechstbetragVI.Tag = "infoButton";
            this.btnInfoKuerzungHoechstbetragVI.Click += new System.EventHandler(this.btnInfoKuerzungHoechstbetragVI_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(11, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(329, 22);
            this.label1.TabIndex = 42;
            this.label1.Text = "Kürzung des Höchstbetrags Basisrente (Interessent)";
            // 
            // rdbKuerzungHoechstbetragVINein
            // 
            this.rdbKuerzungHoechstbetragVINein.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbKuerzungHoechstbetragVINein.Checked = true;
            this.rdbKuerzungHoechstbetragVINein.Location = new System.Drawing.Point(444, 0);
            this.rdbKuerzungHoechstbetragVINein.Name = "rdbKuerzungHoechstbetragVINein";
            this.rdbKuerzungHoechstbetragVINein.Size = new System.Drawing.Size(367, 22);
            this.rdbKuerzungHoechstbetragVINein.TabIndex = 6;
            this.rdbKuerzungHoechstbetragVINein.TabStop = true;
            this.rdbKuerzungHoechstbetragVINein.Text = "nein";
            // 
            // rdbKuerzungHoechstbetragVIJa
            // 
            this.rdbKuerzungHoechstbetragVIJa.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbKuerzungHoechstbetragVIJa.Location = new System.Drawing.Point(376, 0);
            this.rdbKuerzungHoechstbetragVIJa.Name = "rdbKuerzungHoechstbetragVIJa";
            this.rdbKuerzungHoechstbetragVIJa.Size = new System.Drawing.Size(346, 22);
            this.rdbKuerzungHoechstbetragVIJa.TabIndex = 5;
            this.rdbKuerzungHoechstbetragVIJa.TabStop = true;
            this.rdbKuerzungHoechstbetragVIJa.Text = "ja";
            this.rdbKuerzungHoechstbetragVIJa.CheckedChanged += new System.EventHandler(this.rdbKuerzungHoechstbetragVIJa_CheckedChanged);
            // 
            // pnlKuerzungVorwegabzugVI
            // 
            // 
            // pnlKuerzungVorwegabzugVI.ClientArea
            // 
            this.pnlKuerzungVorwegabzugVI.ClientArea.Controls.Add(this.btnInfoKuerzungVorwegabzugVI);
            this.pnlKuerzungVorwegabzugVI.ClientArea.Controls.Add(this.label4);
            this.pnlKuerzungVorwegabzugVI.ClientArea.Controls.Add(this.rdbKuerzungVorwegabzugVINein);
            this.pnlKuerzungVorwegabzugVI.ClientArea.Controls.Add(this.rdbKuerzungVorwegabzugVIJa);
            this.pnlKuerzungVorwegabzugVI.Location = new System.Drawing.Point(9, 72);
            this.pnlKuerzungVorwegabzugVI.Name = "pnlKuerzungVorwegabzugVI";
            this.pnlKuerzungVorwegabzugVI.Size = new System.Drawing.Size(510, 22);
            this.pnlKuerzungVorwegabzugVI.TabIndex = 44;
            this.pnlKuerzungVorwegabzugVI.Visible = false;
            // 
            // btnInfoKuerzungVorwegabzugVI
            // 
            appearance14.BackColor = System.Drawing.Color.Red;
            appearance14.ForeColor = System.Drawing.Color.Red;
            this.btnInfoKuerzungVorwegabzugVI.Appearance = appearance14;
            this.btnInfoKuerzungVorwegabzugVI.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoKuerzungVorwegabzugVI.ForeColor = System.Drawing.Color.Red;
            this.btnInfoKuerzungVorwegabzugVI.Location = new System.Drawing.Point(344, 0);
            this.btnInfoKuerzungVorwegabzugVI.Name = "btnInfoKuerzungVorwegabzugVI";
            this.btnInfoKuerzungVorwegabzugVI.Size = new System.Drawing.Size(22, 22);
            this.btnInfoKuerzungVorwegabzugVI.TabIndex = 43;
            this.btnInfoKuerzungVorwegabzugVI.TabStop = false;
            this.btnInfoKuerzungVorwegabzugVI.Tag = "infoButton";
            this.btnInfoKuerzungVorwegabzugVI.Click += new System.EventHandler(this.btnInfoKuerzungVorwegabzugVI_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(11, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(329, 22);
            this.label4.TabIndex = 42;
            this.label4.Text = "Kürzung des Vorwegabzugs (Interessent)";
            // 
            // rdbKuerzungVorwegabzugVINein
            // 
            this.rdbKuerzungVorwegabzugVINein.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbKuerzungVorwegabzugVINein.Checked = true;
            this.rdbKuerzungVorwegabzugVINein.Location = new System.Drawing.Point(444, 0);
            this.rdbKuerzungVorwegabzugVINein.Name = "rdbKuerzungVorwegabzugVINein";
            this.rdbKuerzungVorwegabzugVINein.Size = new System.Drawing.Size(367, 22);
            this.rdbKuerzungVorwegabzugVINein.TabIndex = 10;
            this.rdbKuerzungVorwegabzugVINein.TabStop = true;
            this.rdbKuerzungVorwegabzugVINein.Text = "nein";
            // 
            // rdbKuerzungVorwegabzugVIJa
            // 
            this.rdbKuerzungVorwegabzugVIJa.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.rdbKuerzungVorwegabzugVIJa.Location = new System.Drawing.Point(376, 0);
            this.rdbKuerzungVorwegabzugVIJa.Name = "rdbKuerzungVorwegabzugVIJa";
            this.rdbKuerzungVorwegabzugVIJa.Size = new System.Drawing.Size(346, 22);
            this.rdbKuerzungVorwegabzugVIJa.TabIndex = 9;
            this.rdbKuerzungVorwegabzugVIJa.TabStop = true;
            this.rdbKuerzungVorwegabzugVIJa.Text = "ja";
            this.rdbKuerzungVorwegabzugVIJa.CheckedChanged += new System.EventHandler(this.rdbKuerzungVorwegabzugVIJa_CheckedChanged);
            // 
            // Steuern
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpKuerzungen);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.gbAbzugsfaehigeVorsorgeaufwendungen);
            this.Controls.Add(this.groupBox1);
            this.Name = "Steuern";
            this.Size = new System.Drawing.Size(531, 555);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPflichtversorgungAltersvorsorgeaufwendungenVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitraegeSonstigeAufwendungenPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitraegeSonstigeAufwendungenVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbAbzugsfaehigeVorsorgeaufwendungen)).EndInit();
            this.gbAbzugsfaehigeVorsorgeaufwendungen.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neAbzugsfaehigeVorsorgeaufwendungen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ciAltersvorsorgeaufwendungen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ciSonstigeVorsorgeaufwendungen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKuerzungen)).EndInit();
            this.grpKuerzungen.ResumeLayout(false);
            this.pnlKuerzungVorwegabzugPA.ClientArea.ResumeLayout(false);
            this.pnlKuerzungVorwegabzugPA.ResumeLayout(false);
            this.pnlKuerzungHoechstebtragPA.ClientArea.ResumeLayout(false);
            this.pnlKuerzungHoechstebtragPA.ResumeLayout(false);
            this.pnlKuerzungHoechstebtragVI.ClientArea.ResumeLayout(false);
            this.pnlKuerzungHoechstebtragVI.ResumeLayout(false);
            this.pnlKuerzungVorwegabzugVI.ClientArea.ResumeLayout(false);
            this.pnlKuerzungVorwegabzugVI.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    
    }
}
