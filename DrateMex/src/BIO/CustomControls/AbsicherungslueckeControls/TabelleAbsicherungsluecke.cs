/*
 * Shows a read-only table of the wanted cover, existing cover and open gap for each biometric
 * risk, each with a traffic-light colour, plus a button that opens a legend. setData stores three
 * pension amounts and then runs fillGUI, which fetches the customer's scenario and calls one row
 * method per risk. Each row method writes its three currency fields from the scenario's model for
 * that risk and sets its light from one entry of the scenario's suitability lists. The same entry
 * decides whether the row's amount panel is shown. The scenario field and the three pension
 * amounts are the only state shared between the fill methods, so the pensions must be stored
 * before a fill that should use them.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using DrateMex.BIO.ApplicationFrames;
using Common_Base.Application;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    ///<summary>
    ///      Control zum Abbilden 
    ///      der offenen Absicherung 
    ///      mit Ampeln
    ///</summary>
    public class TabelleAbsicherungsluecke : UIBasisControl
    {
        private IContainer components;
        private UltraLabel label1;
        private UltraLabel label2;
        private UltraLabel label3;
        private UltraLabel label4;
        private UltraLabel label5;
        /// <summary>
        /// Each group box holds one risk, with two exceptions: grpBUS_GFV_EU holds three row panels
        /// (occupational disability, basic abilities, earning incapacity), and grpPflege holds only
        /// the first care level.
        /// </summary>
        private UltraGroupBox grpSKV;
        private UltraLabel label6;
        private CurrencyInput neGewuenschteVersicherungssumme_SKV;
        private UltraGroupBox grpUnfall;
        private UltraLabel label7;
        private UltraGroupBox grpKrankentagegeld;
        private UltraLabel label8;
        private UltraGroupBox grpRLS;
        private UltraLabel label9;
        private UltraGroupBox grpBUS_GFV_EU;
        private UltraPanel pnlEU;
        private UltraLabel label12;
        private UltraPanel pnlGFV;
        private UltraLabel label11;
        private UltraPanel pnlBUS;
        private UltraLabel label10;
        private UltraGroupBox grpPflege;
        private UltraPanel pnlPflegestufeI;
        /// <summary>
        /// Each risk has three CurrencyInput fields for the wanted, existing and open cover. The
        /// fill methods only ever write their Value, and this class never reads it back.
        /// </summary>
        private CurrencyInput neOffeneAbsicherung_SKV;
        private CurrencyInput neBestehendeAbsicherunggesamt_SKV;
        private CurrencyInput neOffeneAbsicherung_RLS;
        private CurrencyInput neBestehendeAbsicherunggesamt_RLS;
        private CurrencyInput neGewuenschteVersicherungssumme_RLS;
        /// <summary>
        /// Null until the first fillGUI and reassigned on every fill. Because every row method
        /// reads it, the row methods only work when called through fillGUI.
        /// </summary>
        private BIOSzenario szenario;
        /// <summary>
        /// Serious illness, basic abilities, occupational disability and death pass all three of
        /// these pension amounts to their models. Earning incapacity passes only the two
        /// reduced-earning ones, and accident, care and sick pay use none of them.
        /// </summary>
        private decimal rentenhoeheteilweiseBU;
        private decimal teilweiseErwerbsminderungsrente;
        private decimal volleErwerbsminderungsrente;
        /// <summary>
        /// One light per risk, coloured by its row method through setLegendenFarbe. Unlike the
        /// amount panels, no code in this class ever hides a light.
        /// </summary>
        private VorsorgeFarbe vfSKV;
        private VorsorgeFarbe vfUnfall;
        private VorsorgeFarbe vfRLS;
        private VorsorgeFarbe vfEU;
        private VorsorgeFarbe vfGFV;
        private VorsorgeFarbe vfBUS;
        private VorsorgeFarbe vfPFI;
        private VorsorgeFarbe vfKTG;
        /// <summary>
        /// Inside every pnlsub_ panel, the wanted, existing and gap fields sit at x 0, 169 and 338.
        /// Example: grpSKV at x 6 plus pnlsub_SKV at 175 puts the wanted field at 181, right under
        /// the label2 header at 181. In the shared group, 6 + 6 + 169 also gives 181, so any new
        /// row must keep these offsets to line up.
        /// </summary>
        private UltraPanel pnlsub_EU;
        private UltraLabel label34;
        private UltraLabel label25;
        private UltraLabel label18;
        private CurrencyInput neOffeneAbsicherung_EU;
        private CurrencyInput neBestehendeAbsicherunggesamt_EU;
        private CurrencyInput neGewuenschteVersicherungssumme_EU;
        private UltraPanel pnlsub_GFV;
        private UltraLabel label35;
        private UltraLabel label24;
        private UltraLabel label17;
        private CurrencyInput neOffeneAbsicherung_GFV;
        private CurrencyInput neBestehendeAbsicherunggesamt_GFV;
        private CurrencyInput neGewuenschteVersicherungssumme_GFV;
        private UltraPanel pnlsub_BUS;
        private UltraLabel label36;
        private UltraLabel label23;
        private UltraLabel label16;
        private CurrencyInput neOffeneAbsicherung_BUS;
        private CurrencyInput neBestehendeAbsicherunggesamt_BUS;
        private CurrencyInput neGewuenschteVersicherungssumme_BUS;
        private UltraPanel pnlsub_SKV;
        private UltraPanel pnlsub_Unfall;
        private CurrencyInput neOffeneAbsicherung_Unfall;
        private CurrencyInput neBestehendeAbsicherunggesamt_Unfall;
        private CurrencyInput neGewuenschteVersicherungssumme_Unfall;
        private UltraPanel pnlsub_KTG;
        private UltraLabel label30;
        private UltraLabel label29;
        private UltraLabel label22;
        private CurrencyInput neOffeneAbsicherung_KTG;
        private CurrencyInput neBestehendeAbsicherunggesamt_KTG;
        private CurrencyInput neGewuenschteVersicherungssumme_KTG;
        private UltraPanel pnlsub_RLS;
        private UltraPanel pnlsub_PFI;
        private UltraLabel label33;
        private UltraLabel label26;
        private UltraLabel label19;
        private CurrencyInput neOffeneAbsicherung_PFI;
        private CurrencyInput neBestehendeAbsicherunggesamt_PFI;
        private CurrencyInput neGewuenschteVersicherungssumme_PFI;
        private UltraLabel label37;
        private UltraLabel label38;
        private UltraButton btnLegende;
        private UltraLabel label39;

        public TabelleAbsicherungsluecke()
        {
            InitializeComponent();

            // Key handling and the visual style are set up before the early return, so they also
            // apply when no application context exists.
            registerKeyEventHandler(this);

            setVisualStyle();

            // Without an application context, for example in the designer, the resource lookup is
            // skipped and the legend button has no image.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            btnLegende.Appearance.Image = ResourceHelper.getResourceImage("Buch.png");
        }

        ///<summary>
        /// Belegt das Control mit Daten
        ///</summary>
        public void setData(decimal volleErwerbsminderungsrente1, decimal teilweiseErwerbsminderungsrente1, decimal rentenhoeheteilweiseBU1)
        {
            // The values must be stored before fillGUI runs, because every row method reads these
            // fields during the fill.
            volleErwerbsminderungsrente = volleErwerbsminderungsrente1;
            teilweiseErwerbsminderungsrente = teilweiseErwerbsminderungsrente1;
            rentenhoeheteilweiseBU = rentenhoeheteilweiseBU1;
            fillGUI();
            // Refresh repaints at once so hidden rows and new light colours show without waiting
            // for the next paint.
            Refresh();
        }

        /// <summary>
        /// Überschriebene abstrakte Methode
        /// </summary>
        public override void fillGUI()
        {
            // The scenario is fetched and cast on every fill, so the panel always shows the
            // customer's current scenario. The cast throws if the scenario is not a BIOSzenario.
            szenario = (BIOSzenario)Kunde.getSzenario();
            // The row order here does not matter for the result. Each row reads only the scenario
            // and the stored pension amounts, and touches only its own controls.
            setSKV();
            setUnfall();
            setBUS();
            setGFV();
            setEU();
            setPFI();
            setKTG();
            setRLS();
        }

        /// <summary>
        /// The serious illness model supplies the wanted sum and computes both the existing cover
        /// and the gap from the pensions. The control itself does no arithmetic; it only copies the
        /// results into the fields.
        /// </summary>
        private void setSKV()
        {
            neGewuenschteVersicherungssumme_SKV.Value = szenario.getSKV().getGewuenschteVersicherungssumme();
            // The existing and open cover depend on the three pension amounts stored by setData.
            // Calling fillGUI before setData computes with whatever values were stored last, or
            // zero on first use.
            neBestehendeAbsicherunggesamt_SKV.Value = szenario.getSKV().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            neOffeneAbsicherung_SKV.Value = szenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            // The index into the suitability list picks the risk: 0 serious illness, 1 accident, 2
            // basic abilities, 3 occupational disability, 5 sick pay, 6 death, 7 earning
            // incapacity. A wrong index shows another risk's light and hides the wrong row.
            vfSKV.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0));
            // Ampel.Grau hides only the three amount fields; the risk label and the light stay
            // visible. Any other colour shows them again, so a later fill brings them back.
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0) == Ampel.Grau)
            {
                // The fields were already written above, so hiding the panel keeps their computed
                // values in place rather than clearing them.
                pnlsub_SKV.Visible = false;
            }
            else
            {
                pnlsub_SKV.Visible = true;
            }
        }

        /// <summary>
        /// Accident uses the Cl variants for all three values and passes no pension amounts, so
        /// this row depends only on the scenario and not on what setData received.
        /// </summary>
        private void setUnfall()
        {
            neGewuenschteVersicherungssumme_Unfall.Value = szenario.getUnfall().getGewuenschteVersicherungssummeCl();
            neBestehendeAbsicherunggesamt_Unfall.Value = szenario.getUnfall().getBestehendeAbsicherungCl();
            neOffeneAbsicherung_Unfall.Value = szenario.getUnfall().getOffeneAbsicherungCL();
            vfUnfall.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(1));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(1) == Ampel.Grau)
            {
                pnlsub_Unfall.Visible = false;
            }
            else
            {
                pnlsub_Unfall.Visible = true;
            }
        }

        /// <summary>
        /// Occupational disability reads index 3 even though it is the top row of the shared group.
        /// The light index follows the order of the suitability list, not the order on screen.
        /// </summary>
        private void setBUS()
        {
            neGewuenschteVersicherungssumme_BUS.Value = szenario.getBUS().getGewuenschteVersicherungssumme();
            neBestehendeAbsicherunggesamt_BUS.Value = szenario.getBUS().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            neOffeneAbsicherung_BUS.Value = szenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            vfBUS.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) == Ampel.Grau)
            {
                pnlsub_BUS.Visible = false;
            }
            else
            {
                pnlsub_BUS.Visible = true;
            }
        }

        /// <summary>
        /// Basic abilities reads index 2, so from top to bottom the shared group's rows use indexes
        /// 3, 2 and 7.
        /// </summary>
        private void setGFV()
        {
            neGewuenschteVersicherungssumme_GFV.Value = szenario.getGFV().getGewuenschteVersicherungssumme();
            neBestehendeAbsicherunggesamt_GFV.Value = szenario.getGFV().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            neOffeneAbsicherung_GFV.Value = szenario.getGFV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            vfGFV.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) == Ampel.Grau)
            {
                pnlsub_GFV.Visible = false;
            }
            else
            {
                pnlsub_GFV.Visible = true;
            }
        }

        private void setEU()
        {
            neGewuenschteVersicherungssumme_EU.Value = szenario.getErwerbsunfaehigkeit().getGewuenschteVersicherungssumme();
            // Earning incapacity is computed from the two reduced-earning pensions only; the
            // partial disability pension is not passed here, unlike the other pension-based rows.
            neBestehendeAbsicherunggesamt_EU.Value = szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente);
            neOffeneAbsicherung_EU.Value = szenario.getErwerbsunfaehigkeit().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente);
            vfEU.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(7));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(7) == Ampel.Grau)
            {
                pnlsub_EU.Visible = false;
            }
            else
            {
                pnlsub_EU.Visible = true;
            }
        }

        private void setPFI()
        {
            // The wanted column shows total care costs, and the gap column shows the monthly gap
            // after existing cover. The "p.M." labels beside these fields mark them as monthly
            // amounts.
            neGewuenschteVersicherungssumme_PFI.Value = szenario.getPflegefall_I().getGesamtkosten();
            // The existing care cover is read from the care model without any pension figures, so
            // this row, like accident and sick pay, ignores setData's amounts.
            neBestehendeAbsicherunggesamt_PFI.Value = szenario.getPflegefall_I().getBestehendeAbsicherunggesamt();
            neOffeneAbsicherung_PFI.Value = szenario.getPflegefall_I().getPflegelueckeMonatlichMitBestand();
            // Long-term care reads its light from the separate care-level list, not from the gap
            // list used by the other rows. Index 0 there belongs to the first care level.
            vfPFI.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungPflegestufenNachBestehenderVersorgung().get(0));
            if (szenario.getAbwuenscheLuecke().getEignungPflegestufenNachBestehenderVersorgung().get(0) == Ampel.Grau)
            {
                pnlsub_PFI.Visible = false;
            }
            else
            {
                pnlsub_PFI.Visible = true;
            }
        }

        private void setKTG()
        {
            // For sick pay, the known net wage fills the wanted column, and the gap comes straight
            // from the sick pay model without the pension figures.
            neGewuenschteVersicherungssumme_KTG.Value = szenario.getKrankentagegeld().getNettolohnBekannt();
            neBestehendeAbsicherunggesamt_KTG.Value = szenario.getKrankentagegeld().getBestehendeAbsicherunggesamt();
            neOffeneAbsicherung_KTG.Value = szenario.getKrankentagegeld().getOffeneAbsicherung();
            vfKTG.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(5));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(5) == Ampel.Grau)
            {
                pnlsub_KTG.Visible = false;
            }
            else
            {
                pnlsub_KTG.Visible = true;
            }
        }

        /// <summary>
        /// Death follows the same pattern as serious illness: the wanted sum comes from the model,
        /// the existing cover and the gap are computed from all three pensions, and the light comes
        /// from index 6 of the gap list.
        /// </summary>
        private void setRLS()
        {
            neGewuenschteVersicherungssumme_RLS.Value = szenario.getRLS().getGewuenschteVersicherungssumme();
            neBestehendeAbsicherunggesamt_RLS.Value = szenario.getRLS().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            neOffeneAbsicherung_RLS.Value = szenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            vfRLS.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6) == Ampel.Grau)
            {
                pnlsub_RLS.Visible = false;
            }
            else
            {
                pnlsub_RLS.Visible = true;
            }
        }

        #region Component Designer generated code
        
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Disposing the container also releases the components it holds. Child controls are
            // released by the base Dispose.
            if( disposing && components != null )
                components.Dispose();
            base.Dispose( disposing );
        }
		
        #region Initialize Component

        /// <summary>
        /// Builds a fixed layout: a heading with the legend button, five column headers, and one
        /// group per risk stacked from y 93 down to y 372. The Bedarf header at x 688 sits above
        /// the lights, which end up at about x 718. Every amount field uses the mask
        /// {currency:-9.2}, is read-only and has TabStop off, so the table cannot be edited or
        /// tabbed into. AutoScaleMode.None keeps these pixel positions unscaled.
        /// </summary>
        private void InitializeComponent()
        {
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
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.grpSKV = new Infragistics.Win.Misc.UltraGroupBox();
            this.vfSKV = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.pnlsub_SKV = new Infragistics.Win.Misc.UltraPanel();
            this.neGewuenschteVersicherungssumme_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.neOffeneAbsicherung_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherunggesamt_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.grpUnfall = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlsub_Unfall = new Infragistics.Win.Misc.UltraPanel();
            this.neOffeneAbsicherung_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherunggesamt_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.vfUnfall = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.grpKrankentagegeld = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlsub_KTG = new Infragistics.Win.Misc.UltraPanel();
            this.label30 = new Infragistics.Win.Misc.UltraLabel();
            this.label29 = new Infragistics.Win.Misc.UltraLabel();
            this.label22 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherunggesamt_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.vfKTG = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.grpRLS = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlsub_RLS = new Infragistics.Win.Misc.UltraPanel();
            this.neGewuenschteVersicherungssumme_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.neOffeneAbsicherung_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherunggesamt_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.vfRLS = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.grpBUS_GFV_EU = new Infragistics.Win.Misc.UltraGroupBox();
            this.label38 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlEU = new Infragistics.Win.Misc.UltraPanel();
            this.pnlsub_EU = new Infragistics.Win.Misc.UltraPanel();
            this.label34 = new Infragistics.Win.Misc.UltraLabel();
            this.label25 = new Infragistics.Win.Misc.UltraLabel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_EU = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherunggesamt_EU = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_EU = new Common_UI.Components.Input.CurrencyInput();
            this.vfEU = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGFV = new Infragistics.Win.Misc.UltraPanel();
            this.vfGFV = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.pnlsub_GFV = new Infragistics.Win.Misc.UltraPanel();
            this.label35 = new Infragistics.Win.Misc.UltraLabel();
            this.label24 = new Infragistics.Win.Misc.UltraLabel();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherunggesamt_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBUS = new Infragistics.Win.Misc.UltraPanel();
            this.pnlsub_BUS = new Infragistics.Win.Misc.UltraPanel();
            this.label36 = new Infragistics.Win.Misc.UltraLabel();
            this.label23 = new Infragistics.Win.Misc.UltraLabel();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherunggesamt_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.vfBUS = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.grpPflege = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlPflegestufeI = new Infragistics.Win.Misc.UltraPanel();
            this.label37 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlsub_PFI = new Infragistics.Win.Misc.UltraPanel();
            this.label33 = new Infragistics.Win.Misc.UltraLabel();
            this.label26 = new Infragistics.Win.Misc.UltraLabel();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherunggesamt_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.vfPFI = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.btnLegende = new Infragistics.Win.Misc.UltraButton();
            this.label39 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpSKV)).BeginInit();
            this.grpSKV.SuspendLayout();
            this.pnlsub_SKV.ClientArea.SuspendLayout();
            this.pnlsub_SKV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpUnfall)).BeginInit();
            this.grpUnfall.SuspendLayout();
            this.pnlsub_Unfall.ClientArea.SuspendLayout();
            this.pnlsub_Unfall.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKrankentagegeld)).BeginInit();
            this.grpKrankentagegeld.SuspendLayout();
            this.pnlsub_KTG.ClientArea.SuspendLayout();
            this.pnlsub_KTG.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpRLS)).BeginInit();
            this.grpRLS.SuspendLayout();
            this.pnlsub_RLS.ClientArea.SuspendLayout();
            this.pnlsub_RLS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBUS_GFV_EU)).BeginInit();
            this.grpBUS_GFV_EU.SuspendLayout();
            this.pnlEU.ClientArea.SuspendLayout();
            this.pnlEU.SuspendLayout();
            this.pnlsub_EU.ClientArea.SuspendLayout();
            this.pnlsub_EU.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_EU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_EU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_EU)).BeginInit();
            this.pnlGFV.ClientArea.SuspendLayout();
            this.pnlGFV.SuspendLayout();
            this.pnlsub_GFV.ClientArea.SuspendLayout();
            this.pnlsub_GFV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_GFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_GFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_GFV)).BeginInit();
            this.pnlBUS.ClientArea.SuspendLayout();
            this.pnlBUS.SuspendLayout();
            this.pnlsub_BUS.ClientArea.SuspendLayout();
            this.pnlsub_BUS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPflege)).BeginInit();
            this.grpPflege.SuspendLayout();
            this.pnlPflegestufeI.ClientArea.SuspendLayout();
            this.pnlPflegestufeI.SuspendLayout();
            this.pnlsub_PFI.ClientArea.SuspendLayout();
            this.pnlsub_PFI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_PFI)).BeginInit();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 55);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(136, 41);
            this.label1.TabIndex = 115;
            this.label1.Tag = "labelBold";
            this.label1.Text = "Biometrisches Risiko ";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(181, 55);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(120, 41);
            this.label2.TabIndex = 116;
            this.label2.Tag = "labelBoldCenter";
            this.label2.Text = "gewünschte Absicherung";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(350, 55);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(120, 41);
            this.label3.TabIndex = 117;
            this.label3.Tag = "labelBoldCenter";
            this.label3.Text = "bestehende Absicherung";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(513, 55);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(120, 41);
            this.label4.TabIndex = 118;
            this.label4.Tag = "labelBoldCenter";
            this.label4.Text = "Absicherungslücke";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(688, 55);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(76, 41);
            this.label5.TabIndex = 119;
            this.label5.Tag = "labelBoldCenter";
            this.label5.Text = "Bedarf";
            // 
            // grpSKV
            // 
            this.grpSKV.Controls.Add(this.vfSKV);
            this.grpSKV.Controls.Add(this.pnlsub_SKV);
            this.grpSKV.Controls.Add(this.label6);
            this.grpSKV.Location = new System.Drawing.Point(6, 93);
            this.grpSKV.Name = "grpSKV";
            this.grpSKV.Size = new System.Drawing.Size(773, 37);
            this.grpSKV.TabIndex = 120;
            // 
            // vfSKV
            // 
            this.vfSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfSKV.Location = new System.Drawing.Point(712, 13);
            this.vfSKV.Name = "vfSKV";
            this.vfSKV.Size = new System.Drawing.Size(16, 16);
            this.vfSKV.TabIndex = 120;
            // 
            // pnlsub_SKV
            // 
            // 
            // pnlsub_SKV.ClientArea
            // 
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_SKV);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neOffeneAbsicherung_SKV);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_SKV);
            this.pnlsub_SKV.Location = new System.Drawing.Point(175, 10);
            this.pnlsub_SKV.Name = "pnlsub_SKV";
            this.pnlsub_SKV.Size = new System.Drawing.Size(521, 22);
            this.pnlsub_SKV.TabIndex = 127;
            // 
            // neGewuenschteVersicherungssumme_SKV
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGewuenschteVersicherungssumme_SKV.Appearance = appearance1;
            this.neGewuenschteVersicherungssumme_SKV.AutoSize = false;
            this.neGewuenschteVersicherungssumme_SKV.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_SKV.MaskInput = "{currency:-9.2}";
            this.neGewuenschteVersicherungssumme_SKV.Name = "neGewuenschteVersicherungssumme_SKV";
            this.neGewuenschteVersicherungssumme_SKV.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_SKV.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_SKV.Size = new System.Drawing.Size(120, 22);
            this.neGewuenschteVersicherungssumme_SKV.TabIndex = 117;
            this.neGewuenschteVersicherungssumme_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_SKV.TabStop = false;
            // 
            // neOffeneAbsicherung_SKV
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neOffeneAbsicherung_SKV.Appearance = appearance2;
            this.neOffeneAbsicherung_SKV.AutoSize = false;
            this.neOffeneAbsicherung_SKV.Location = new System.Drawing.Point(338, 0);
            this.neOffeneAbsicherung_SKV.MaskInput = "{currency:-9.2}";
            this.neOffeneAbsicherung_SKV.Name = "neOffeneAbsicherung_SKV";
            this.neOffeneAbsicherung_SKV.PromptChar = ' ';
            this.neOffeneAbsicherung_SKV.ReadOnly = true;
            this.neOffeneAbsicherung_SKV.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_SKV.TabIndex = 119;
            this.neOffeneAbsicherung_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung_SKV.TabStop = false;
            // 
            // neBestehendeAbsicherunggesamt_SKV
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBestehendeAbsicherunggesamt_SKV.Appearance = appearance3;
            this.neBestehendeAbsicherunggesamt_SKV.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_SKV.Location = new System.Drawing.Point(169, 0);
            this.neBestehendeAbsicherunggesamt_SKV.MaskInput = "{currency:-9.2}";
            this.neBestehendeAbsicherunggesamt_SKV.Name = "neBestehendeAbsicherunggesamt_SKV";
            this.neBestehendeAbsicherunggesamt_SKV.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_SKV.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_SKV.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherunggesamt_SKV.TabIndex = 118;
            this.neBestehendeAbsicherunggesamt_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_SKV.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 10);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(158, 22);
            this.label6.TabIndex = 116;
            this.label6.Tag = "labelBold";
            this.label6.Text = "Schwere Krankheiten";
            // 
            // grpUnfall
            // 
            this.grpUnfall.Controls.Add(this.pnlsub_Unfall);
            this.grpUnfall.Controls.Add(this.vfUnfall);
            this.grpUnfall.Controls.Add(this.label7);
            this.grpUnfall.Location = new System.Drawing.Point(6, 132);
            this.grpUnfall.Name = "grpUnfall";
            this.grpUnfall.Size = new System.Drawing.Size(773, 37);
            this.grpUnfall.TabIndex = 121;
            // 
            // pnlsub_Unfall
            // 
            // 
            // pnlsub_Unfall.ClientArea
            // 
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neOffeneAbsicherung_Unfall);
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_Unfall);
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_Unfall);
            this.pnlsub_Unfall.Location = new System.Drawing.Point(175, 10);
            this.pnlsub_Unfall.Name = "pnlsub_Unfall";
            this.pnlsub_Unfall.Size = new System.Drawing.Size(521, 22);
            this.pnlsub_Unfall.TabIndex = 127;
            // 
            // neOffeneAbsicherung_Unfall
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neOffeneAbsicherung_Unfall.Appearance = appearance4;
            this.neOffeneAbsicherung_Unfall.AutoSize = false;
            this.neOffeneAbsicherung_Unfall.Location = new System.Drawing.Point(338, 0);
            this.neOffeneAbsicherung_Unfall.MaskInput = "{currency:-9.2}";
            this.neOffeneAbsicherung_Unfall.Name = "neOffeneAbsicherung_Unfall";
            this.neOffeneAbsicherung_Unfall.PromptChar = ' ';
            this.neOffeneAbsicherung_Unfall.ReadOnly = true;
            this.neOffeneAbsicherung_Unfall.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_Unfall.TabIndex = 125;
            this.neOffeneAbsicherung_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung_Unfall.TabStop = false;
            // 
            // neBestehendeAbsicherunggesamt_Unfall
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBestehendeAbsicherunggesamt_Unfall.Appearance = appearance5;
            this.neBestehendeAbsicherunggesamt_Unfall.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_Unfall.Location = new System.Drawing.Point(169, 0);
            this.neBestehendeAbsicherunggesamt_Unfall.MaskInput = "{currency:-9.2}";
            this.neBestehendeAbsicherunggesamt_Unfall.Name = "neBestehendeAbsicherunggesamt_Unfall";
            this.neBestehendeAbsicherunggesamt_Unfall.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_Unfall.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_Unfall.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherunggesamt_Unfall.TabIndex = 124;
            this.neBestehendeAbsicherunggesamt_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_Unfall.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_Unfall
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGewuenschteVersicherungssumme_Unfall.Appearance = appearance6;
            this.neGewuenschteVersicherungssumme_Unfall.AutoSize = false;
            this.neGewuenschteVersicherungssumme_Unfall.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_Unfall.MaskInput = "{currency:-9.2}";
            this.neGewuenschteVersicherungssumme_Unfall.Name = "neGewuenschteVersicherungssumme_Unfall";
            this.neGewuenschteVersicherungssumme_Unfall.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_Unfall.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_Unfall.Size = new System.Drawing.Size(120, 22);
            this.neGewuenschteVersicherungssumme_Unfall.TabIndex = 123;
            this.neGewuenschteVersicherungssumme_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_Unfall.TabStop = false;
            // 
            // vfUnfall
            // 
            this.vfUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfUnfall.Location = new System.Drawing.Point(712, 13);
            this.vfUnfall.Name = "vfUnfall";
            this.vfUnfall.Size = new System.Drawing.Size(16, 16);
            this.vfUnfall.TabIndex = 123;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(6, 10);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(158, 22);
            this.label7.TabIndex = 116;
            this.label7.Tag = "labelBold";
            this.label7.Text = "Unfall";
            // 
            // grpKrankentagegeld
            // 
            this.grpKrankentagegeld.Controls.Add(this.pnlsub_KTG);
            this.grpKrankentagegeld.Controls.Add(this.vfKTG);
            this.grpKrankentagegeld.Controls.Add(this.label8);
            this.grpKrankentagegeld.Location = new System.Drawing.Point(6, 333);
            this.grpKrankentagegeld.Name = "grpKrankentagegeld";
            this.grpKrankentagegeld.Size = new System.Drawing.Size(773, 37);
            this.grpKrankentagegeld.TabIndex = 122;
            // 
            // pnlsub_KTG
            // 
            // 
            // pnlsub_KTG.ClientArea
            // 
            this.pnlsub_KTG.ClientArea.Controls.Add(this.label30);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.label29);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.label22);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neOffeneAbsicherung_KTG);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_KTG);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_KTG);
            this.pnlsub_KTG.Location = new System.Drawing.Point(175, 10);
            this.pnlsub_KTG.Name = "pnlsub_KTG";
            this.pnlsub_KTG.Size = new System.Drawing.Size(521, 22);
            this.pnlsub_KTG.TabIndex = 127;
            // 
            // label30
            // 
            this.label30.Location = new System.Drawing.Point(465, 0);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(41, 22);
            this.label30.TabIndex = 134;
            this.label30.Text = "p.M.";
            // 
            // label29
            // 
            this.label29.Location = new System.Drawing.Point(296, 0);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(41, 22);
            this.label29.TabIndex = 133;
            this.label29.Text = "p.M.";
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(127, 0);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(41, 22);
            this.label22.TabIndex = 132;
            this.label22.Text = "p.M.";
            // 
            // neOffeneAbsicherung_KTG
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neOffeneAbsicherung_KTG.Appearance = appearance7;
            this.neOffeneAbsicherung_KTG.AutoSize = false;
            this.neOffeneAbsicherung_KTG.Location = new System.Drawing.Point(338, 0);
            this.neOffeneAbsicherung_KTG.MaskInput = "{currency:-9.2}";
            this.neOffeneAbsicherung_KTG.Name = "neOffeneAbsicherung_KTG";
            this.neOffeneAbsicherung_KTG.PromptChar = ' ';
            this.neOffeneAbsicherung_KTG.ReadOnly = true;
            this.neOffeneAbsicherung_KTG.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_KTG.TabIndex = 131;
            this.neOffeneAbsicherung_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung_KTG.TabStop = false;
            // 
            // neBestehendeAbsicherunggesamt_KTG
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBestehendeAbsicherunggesamt_KTG.Appearance = appearance8;
            this.neBestehendeAbsicherunggesamt_KTG.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_KTG.Location = new System.Drawing.Point(169, 0);
            this.neBestehendeAbsicherunggesamt_KTG.MaskInput = "{currency:-9.2}";
            this.neBestehendeAbsicherunggesamt_KTG.Name = "neBestehendeAbsicherunggesamt_KTG";
            this.neBestehendeAbsicherunggesamt_KTG.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_KTG.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_KTG.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherunggesamt_KTG.TabIndex = 130;
            this.neBestehendeAbsicherunggesamt_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_KTG.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_KTG
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGewuenschteVersicherungssumme_KTG.Appearance = appearance9;
            this.neGewuenschteVersicherungssumme_KTG.AutoSize = false;
            this.neGewuenschteVersicherungssumme_KTG.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_KTG.MaskInput = "{currency:-9.2}";
            this.neGewuenschteVersicherungssumme_KTG.Name = "neGewuenschteVersicherungssumme_KTG";
            this.neGewuenschteVersicherungssumme_KTG.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_KTG.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_KTG.Size = new System.Drawing.Size(120, 22);
            this.neGewuenschteVersicherungssumme_KTG.TabIndex = 129;
            this.neGewuenschteVersicherungssumme_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_KTG.TabStop = false;
            // 
            // vfKTG
            // 
            this.vfKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfKTG.Location = new System.Drawing.Point(712, 13);
            this.vfKTG.Name = "vfKTG";
            this.vfKTG.Size = new System.Drawing.Size(16, 16);
            this.vfKTG.TabIndex = 123;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(6, 10);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(158, 22);
            this.label8.TabIndex = 116;
            this.label8.Tag = "labelBold";
            this.label8.Text = "Krankentagegeld";
            // 
            // grpRLS
            // 
            this.grpRLS.Controls.Add(this.pnlsub_RLS);
            this.grpRLS.Controls.Add(this.vfRLS);
            this.grpRLS.Controls.Add(this.label9);
            this.grpRLS.Location = new System.Drawing.Point(6, 372);
            this.grpRLS.Name = "grpRLS";
            this.grpRLS.Size = new System.Drawing.Size(773, 37);
            this.grpRLS.TabIndex = 121;
            // 
            // pnlsub_RLS
            // 
            // 
            // pnlsub_RLS.ClientArea
            // 
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_RLS);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neOffeneAbsicherung_RLS);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_RLS);
            this.pnlsub_RLS.Location = new System.Drawing.Point(175, 10);
            this.pnlsub_RLS.Name = "pnlsub_RLS";
            this.pnlsub_RLS.Size = new System.Drawing.Size(521, 22);
            this.pnlsub_RLS.TabIndex = 126;
            // 
            // neGewuenschteVersicherungssumme_RLS
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGewuenschteVersicherungssumme_RLS.Appearance = appearance10;
            this.neGewuenschteVersicherungssumme_RLS.AutoSize = false;
            this.neGewuenschteVersicherungssumme_RLS.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_RLS.MaskInput = "{currency:-9.2}";
            this.neGewuenschteVersicherungssumme_RLS.Name = "neGewuenschteVersicherungssumme_RLS";
            this.neGewuenschteVersicherungssumme_RLS.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_RLS.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_RLS.Size = new System.Drawing.Size(120, 22);
            this.neGewuenschteVersicherungssumme_RLS.TabIndex = 120;
            this.neGewuenschteVersicherungssumme_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_RLS.TabStop = false;
            // 
            // neOffeneAbsicherung_RLS
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neOffeneAbsicherung_RLS.Appearance = appearance11;
            this.neOffeneAbsicherung_RLS.AutoSize = false;
            this.neOffeneAbsicherung_RLS.Location = new System.Drawing.Point(338, 0);
            this.neOffeneAbsicherung_RLS.MaskInput = "{currency:-9.2}";
            this.neOffeneAbsicherung_RLS.Name = "neOffeneAbsicherung_RLS";
            this.neOffeneAbsicherung_RLS.PromptChar = ' ';
            this.neOffeneAbsicherung_RLS.ReadOnly = true;
            this.neOffeneAbsicherung_RLS.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_RLS.TabIndex = 122;
            this.neOffeneAbsicherung_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung_RLS.TabStop = false;
            // 
            // neBestehendeAbsicherunggesamt_RLS
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBestehendeAbsicherunggesamt_RLS.Appearance = appearance12;
            this.neBestehendeAbsicherunggesamt_RLS.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_RLS.Location = new System.Drawing.Point(169, 0);
            this.neBestehendeAbsicherunggesamt_RLS.MaskInput = "{currency:-9.2}";
            this.neBestehendeAbsicherunggesamt_RLS.Name = "neBestehendeAbsicherunggesamt_RLS";
            this.neBestehendeAbsicherunggesamt_RLS.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_RLS.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_RLS.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherunggesamt_RLS.TabIndex = 121;
            this.neBestehendeAbsicherunggesamt_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_RLS.TabStop = false;
            // 
            // vfRLS
            // 
            this.vfRLS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfRLS.Location = new System.Drawing.Point(712, 13);
            this.vfRLS.Name = "vfRLS";
            this.vfRLS.Size = new System.Drawing.Size(16, 16);
            this.vfRLS.TabIndex = 123;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(6, 10);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(158, 22);
            this.label9.TabIndex = 116;
            this.label9.Tag = "labelBold";
            this.label9.Text = "Todesfall";
            // 
            // grpBUS_GFV_EU
            // 
            this.grpBUS_GFV_EU.Controls.Add(this.label38);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlEU);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlGFV);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlBUS);
            this.grpBUS_GFV_EU.Location = new System.Drawing.Point(6, 171);
            this.grpBUS_GFV_EU.Name = "grpBUS_GFV_EU";
            this.grpBUS_GFV_EU.Size = new System.Drawing.Size(773, 116);
            this.grpBUS_GFV_EU.TabIndex = 123;
            // 
            // label38
            // 
            this.label38.Location = new System.Drawing.Point(6, 10);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(239, 22);
            this.label38.TabIndex = 120;
            this.label38.Tag = "labelBold";
            this.label38.Text = "Verlust der Arbeitskraft";
            // 
            // pnlEU
            // 
            // 
            // pnlEU.ClientArea
            // 
            this.pnlEU.ClientArea.Controls.Add(this.pnlsub_EU);
            this.pnlEU.ClientArea.Controls.Add(this.vfEU);
            this.pnlEU.ClientArea.Controls.Add(this.label12);
            this.pnlEU.Location = new System.Drawing.Point(6, 88);
            this.pnlEU.Name = "pnlEU";
            this.pnlEU.Size = new System.Drawing.Size(761, 22);
            this.pnlEU.TabIndex = 2;
            // 
            // pnlsub_EU
            // 
            // 
            // pnlsub_EU.ClientArea
            // 
            this.pnlsub_EU.ClientArea.Controls.Add(this.label34);
            this.pnlsub_EU.ClientArea.Controls.Add(this.label25);
            this.pnlsub_EU.ClientArea.Controls.Add(this.label18);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neOffeneAbsicherung_EU);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_EU);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_EU);
            this.pnlsub_EU.Location = new System.Drawing.Point(169, 0);
            this.pnlsub_EU.Name = "pnlsub_EU";
            this.pnlsub_EU.Size = new System.Drawing.Size(521, 22);
            this.pnlsub_EU.TabIndex = 125;
            // 
            // label34
            // 
            this.label34.Location = new System.Drawing.Point(465, 0);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(41, 22);
            this.label34.TabIndex = 134;
            this.label34.Text = "p.M.";
            // 
            // label25
            // 
            this.label25.Location = new System.Drawing.Point(296, 0);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(41, 22);
            this.label25.TabIndex = 133;
            this.label25.Text = "p.M.";
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(127, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(41, 22);
            this.label18.TabIndex = 132;
            this.label18.Text = "p.M.";
            // 
            // neOffeneAbsicherung_EU
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neOffeneAbsicherung_EU.Appearance = appearance13;
            this.neOffeneAbsicherung_EU.AutoSize = false;
            this.neOffeneAbsicherung_EU.Location = new System.Drawing.Point(338, 0);
            this.neOffeneAbsicherung_EU.MaskInput = "{currency:-9.2}";
            this.neOffeneAbsicherung_EU.Name = "neOffeneAbsicherung_EU";
            this.neOffeneAbsicherung_EU.PromptChar = ' ';
            this.neOffeneAbsicherung_EU.ReadOnly = true;
            this.neOffeneAbsicherung_EU.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_EU.TabIndex = 131;
            this.neOffeneAbsicherung_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung_EU.TabStop = false;
            // 
            // neBestehendeAbsicherunggesamt_EU
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBestehendeAbsicherunggesamt_EU.Appearance = appearance14;
            this.neBestehendeAbsicherunggesamt_EU.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_EU.Location = new System.Drawing.Point(169, 0);
            this.neBestehendeAbsicherunggesamt_EU.MaskInput = "{currency:-9.2}";
            this.neBestehendeAbsicherunggesamt_EU.Name = "neBestehendeAbsicherunggesamt_EU";
            this.neBestehendeAbsicherunggesamt_EU.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_EU.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_EU.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherunggesamt_EU.TabIndex = 130;
            this.neBestehendeAbsicherunggesamt_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_EU.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_EU
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGewuenschteVersicherungssumme_EU.Appearance = appearance15;
            this.neGewuenschteVersicherungssumme_EU.AutoSize = false;
            this.neGewuenschteVersicherungssumme_EU.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_EU.MaskInput = "{currency:-9.2}";
            this.neGewuenschteVersicherungssumme_EU.Name = "neGewuenschteVersicherungssumme_EU";
            this.neGewuenschteVersicherungssumme_EU.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_EU.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_EU.Size = new System.Drawing.Size(120, 22);
            this.neGewuenschteVersicherungssumme_EU.TabIndex = 129;
            this.neGewuenschteVersicherungssumme_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_EU.TabStop = false;
            // 
            // vfEU
            // 
            this.vfEU.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfEU.Location = new System.Drawing.Point(706, 3);
            this.vfEU.Name = "vfEU";
            this.vfEU.Size = new System.Drawing.Size(16, 16);
            this.vfEU.TabIndex = 124;
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(0, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(158, 22);
            this.label12.TabIndex = 120;
            this.label12.Text = "Erwerbsunfähigkeit";
            // 
            // pnlGFV
            // 
            // 
            // pnlGFV.ClientArea
            // 
            this.pnlGFV.ClientArea.Controls.Add(this.vfGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pnlsub_GFV);
            this.pnlGFV.ClientArea.Controls.Add(this.label11);
            this.pnlGFV.Location = new System.Drawing.Point(6, 62);
            this.pnlGFV.Name = "pnlGFV";
            this.pnlGFV.Size = new System.Drawing.Size(761, 22);
            this.pnlGFV.TabIndex = 1;
            // 
            // vfGFV
            // 
            this.vfGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfGFV.Location = new System.Drawing.Point(706, 3);
            this.vfGFV.Name = "vfGFV";
            this.vfGFV.Size = new System.Drawing.Size(16, 16);
            this.vfGFV.TabIndex = 124;
            // 
            // pnlsub_GFV
            // 
            // 
            // pnlsub_GFV.ClientArea
            // 
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label35);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label24);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label17);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neOffeneAbsicherung_GFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_GFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_GFV);
            this.pnlsub_GFV.Location = new System.Drawing.Point(169, 0);
            this.pnlsub_GFV.Name = "pnlsub_GFV";
            this.pnlsub_GFV.Size = new System.Drawing.Size(521, 22);
            this.pnlsub_GFV.TabIndex = 126;
            // 
            // label35
            // 
            this.label35.Location = new System.Drawing.Point(465, 0);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(41, 22);
            this.label35.TabIndex = 134;
            this.label35.Text = "p.M.";
            // 
            // label24
            // 
            this.label24.Location = new System.Drawing.Point(296, 0);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(41, 22);
            this.label24.TabIndex = 133;
            this.label24.Text = "p.M.";
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(127, 0);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(41, 22);
            this.label17.TabIndex = 132;
            this.label17.Text = "p.M.";
            // 
            // neOffeneAbsicherung_GFV
            // 
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neOffeneAbsicherung_GFV.Appearance = appearance16;
            this.neOffeneAbsicherung_GFV.AutoSize = false;
            this.neOffeneAbsicherung_GFV.Location = new System.Drawing.Point(338, 0);
            this.neOffeneAbsicherung_GFV.MaskInput = "{currency:-9.2}";
            this.neOffeneAbsicherung_GFV.Name = "neOffeneAbsicherung_GFV";
            this.neOffeneAbsicherung_GFV.PromptChar = ' ';
            this.neOffeneAbsicherung_GFV.ReadOnly = true;
            this.neOffeneAbsicherung_GFV.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_GFV.TabIndex = 131;
            this.neOffeneAbsicherung_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung_GFV.TabStop = false;
            // 
            // neBestehendeAbsicherunggesamt_GFV
            // 
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBestehendeAbsicherunggesamt_GFV.Appearance = appearance17;
            this.neBestehendeAbsicherunggesamt_GFV.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_GFV.Location = new System.Drawing.Point(169, 0);
            this.neBestehendeAbsicherunggesamt_GFV.MaskInput = "{currency:-9.2}";
            this.neBestehendeAbsicherunggesamt_GFV.Name = "neBestehendeAbsicherunggesamt_GFV";
            this.neBestehendeAbsicherunggesamt_GFV.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_GFV.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_GFV.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherunggesamt_GFV.TabIndex = 130;
            this.neBestehendeAbsicherunggesamt_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_GFV.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_GFV
            // 
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGewuenschteVersicherungssumme_GFV.Appearance = appearance18;
            this.neGewuenschteVersicherungssumme_GFV.AutoSize = false;
            this.neGewuenschteVersicherungssumme_GFV.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_GFV.MaskInput = "{currency:-9.2}";
            this.neGewuenschteVersicherungssumme_GFV.Name = "neGewuenschteVersicherungssumme_GFV";
            this.neGewuenschteVersicherungssumme_GFV.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_GFV.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_GFV.Size = new System.Drawing.Size(120, 22);
            this.neGewuenschteVersicherungssumme_GFV.TabIndex = 129;
            this.neGewuenschteVersicherungssumme_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_GFV.TabStop = false;
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(0, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(158, 22);
            this.label11.TabIndex = 120;
            this.label11.Text = "Verlust Grundfähigkeiten";
            // 
            // pnlBUS
            // 
            // 
            // pnlBUS.ClientArea
            // 
            this.pnlBUS.ClientArea.Controls.Add(this.pnlsub_BUS);
            this.pnlBUS.ClientArea.Controls.Add(this.vfBUS);
            this.pnlBUS.ClientArea.Controls.Add(this.label10);
            this.pnlBUS.Location = new System.Drawing.Point(6, 36);
            this.pnlBUS.Name = "pnlBUS";
            this.pnlBUS.Size = new System.Drawing.Size(761, 22);
            this.pnlBUS.TabIndex = 0;
            // 
            // pnlsub_BUS
            // 
            // 
            // pnlsub_BUS.ClientArea
            // 
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label36);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label23);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label16);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neOffeneAbsicherung_BUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_BUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_BUS);
            this.pnlsub_BUS.Location = new System.Drawing.Point(169, 0);
            this.pnlsub_BUS.Name = "pnlsub_BUS";
            this.pnlsub_BUS.Size = new System.Drawing.Size(521, 22);
            this.pnlsub_BUS.TabIndex = 127;
            // 
            // label36
            // 
            this.label36.Location = new System.Drawing.Point(465, 0);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(41, 22);
            this.label36.TabIndex = 133;
            this.label36.Text = "p.M.";
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(296, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(41, 22);
            this.label23.TabIndex = 132;
            this.label23.Text = "p.M.";
            // 
            // label16
            // 
            this.label16.Location = new System.Drawing.Point(127, 0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(41, 22);
            this.label16.TabIndex = 131;
            this.label16.Text = "p.M.";
            // 
            // neOffeneAbsicherung_BUS
            // 
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neOffeneAbsicherung_BUS.Appearance = appearance19;
            this.neOffeneAbsicherung_BUS.AutoSize = false;
            this.neOffeneAbsicherung_BUS.Location = new System.Drawing.Point(338, 0);
            this.neOffeneAbsicherung_BUS.MaskInput = "{currency:-9.2}";
            this.neOffeneAbsicherung_BUS.Name = "neOffeneAbsicherung_BUS";
            this.neOffeneAbsicherung_BUS.PromptChar = ' ';
            this.neOffeneAbsicherung_BUS.ReadOnly = true;
            this.neOffeneAbsicherung_BUS.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_BUS.TabIndex = 130;
            this.neOffeneAbsicherung_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung_BUS.TabStop = false;
            // 
            // neBestehendeAbsicherunggesamt_BUS
            // 
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBestehendeAbsicherunggesamt_BUS.Appearance = appearance20;
            this.neBestehendeAbsicherunggesamt_BUS.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_BUS.Location = new System.Drawing.Point(169, 0);
            this.neBestehendeAbsicherunggesamt_BUS.MaskInput = "{currency:-9.2}";
            this.neBestehendeAbsicherunggesamt_BUS.Name = "neBestehendeAbsicherunggesamt_BUS";
            this.neBestehendeAbsicherunggesamt_BUS.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_BUS.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_BUS.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherunggesamt_BUS.TabIndex = 129;
            this.neBestehendeAbsicherunggesamt_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_BUS.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_BUS
            // 
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGewuenschteVersicherungssumme_BUS.Appearance = appearance21;
            this.neGewuenschteVersicherungssumme_BUS.AutoSize = false;
            this.neGewuenschteVersicherungssumme_BUS.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_BUS.MaskInput = "{currency:-9.2}";
            this.neGewuenschteVersicherungssumme_BUS.Name = "neGewuenschteVersicherungssumme_BUS";
            this.neGewuenschteVersicherungssumme_BUS.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_BUS.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_BUS.Size = new System.Drawing.Size(120, 22);
            this.neGewuenschteVersicherungssumme_BUS.TabIndex = 128;
            this.neGewuenschteVersicherungssumme_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_BUS.TabStop = false;
            // 
            // vfBUS
            // 
            this.vfBUS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfBUS.Location = new System.Drawing.Point(706, 3);
            this.vfBUS.Name = "vfBUS";
            this.vfBUS.Size = new System.Drawing.Size(16, 16);
            this.vfBUS.TabIndex = 124;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(0, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(158, 22);
            this.label10.TabIndex = 120;
            this.label10.Text = "Berufsunfähigkeit";
            // 
            // grpPflege
            // 
            this.grpPflege.Controls.Add(this.pnlPflegestufeI);
            this.grpPflege.Location = new System.Drawing.Point(6, 289);
            this.grpPflege.Name = "grpPflege";
            this.grpPflege.Size = new System.Drawing.Size(773, 42);
            this.grpPflege.TabIndex = 124;
            // 
            // pnlPflegestufeI
            // 
            // 
            // pnlPflegestufeI.ClientArea
            // 
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.label37);
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.pnlsub_PFI);
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.vfPFI);
            this.pnlPflegestufeI.Location = new System.Drawing.Point(6, 12);
            this.pnlPflegestufeI.Name = "pnlPflegestufeI";
            this.pnlPflegestufeI.Size = new System.Drawing.Size(761, 22);
            this.pnlPflegestufeI.TabIndex = 0;
            // 
            // label37
            // 
            this.label37.Location = new System.Drawing.Point(0, 0);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(95, 22);
            this.label37.TabIndex = 126;
            this.label37.Tag = "labelBold";
            this.label37.Text = "Pflegefall";
            // 
            // pnlsub_PFI
            // 
            // 
            // pnlsub_PFI.ClientArea
            // 
            this.pnlsub_PFI.ClientArea.Controls.Add(this.label33);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.label26);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.label19);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neOffeneAbsicherung_PFI);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_PFI);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_PFI);
            this.pnlsub_PFI.Location = new System.Drawing.Point(169, 0);
            this.pnlsub_PFI.Name = "pnlsub_PFI";
            this.pnlsub_PFI.Size = new System.Drawing.Size(521, 22);
            this.pnlsub_PFI.TabIndex = 125;
            // 
            // label33
            // 
            this.label33.Location = new System.Drawing.Point(465, 0);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(41, 22);
            this.label33.TabIndex = 134;
            this.label33.Text = "p.M.";
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(296, 0);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(41, 22);
            this.label26.TabIndex = 133;
            this.label26.Text = "p.M.";
            // 
            // label19
            // 
            this.label19.Location = new System.Drawing.Point(125, 0);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(41, 22);
            this.label19.TabIndex = 132;
            this.label19.Text = "p.M.";
            // 
            // neOffeneAbsicherung_PFI
            // 
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neOffeneAbsicherung_PFI.Appearance = appearance22;
            this.neOffeneAbsicherung_PFI.AutoSize = false;
            this.neOffeneAbsicherung_PFI.Location = new System.Drawing.Point(338, 0);
            this.neOffeneAbsicherung_PFI.MaskInput = "{currency:-9.2}";
            this.neOffeneAbsicherung_PFI.Name = "neOffeneAbsicherung_PFI";
            this.neOffeneAbsicherung_PFI.PromptChar = ' ';
            this.neOffeneAbsicherung_PFI.ReadOnly = true;
            this.neOffeneAbsicherung_PFI.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_PFI.TabIndex = 131;
            this.neOffeneAbsicherung_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung_PFI.TabStop = false;
            // 
            // neBestehendeAbsicherunggesamt_PFI
            // 
            appearance23.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBestehendeAbsicherunggesamt_PFI.Appearance = appearance23;
            this.neBestehendeAbsicherunggesamt_PFI.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_PFI.Location = new System.Drawing.Point(169, 0);
            this.neBestehendeAbsicherunggesamt_PFI.MaskInput = "{currency:-9.2}";
            this.neBestehendeAbsicherunggesamt_PFI.Name = "neBestehendeAbsicherunggesamt_PFI";
            this.neBestehendeAbsicherunggesamt_PFI.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_PFI.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_PFI.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherunggesamt_PFI.TabIndex = 130;
            this.neBestehendeAbsicherunggesamt_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_PFI.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_PFI
            // 
            appearance24.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGewuenschteVersicherungssumme_PFI.Appearance = appearance24;
            this.neGewuenschteVersicherungssumme_PFI.AutoSize = false;
            this.neGewuenschteVersicherungssumme_PFI.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_PFI.MaskInput = "{currency:-9.2}";
            this.neGewuenschteVersicherungssumme_PFI.Name = "neGewuenschteVersicherungssumme_PFI";
            this.neGewuenschteVersicherungssumme_PFI.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_PFI.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_PFI.Size = new System.Drawing.Size(120, 22);
            this.neGewuenschteVersicherungssumme_PFI.TabIndex = 129;
            this.neGewuenschteVersicherungssumme_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_PFI.TabStop = false;
            // 
            // vfPFI
            // 
            this.vfPFI.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfPFI.Location = new System.Drawing.Point(706, 3);
            this.vfPFI.Name = "vfPFI";
            this.vfPFI.Size = new System.Drawing.Size(16, 16);
            this.vfPFI.TabIndex = 124;
            // 
            // btnLegende
            // 
            appearance25.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnLegende.Appearance = appearance25;
            this.btnLegende.BackColorInternal = System.Drawing.Color.White;
            this.btnLegende.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnLegende.Location = new System.Drawing.Point(688, 15);
            this.btnLegende.Name = "btnLegende";
            this.btnLegende.Size = new System.Drawing.Size(91, 24);
            this.btnLegende.TabIndex = 157;
            this.btnLegende.Tag = "buttonDefault";
            this.btnLegende.Text = "Legende";
            this.btnLegende.Click += new System.EventHandler(this.btnLegende_Click);
            // 
            // label39
            // 
            this.label39.Location = new System.Drawing.Point(10, 15);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(419, 22);
            this.label39.TabIndex = 158;
            this.label39.Tag = "labelBold";
            this.label39.Text = "Absicherungsbedarf nach Risikofragen und bestehender Absicherung:";
            // 
            // TabelleAbsicherungsluecke
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.label39);
            this.Controls.Add(this.btnLegende);
            this.Controls.Add(this.grpPflege);
            this.Controls.Add(this.grpBUS_GFV_EU);
            this.Controls.Add(this.grpRLS);
            this.Controls.Add(this.grpKrankentagegeld);
            this.Controls.Add(this.grpUnfall);
            this.Controls.Add(this.grpSKV);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Name = "TabelleAbsicherungsluecke";
            this.Size = new System.Drawing.Size(790, 493);
            ((System.ComponentModel.ISupportInitialize)(this.grpSKV)).EndInit();
            this.grpSKV.ResumeLayout(false);
            this.pnlsub_SKV.ClientArea.ResumeLayout(false);
            this.pnlsub_SKV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpUnfall)).EndInit();
            this.grpUnfall.ResumeLayout(false);
            this.pnlsub_Unfall.ClientArea.ResumeLayout(false);
            this.pnlsub_Unfall.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKrankentagegeld)).EndInit();
            this.grpKrankentagegeld.ResumeLayout(false);
            this.pnlsub_KTG.ClientArea.ResumeLayout(false);
            this.pnlsub_KTG.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpRLS)).EndInit();
            this.grpRLS.ResumeLayout(false);
            this.pnlsub_RLS.ClientArea.ResumeLayout(false);
            this.pnlsub_RLS.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBUS_GFV_EU)).EndInit();
            this.grpBUS_GFV_EU.ResumeLayout(false);
            this.pnlEU.ClientArea.ResumeLayout(false);
            this.pnlEU.ResumeLayout(false);
            this.pnlsub_EU.ClientArea.ResumeLayout(false);
            this.pnlsub_EU.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_EU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_EU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_EU)).EndInit();
            this.pnlGFV.ClientArea.ResumeLayout(false);
            this.pnlGFV.ResumeLayout(false);
            this.pnlsub_GFV.ClientArea.ResumeLayout(false);
            this.pnlsub_GFV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_GFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_GFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_GFV)).EndInit();
            this.pnlBUS.ClientArea.ResumeLayout(false);
            this.pnlBUS.ResumeLayout(false);
            this.pnlsub_BUS.ClientArea.ResumeLayout(false);
            this.pnlsub_BUS.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPflege)).EndInit();
            this.grpPflege.ResumeLayout(false);
            this.pnlPflegestufeI.ClientArea.ResumeLayout(false);
            this.pnlPflegestufeI.ResumeLayout(false);
            this.pnlsub_PFI.ClientArea.ResumeLayout(false);
            this.pnlsub_PFI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_PFI)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
        
        #endregion

        /// <summary>
        /// Opens the legend as a modal dialog, so the panel is blocked until it is closed. The
        /// title repeats the heading text of label39 without the trailing colon, so keep both in
        /// step when rewording.
        /// </summary>
        private void btnLegende_Click(object sender, EventArgs e)
        {
            // A new dialog is created on each click, so nothing carries over between openings. It
            // receives only this title and no scenario data.
            LegendeUmsetzung legende = new LegendeUmsetzung("Absicherungsbedarf nach Risikofragen und bestehender Absicherung");
            // The dialog result is ignored, so how the legend is closed makes no difference to
            // this control.
            legende.ShowDialog();
        }
    }
}
