/*
 * Shows the implementation step for each insurance area: the open coverage gap, whether the area
 * is to be implemented, the implemented sum, the premium and the insurer, plus two traffic-light
 * assessments per area. DataUpdated is the entry point. It reloads the scenario from Kunde,
 * computes three statutory pension values through the GRV service, then calls fillGUI and
 * checkValidation. fillGUI applies default desired coverage once, then runs one set* method per
 * area in a fixed order and enables the optimizer buttons from the colours. The scenario and the
 * three pension fields are shared state, and they must be assigned before any set* method reads
 * them.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Util;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace DrateMex.BIO.ApplicationControls
{
    public partial class Umsetzung : UIBasis
    {
        /// <summary>
        /// The three statutory pension values are fetched on every DataUpdated and passed into
        /// every getOffeneAbsicherungCL call, so all areas compute their gap from the same current
        /// figures.
        /// </summary>
        private decimal rentenhoeheteilweiseBU;
        private decimal teilweiseErwerbsminderungsrente;
        private decimal volleErwerbsminderungsrente;

        /// <summary>
        /// Replaced on every DataUpdated by casting Kunde.getSzenario(). Every set* method and
        /// setUmAbsicherung* helper reads it, so none of them may run before DataUpdated has
        /// assigned it.
        /// </summary>
        private BIOSzenario szenario;
        /// <summary>
        /// Starts true and is cleared by the first fillGUI after that fill applies
        /// setDefaultGewuenschteAbsicherung, so the scenario defaults are applied only once per
        /// control instance and not on later refreshes.
        /// </summary>
        private bool firstStart = true;
        /// <summary>
        /// Re-entry guard for DataUpdated: a call made while the previous one is still loading and
        /// filling returns at once instead of refilling the controls midway.
        /// </summary>
        private bool updating1;
        /// <summary>
        /// Separate guard for the control-filling part of fillGUI, so a nested fillGUI call made
        /// while the set* methods are writing control values skips the refill.
        /// </summary>
        private bool updating2;
        private IContainer components;
        /// <summary>
        /// Enabled in the set* methods only when the area is marked for implementation and
        /// isBerechnung returns true; with isBerechnung false the button is disabled and the
        /// matching sum field is read-only.
        /// </summary>
        private CalcButton calcButtonSKV;
        private CalcButton calcButtonGFV;
        private CalcButton calcButtonBUS;
        private CalcButton calcButtonRLS;
        /// <summary>
        /// Each area uses the same control pattern, named by suffix: chk is the implement flag,
        /// pnlsub_ is the panel with the inputs, neOffeneAbsicherung_ is the open gap,
        /// neUmgesetzteVersicherungssumme_ is the implemented sum, neBeitrag_ is the premium, txt
        /// is the insurer and vf is the colour legend.
        /// </summary>
        private UltraGroupBox grpSKV;
        private CustomControls.VorsorgeFarbe vfSKV;
        private UltraPanel pnlsub_SKV;
        private CurrencyInput neOffeneAbsicherung_SKV;
        private CurrencyInput neBeitrag_SKV;
        private CurrencyInput neUmgesetzteVersicherungssumme_SKV;
        private UltraLabel label6;
        private UltraLabel label1;
        private UltraLabel label2;
        private UltraLabel label5;
        private UltraLabel label4;
        private UltraLabel label3;
        private UltraLabel label7;
        private UltraLabel label8;
        private UltraCheckEditor chkSKV;
        private UltraGroupBox grpPflege;
        private UltraPanel pnlPflegestufeI;
        private UltraLabel label37;
        private UltraPanel pnlsub_PFI;
        private UltraCheckEditor chkPFI;
        private UltraLabel label26;
        private UltraLabel label19;
        private CurrencyInput neBeitrag_PFI;
        private CurrencyInput neUmgesetzteVersicherungssumme_PFI;
        private CurrencyInput neOffeneAbsicherung_PFI;
        private CustomControls.VorsorgeFarbe vfPFI;
        private UltraGroupBox grpBUS_GFV_EU;
        private CalcButton detailArbeitskraft;
        private UltraLabel label42;
        private UltraPanel pnlEU;
        private UltraPanel pnlsub_EU;
        private UltraCheckEditor chkEU;
        private UltraLabel label25;
        private UltraLabel lblEU;
        private CurrencyInput neUmgesetzteVersicherungssumme_EU;
        private CurrencyInput neOffeneAbsicherung_EU;
        private CustomControls.VorsorgeFarbe vfEU;
        private UltraLabel label12;
        private UltraPanel pnlGFV;
        private CustomControls.VorsorgeFarbe vfGFV;
        private UltraPanel pnlsub_GFV;
        private CalcButton btnRentenoptimiererGFV;
        private UltraCheckEditor chkGFV;
        private UltraLabel label24;
        private UltraLabel lblGFV;
        private CurrencyInput neBeitrag_GFV;
        private CurrencyInput neUmgesetzteVersicherungssumme_GFV;
        private CurrencyInput neOffeneAbsicherung_GFV;
        private UltraLabel label11;
        private UltraPanel pnlBUS;
        private UltraPanel pnlsub_BUS;
        private CalcButton btnRentenoptimiererBUS;
        private UltraCheckEditor chkBUS;
        private UltraLabel label23;
        private UltraLabel lblBUS;
        private CurrencyInput neBeitrag_BUS;
        private CurrencyInput neUmgesetzteVersicherungssumme_BUS;
        private CurrencyInput neOffeneAbsicherung_BUS;
        private CustomControls.VorsorgeFarbe vfBUS;
        private UltraLabel label10;
        private UltraGroupBox grpRLS;
        private UltraPanel pnlsub_RLS;
        private UltraCheckEditor chkRLS;
        private CurrencyInput neBeitrag_RLS;
        private CurrencyInput neUmgesetzteVersicherungssumme_RLS;
        private CustomControls.VorsorgeFarbe vfRLS;
        private UltraLabel label9;
        private UltraGroupBox grpKrankentagegeld;
        private UltraPanel pnlsub_KTG;
        private UltraCheckEditor chkKTG;
        private UltraLabel label29;
        private UltraLabel label22;
        private CurrencyInput neBeitrag_KTG;
        private CurrencyInput neUmgesetzteVersicherungssumme_KTG;
        private CurrencyInput neOffeneAbsicherung_KTG;
        private CustomControls.VorsorgeFarbe vfKTG;
        private UltraLabel label38;
        private UltraGroupBox grpUnfall;
        private UltraPanel pnlsub_Unfall;
        private UltraCheckEditor chkUnfall;
        private CurrencyInput neBeitrag_Unfall;
        private CurrencyInput neUmgesetzteVersicherungssumme_Unfall;
        private CurrencyInput neOffeneAbsicherung_Unfall;
        private CustomControls.VorsorgeFarbe vfUnfall;
        private UltraLabel label39;
        private UltraLabel label40;
        private UltraLabel label41;
        private UltraButton btnBeitragsoptimierer;
        private UltraButton btnRentenoptimierer;
        private UltraLabel label30;
        private UltraLabel label32;
        private UltraLabel label31;
        private UltraLabel label33;
        private UltraTextEditor txtPFI;
        private UltraTextEditor txtKTG;
        private UltraTextEditor txtUnfall;
        private CurrencyInput neOffeneAbsicherung_RLS;
        private UltraTextEditor txtEU;
        private CurrencyInput neBeitrag_EU;
        private UltraLabel lblKTG;
        private UltraLabel label16;
        private UltraLabel label17;
        private UltraLabel label18;
        private UltraButton btnLegende;
        /// <summary>
        /// Only the two per-area optimizer buttons get tooltips, and only when an application
        /// context exists.
        /// </summary>
        private ToolTip toolTip1;

        public Umsetzung()
        {
            // Must run first, because the key handler registration, the visual style and the image
            // and tooltip setup below all use controls that InitializeComponent creates.
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            // Without an application context (for example when the form designer creates the
            // control) no customer data exists, so images and tooltips are skipped.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            btnBeitragsoptimierer.Appearance.Image = ResourceHelper.getResourceImage("Charting Grey Edit16.png");
            // The chained assignment gives all three optimizer buttons one shared image object
            // from a single resource lookup.
            btnRentenoptimiererGFV.Appearance.Image = btnRentenoptimiererBUS.Appearance.Image = btnRentenoptimierer.Appearance.Image = ResourceHelper.getResourceImage("Settings Edit16.png");
            btnLegende.Appearance.Image = ResourceHelper.getResourceImage("Buch.png");

            toolTip1.SetToolTip(this.btnRentenoptimiererGFV, "Start Renten-Optimierer");
            toolTip1.SetToolTip(this.btnRentenoptimiererBUS, "Start Renten-Optimierer");
        }

        public override void DataUpdated()
        {
            if (updating1)
            {
                return;
            }

            updating1 = true;
            // A direct cast, so a scenario that is not a BIOSzenario throws InvalidCastException
            // here while updating1 is still set.
            szenario = (BIOSzenario)Kunde.getSzenario();
            // The pension values must be ready before fillGUI, because the open gaps for SKV, BUS,
            // GFV, EU and RLS are computed from them.
            IInputGRV inputGRV = new InputGRV(Kunde, VIPA.ILV);
            // The output is built from a fresh InputGRV for the current Kunde on every update, so
            // pension values from an earlier customer or scenario are not reused.
            IOutputGRV outputGRV = new Common_Core.Model.Adapter.GRV.GRVService(inputGRV).getOutputGRV();
            volleErwerbsminderungsrente = outputGRV.getVolleErwerbsminderungsrente();
            teilweiseErwerbsminderungsrente = outputGRV.getTeilweiseErwerbsminderungsrente();
            rentenhoeheteilweiseBU = outputGRV.getRentenhoeheteilweiseBU();
            // checkValidation runs only after all areas are filled, so it sees the values written
            // by this update rather than those of the previous one.
            fillGUI();
            checkValidation();
            updating1 = false;
        }

        private void fillGUI()
        {
            // The defaults are applied and the gap object is marked dirty before any area is
            // filled, so the first display already reflects the default desired coverage.
            if (firstStart)
            {
                szenario.setDefaultGewuenschteAbsicherung();
                this.szenario.getAbwuenscheLuecke().setDirty(true);
                firstStart = false;
            }

            if (!updating2)
            {
                updating2 = true;
                // The eight areas are filled one after another. The button states are set
                // afterwards, so they use the gap colours as they stand after all areas are
                // filled.
                setSKV();
                setUnfall();
                setBUS();
                setGFV();
                setEU();
                setPFI();
                setKTG();
                setRLS();
                btnBeitragsoptimierer.Enabled = canStartBeitragsoptimierer();
                // Enabled when at least one of BU, GFV and EU is not grey. For example, with BU
                // and GFV grey but EU in any other colour, the detail button stays enabled, and it
                // is disabled only when all three are grey.
                detailArbeitskraft.Enabled = szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.BU) != Ampel.Grau
                                             || szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.GFV) != Ampel.Grau
                                             || szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.EU) != Ampel.Grau;

                // The general pension optimizer needs both BU and GFV to be non-grey. For example,
                // BU non-grey with GFV grey disables it, just as grey BU does.
                if (this.szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.BU) == Ampel.Grau  || this.szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.GFV) == Ampel.Grau)
                {
                    btnRentenoptimierer.Enabled = false;
                }
                else
                {
                    btnRentenoptimierer.Enabled = true;
                }

                updating2 = false;
            }
        }

        /// <summary>
        /// Fills the SKV area from szenario.getSKV(), whose open gap depends on all three pension
        /// values. When implementation is chosen, the sum field is editable only in calculation
        /// mode, and the benefit and premium come from the SKV object. Otherwise the whole
        /// sub-panel is made read-only.
        /// </summary>
        private void setSKV()
        {
            neOffeneAbsicherung_SKV.Value = szenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            chkSKV.Checked = szenario.getSKV().isUmsetzen();
            if (szenario.getSKV().isUmsetzen())
            {
                if (!szenario.getSKV().isBerechnung())
                {
                    neUmgesetzteVersicherungssumme_SKV.ReadOnly = true;
                    calcButtonSKV.Enabled = false;
                }
                else
                {
                    neUmgesetzteVersicherungssumme_SKV.ReadOnly = false;
                    calcButtonSKV.Enabled = true;
                }
                setUmAbsicherungSKV();
                neBeitrag_SKV.Value = szenario.getSKV().getBeitrag();
            }
            else
            {
                setControlsReadOnly(pnlsub_SKV, true);
            }
            // The legend uses the assessment after implementation, while visibility below uses the
            // assessment after existing provision. The colour shown and the decision to hide are
            // therefore taken from two different maps.
            vfSKV.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(Bereich.SKV));

            // Hiding happens after filling, so the controls still hold values even though the user
            // cannot see them. Any other colour shows them again, so a later fill brings them back.
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.SKV) == Ampel.Grau)
            {
                pnlsub_SKV.Visible = false;
                neOffeneAbsicherung_SKV.Visible = false;
            }
            else
            {
                pnlsub_SKV.Visible = true;
                neOffeneAbsicherung_SKV.Visible = true;
            }
        }
        /// <summary>
        /// The open gap comes from getUnfall() and takes no pension values. The flag, sum, premium
        /// and insurer come from the separate getUmsetzungUnfall() object. When implementation is
        /// chosen, the panel is made editable as a whole before its values are written.
        /// </summary>
        private void setUnfall()
        {
            neOffeneAbsicherung_Unfall.Value = szenario.getUnfall().getOffeneAbsicherungCL();
            chkUnfall.Checked = szenario.getUmsetzungUnfall().isUmsetzen();
            if (szenario.getUmsetzungUnfall().isUmsetzen())
            {
                setControlsReadOnly(pnlsub_Unfall, false);
                neUmgesetzteVersicherungssumme_Unfall.Value = szenario.getUmsetzungUnfall().getUmgesetzteVersicherungssumme();
                neBeitrag_Unfall.Value = szenario.getUmsetzungUnfall().getMonatlicherBeitrag();
                txtUnfall.Text = szenario.getUmsetzungUnfall().getVersicherer();
            }
            else
            {
                setControlsReadOnly(pnlsub_Unfall, true);
            }

            vfUnfall.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(Bereich.UNFALL));

            // A grey accident assessment hides the inputs and the open gap. The next fill with any
            // other colour shows them again.
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.UNFALL) == Ampel.Grau)
            {
                pnlsub_Unfall.Visible = false;
                neOffeneAbsicherung_Unfall.Visible = false;
            }
            else
            {
                pnlsub_Unfall.Visible = true;
                neOffeneAbsicherung_Unfall.Visible = true;
            }
        }

        /// <summary>
        /// Same pattern as SKV, using szenario.getBUS() with all three pension values. The legend
        /// and visibility are keyed by Bereich.BU, and the grey case also hides lblBUS.
        /// </summary>
        private void setBUS()
        {
            neOffeneAbsicherung_BUS.Value = szenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            chkBUS.Checked = szenario.getBUS().isUmsetzen();
            if (szenario.getBUS().isUmsetzen())
            {
                // The BUS optimizer button depends on the GFV colour, not the BU colour: the area
                // must be implemented and GFV must be non-grey. This mirrors the GFV button, which
                // depends on BU.
                btnRentenoptimiererBUS.Enabled = !(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.GFV) == Ampel.Grau);

                if (!szenario.getBUS().isBerechnung())
                {
                    neUmgesetzteVersicherungssumme_BUS.ReadOnly = true;
                    calcButtonBUS.Enabled = false;
                }
                else
                {
                    neUmgesetzteVersicherungssumme_BUS.ReadOnly = false;
                    calcButtonBUS.Enabled = true;
                }
                setUmAbsicherungBUS();
                neBeitrag_BUS.Value = szenario.getBUS().getBeitrag();
            }
            else
            {
                // When BUS is not implemented, the optimizer button is disabled regardless of any
                // colour.
                btnRentenoptimiererBUS.Enabled = false;
                setControlsReadOnly(pnlsub_BUS, true);
            }
            vfBUS.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(Bereich.BU));

            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.BU) == Ampel.Grau)
            {
                pnlsub_BUS.Visible = false;
                neOffeneAbsicherung_BUS.Visible = false;
                lblBUS.Visible = false;
            }
            else
            {
                pnlsub_BUS.Visible = true;
                neOffeneAbsicherung_BUS.Visible = true;
                lblBUS.Visible = true;
            }
        }

        /// <summary>
        /// Same pattern as BUS, using szenario.getGFV(). The GFV optimizer button is enabled only
        /// while GFV is implemented and BU is non-grey, and a grey GFV assessment also hides
        /// lblGFV.
        /// </summary>
        private void setGFV()
        {
            neOffeneAbsicherung_GFV.Value = szenario.getGFV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            chkGFV.Checked = szenario.getGFV().isUmsetzen();
            if (szenario.getGFV().isUmsetzen())
            {
                btnRentenoptimiererGFV.Enabled = !(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.BU) == Ampel.Grau);

                if (!szenario.getGFV().isBerechnung())
                {
                    neUmgesetzteVersicherungssumme_GFV.ReadOnly = true;
                    calcButtonGFV.Enabled = false;
                }
                else
                {
                    neUmgesetzteVersicherungssumme_GFV.ReadOnly = false;
                    calcButtonGFV.Enabled = true;
                }
                setUmAbsicherungGFV();
                neBeitrag_GFV.Value = szenario.getGFV().getBeitrag();
            }
            else
            {
                btnRentenoptimiererGFV.Enabled = false;
                setControlsReadOnly(pnlsub_GFV, true);
            }
            vfGFV.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(Bereich.GFV));

            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.GFV) == Ampel.Grau)
            {
                pnlsub_GFV.Visible = false;
                neOffeneAbsicherung_GFV.Visible = false;
                lblGFV.Visible = false;
            }
            else
            {
                pnlsub_GFV.Visible = true;
                neOffeneAbsicherung_GFV.Visible = true;
                lblGFV.Visible = true;
            }
        }

        /// <summary>
        /// The EU open gap is computed from only the full and partial reduced-earning-capacity
        /// pensions; rentenhoeheteilweiseBU is not passed. The implementation values come from the
        /// separate getUmsetzungEu() object, like the accident area.
        /// </summary>
        private void setEU()
        {
            neOffeneAbsicherung_EU.Value = szenario.getErwerbsunfaehigkeit().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente);
            chkEU.Checked = szenario.getUmsetzungEu().isUmsetzen();
            if (szenario.getUmsetzungEu().isUmsetzen())
            {
                setControlsReadOnly(pnlsub_EU, false);
                neUmgesetzteVersicherungssumme_EU.Value = szenario.getUmsetzungEu().getUmgesetzteVersicherungssumme();
                neBeitrag_EU.Value = szenario.getUmsetzungEu().getMonatlicherBeitrag();
                txtEU.Text = szenario.getUmsetzungEu().getVersicherer();
            }
            else
            {
                setControlsReadOnly(pnlsub_EU, true);
            }

            vfEU.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(Bereich.EU));

            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.EU) == Ampel.Grau)
            {
                pnlsub_EU.Visible = false;
                neOffeneAbsicherung_EU.Visible = false;
                lblEU.Visible = false;
            }
            else
            {
                pnlsub_EU.Visible = true;
                neOffeneAbsicherung_EU.Visible = true;
                lblEU.Visible = true;
            }
        }

        /// <summary>
        /// The open gap shown is the monthly care gap including existing provision. The legend
        /// colour comes from the care-level map keyed by PflegeBereich.PFI. There is no grey check
        /// here, so this method never changes the visibility of the care controls.
        /// </summary>
        private void setPFI()
        {
            neOffeneAbsicherung_PFI.Value = szenario.getPflegefall_I().getPflegelueckeMonatlichMitBestand();
            chkPFI.Checked = szenario.getUmsetzungPflegefallI().isUmsetzen();
            if (szenario.getUmsetzungPflegefallI().isUmsetzen())
            {
                setControlsReadOnly(pnlsub_PFI, false);
                neUmgesetzteVersicherungssumme_PFI.Value = szenario.getUmsetzungPflegefallI().getUmgesetzteVersicherungssumme();
                neBeitrag_PFI.Value = szenario.getUmsetzungPflegefallI().getMonatlicherBeitrag();
                txtPFI.Text = szenario.getUmsetzungPflegefallI().getVersicherer();
            }
            else
            {
                setControlsReadOnly(pnlsub_PFI, true);
            }
            vfPFI.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungPflegestufenNachUmsetzung().get(PflegeBereich.PFI));
        }

        /// <summary>
        /// The open gap comes from getOffeneAbsicherung(), without pension values. The
        /// implementation values come from getUmsetzungKrankentagegeld(), and a grey KTG assessment
        /// hides the inputs, the gap and lblKTG.
        /// </summary>
        private void setKTG()
        {
            neOffeneAbsicherung_KTG.Value = szenario.getKrankentagegeld().getOffeneAbsicherung();
            chkKTG.Checked = szenario.getUmsetzungKrankentagegeld().isUmsetzen();

            if (szenario.getUmsetzungKrankentagegeld().isUmsetzen())
            {
                setControlsReadOnly(pnlsub_KTG, false);
                neUmgesetzteVersicherungssumme_KTG.Value = szenario.getUmsetzungKrankentagegeld().getUmgesetzteVersicherungssumme();
                neBeitrag_KTG.Value = szenario.getUmsetzungKrankentagegeld().getMonatlicherBeitrag();
                txtKTG.Text = szenario.getUmsetzungKrankentagegeld().getVersicherer();
            }
            else
            {
                setControlsReadOnly(pnlsub_KTG, true);
            }
            vfKTG.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(Bereich.KTG));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.KTG) == Ampel.Grau)
            {
                pnlsub_KTG.Visible = false;
                neOffeneAbsicherung_KTG.Visible = false;
                lblKTG.Visible = false;
            }
            else
            {
                pnlsub_KTG.Visible = true;
                neOffeneAbsicherung_KTG.Visible = true;
                lblKTG.Visible = true;
            }
        }

        /// <summary>
        /// Same pattern as SKV, using szenario.getRLS() with all three pension values, keyed by
        /// Bereich.RLS for both legend and visibility.
        /// </summary>
        private void setRLS()
        {
            neOffeneAbsicherung_RLS.Value = szenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            chkRLS.Checked = szenario.getRLS().isUmsetzen();
            if (szenario.getRLS().isUmsetzen())
            {
                if (!szenario.getRLS().isBerechnung())
                {
                    neUmgesetzteVersicherungssumme_RLS.ReadOnly = true;
                    calcButtonRLS.Enabled = false;
                }
                else
                {
                    neUmgesetzteVersicherungssumme_RLS.ReadOnly = false;
                    calcButtonRLS.Enabled = true;
                }
                setUmAbsicherungRLS();
                neBeitrag_RLS.Value = szenario.getRLS().getBeitrag();
            }
            else
            {
                setControlsReadOnly(pnlsub_RLS, true);
            }
            vfRLS.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(Bereich.RLS));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(Bereich.RLS) == Ampel.Grau)
            {
                pnlsub_RLS.Visible = false;
                neOffeneAbsicherung_RLS.Visible = false;
            }
            else
            {
                pnlsub_RLS.Visible = true;
                neOffeneAbsicherung_RLS.Visible = true;
            }
        }

        /// <summary>
        /// The value returned by setMinMAX from the stored GFV benefit and its minimum and maximum
        /// is written unrounded to the field. The same value is handed to setLeistungGFV, so the
        /// displayed and passed values match exactly.
        /// </summary>
        private void setUmAbsicherungGFV()
        {
            var wert = setMinMAX(szenario.getGFV().getLeistung(), szenario.getGFV().getMinLeistung(), szenario.getGFV().getMaxLeistung(), true);
            neUmgesetzteVersicherungssumme_GFV.Value = wert;
            this.setLeistungGFV(wert);
        }

        /// <summary>
        /// Same as GFV: the setMinMAX result from the SKV benefit and its bounds is shown unrounded
        /// and the identical value goes to setLeistungSKV.
        /// </summary>
        private void setUmAbsicherungSKV()
        {
            var wert = setMinMAX(szenario.getSKV().getLeistung(), szenario.getSKV().getMinLeistung(), szenario.getSKV().getMaxLeistung(), true);
            neUmgesetzteVersicherungssumme_SKV.Value = wert;
            this.setLeistungSKV(wert);
        }

        private void setUmAbsicherungRLS()
        {
            var wert = setMinMAX(szenario.getRLS().getLeistung(), szenario.getRLS().getMinLeistung(), szenario.getRLS().getMaxLeistung(), true);
            // Only the displayed value is rounded to zero decimal places; setLeistungRLS below
            // receives the unrounded wert. A fractional benefit can therefore differ slightly
            // between the field and what is passed on.
            neUmgesetzteVersicherungssumme_RLS.Value = MathUtilsJN.round(wert, 0);
            this.setLeistungRLS(wert);
        }

        private void setUmAbsicherungBUS()
        {
            // As for RLS, the BUS field shows wert rounded to zero decimal places while
            // setLeistungBUS gets the unrounded result of setMinMAX.
            var wert = setMinMAX(szenario.getBUS().getLeistung(), szenario.getBUS().getMinLeistung(), szenario.getBUS().getMaxLeistung(), true);
            neUmgesetzteVersicherungssumme_BUS.Value = MathUtilsJN.round(wert, 0);
            this.setLeistungBUS(wert);
        }
    }
}
