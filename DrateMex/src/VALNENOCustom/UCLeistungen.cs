/*
 * Displays the tariff settings and three benefit proposals for one customer, and records which
 * proposal the user chooses. setData stores the customer, the two GNB values and the preselected
 * proposal, then calls fillGUI. fillGUI fills the settings control and gets one berechneBAV result
 * per proposal. It also makes a single combined service calculation through calculateLeistungen
 * and hands both results to each proposal control. It then sets the radio buttons from
 * vorgabeAngebot and shows or hides the BU and premium waiver labels based on the tariff and the
 * customer's ages. The radio handlers write the chosen proposal back into vorgabeAngebot, and when
 * an application context exists, edits in the settings control run fillGUI again through
 * updateGUI.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Service;
using EvnoTo.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;
using EvnoTo.VALNENO.Service;
using EvnoTo.VALNENO.Service.Output;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Adapter.BAV.Output;
using EvnoTo.Service;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.Service.Input;
using BriroBex.Common;
using Common_Base_Calc.Types.Personendaten.Lohndaten;
using Common_Core.Model.Basic;
using Common_Base_Calc.Types.Enums;
using EvnoTo.Model.Basic;
using EvnoTo.Common;

namespace DrateMex.VALNENOCustom
{
    /// <summary>
    /// Offer screen that shows the tariff settings and three proposals side by side, and keeps the
    /// user's choice of proposal in vorgabeAngebot.
    /// </summary>
    public class UCLeistungen : UIBasisControl
    {

        /// <summary>
        /// Set by setData and read by fillGUI and calculateLeistungen, which both fetch the
        /// scenario from it afresh on every run.
        /// </summary>
        private Kunde kundeControl;

        private BAVGRSzenarioCL szenario;

        /// <summary>
        /// This field and wertentwicklungGNB are read only in calculateLeistungen, where they go
        /// unchanged into the service call.
        /// </summary>
        private Partsurrender partsurrenderGNB;

        private double wertentwicklungGNB;

        /// <summary>
        /// Seeded by setData and applied to the radio buttons by fillGUI. setTarget overwrites it
        /// whenever the user checks a different button.
        /// </summary>
        private VorgabeAngebote vorgabeAngebot;

        private IContainer components;
        /// <summary>
        /// Of the designer-created controls, only the radio buttons, the proposal and settings
        /// controls, lblBU, lblBUBetrag and lblBeitragsbefreiung are used outside
        /// InitializeComponent.
        /// </summary>
        private UltraGroupBox groupBox1;
        private UltraLabel lblBAVWeg;
        private UltraLabel label14;
        private UCbAVLeistungenVorschlagVALNENO uCbAVLeistungenVorschlag3;
        private UCbAVLeistungenVorschlagVALNENO uCbAVLeistungenVorschlag2;
        private UCbAVLeistungenVorschlagVALNENO uCbAVLeistungenVorschlag1;
        private UltraLabel label16;
        private UltraLabel label15;
        private UltraLabel label4;
        private UltraLabel label3;
        private UltraLabel label2;
        private UltraLabel label9;
        protected UltraGroupBox gbAllgemeineVorgaben;
        private UCbAVLeistungenVorgabenVALNENO uCbAVLeistungenVorgaben1;
        private UltraLabel lblBeitragsbefreiung;
        private UltraLabel label13;
        private UltraLabel label7;
        private UltraLabel label6;
        private UltraLabel label11;
        private UltraLabel label8;
        private UltraLabel label10;
        private RadioButton rdbV3;
        private RadioButton rdbV2;
        private RadioButton rdbV1;
        private UltraLabel label5;
        private UltraLabel lblBUBetrag;
        private UltraLabel ultraLabel4;
        private UltraLabel lblBU;

        /// <summary>
        /// Returns the current field value: the button the user last checked, or the value from
        /// setData if the user has not changed the selection.
        /// </summary>
        public VorgabeAngebote getVorgabeAngebot()
        {
            return vorgabeAngebot;
        }



        public UCLeistungen()
        {
            // This must run before the updateGUI subscription, because uCbAVLeistungenVorgaben1 is
            // only created inside InitializeComponent and would still be null.
            InitializeComponent();

            // Without an application context, for example in the designer, the settings control is
            // not wired up, so its updateGUI event never triggers fillGUI.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Any change in the settings control raises updateGUI, and that recalculates and
            // redraws all three proposals.
            uCbAVLeistungenVorgaben1.updateGUI += new UpdateGUI(fillGUI);

        }


        /// <summary>
        /// The scenario of kunde1 must be a BAVGRSzenarioCL, or the cast throws
        /// InvalidCastException. All fields are stored before fillGUI runs, because
        /// calculateLeistungen reads partsurrenderGNB and wertentwicklungGNB.
        /// </summary>
        public void setData(Kunde kunde1, Partsurrender partsurrenderGNB1, double wertentwicklungGNB1, VorgabeAngebote vorgabeAngebot1)
        {

            szenario = (BAVGRSzenarioCL)kunde1.getSzenario();
            kundeControl = kunde1;

            partsurrenderGNB = partsurrenderGNB1;
            wertentwicklungGNB = wertentwicklungGNB1;

            // Stored before fillGUI so that its switch can check the matching radio button on the
            // first display.
            vorgabeAngebot = vorgabeAngebot1;
            fillGUI();
        }

        /// <summary>
        /// Rebuilds the whole screen from kundeControl, so setData must have run first or
        /// kundeControl is null.
        /// </summary>
        public override void fillGUI()
        {
            // The settings control is filled for person index 0 and proposal 1 only; the tariff
            // settings shown apply to all three proposals.
            uCbAVLeistungenVorgaben1.setData(kundeControl, 0, 1);

            // Fetched from kundeControl on each run, so the screen reflects whatever scenario the
            // customer holds at that moment.
            BAVGRSzenarioCL s = (BAVGRSzenarioCL)kundeControl.getSzenario();

            PersonBAVGRCL pers = s.getPersonBAVGRCLVI();

            // The tariff object from getTarifObjectVALBEREL1 is handed to all three proposal
            // controls and also drives the label visibility rules further down.
            TarifObjectVALBEREL tariffobject = pers.getTarifObjectVALBEREL1();

            // The third argument picks the proposal, 1 to 3, and must match the BerechnungsTarget
            // that is passed next to it.
            IOutputBAV vorschlag1 = s.berechneBAV(kundeControl, 0, 1, null, false);

            // One service call yields the results for all three targets, so it runs once and not
            // per proposal.
            IOutputBAVKMCLE outputleistungen = calculateLeistungen();
            // Each proposal control receives its number, its part of the combined service output,
            // its own berechneBAV result and the shared tariff object. All three values must refer
            // to the same proposal.
            uCbAVLeistungenVorschlag1.setData(1, outputleistungen.getOutput(BerechnungsTarget.V1), vorschlag1, tariffobject);

            IOutputBAV vorschlag2 = s.berechneBAV(kundeControl, 0, 2, null, false);

            uCbAVLeistungenVorschlag2.setData(2, outputleistungen.getOutput(BerechnungsTarget.V2), vorschlag2, tariffobject);

            IOutputBAV vorschlag3 = s.berechneBAV(kundeControl, 0, 3, null, false);

            uCbAVLeistungenVorschlag3.setData(3, outputleistungen.getOutput(BerechnungsTarget.V3), vorschlag3, tariffobject);

            // There is no default branch, so any other value leaves the radio buttons as they are.
            switch (vorgabeAngebot)
            {
                // Changing Checked raises CheckedChanged, so setTarget runs and stores the same
                // proposal again. This keeps vorgabeAngebot and the buttons in agreement.
                case VorgabeAngebote.V1:
                    rdbV1.Checked = true;
                    rdbV2.Checked = false;
                    rdbV3.Checked = false;
                    break;
                case VorgabeAngebote.V2:
                    rdbV1.Checked = false;
                    rdbV2.Checked = true;
                    rdbV3.Checked = false;
                    break;
                case VorgabeAngebote.V3:
                    rdbV1.Checked = false;
                    rdbV2.Checked = false;
                    rdbV3.Checked = true;
                    break;
            }

            // The three flags control row visibility. The later checks only ever clear flags, so
            // the last rule that applies wins.
            bool blnBenefit = false;

            bool blnBenefitType = false;

            // Starts true, so lblBeitragsbefreiung is shown unless the entry-age rule below clears
            // it. The other two flags start false and need a tariff property to turn them on.
            bool blnShiftToPrivate = true;

            // bei allen Gehaltsumwandlungstarifen kann BU extra vereinbart werden
            if (tariffobject.getHatBU())
            {
                blnBenefit = true;
            }

            // ist Alternativtarif ausgewählt wird Benefit ausgefüllt
            if (tariffobject.getProduktVariante() == ProduktVariante.GPSRV)
            {
                blnBenefitType = true;
            }

            // A retirement age above 67 hides the BU rows only for the GPSRV variant. Example: a
            // tariff with BU, GPSRV and retirement at 68 hides both lblBU and lblBUBetrag. A
            // tariff with BU but another variant keeps lblBU visible.
            if (kundeControl.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) > 67)
            {
                if (blnBenefitType)
                {
                    blnBenefit = false;

                    blnBenefitType = false;
                }
            }

            // An entry age above 50 at the start of insurance overrides all rules above and also
            // hides the premium waiver row. Example: entry at 51 hides all three labels, whatever
            // the tariff.
            if (kundeControl.getPerson(VIPA.VI).getAlterExakt(pers.getTarifObjectVALBEREL(1).getVersicherungsbeginn()) > 50)
            {
                blnBenefit = false;

                blnBenefitType = false;

                blnShiftToPrivate = false;
            }

            // Visibility is assigned on every run in both directions. A label hidden for one
            // customer becomes visible again when later data no longer triggers the hiding rule.
            lblBeitragsbefreiung.Visible = blnShiftToPrivate;

            lblBU.Visible = blnBenefit;

            lblBUBetrag.Visible = blnBenefitType;
        }

        /// <summary>
        /// Builds a new MitarbeiterVALBEREL on every call, so no input carries over from an earlier
        /// calculation.
        /// </summary>
        private IOutputBAVKMCLE calculateLeistungen()
        {
            VALNENOServiceVALBEREL valnenoService = new VALNENOServiceVALBEREL();

            MitarbeiterVALBEREL mitarbeiter = new MitarbeiterVALBEREL();

            BAVGRSzenarioCL szenarioLocal = (BAVGRSzenarioCL)kundeControl.getSzenario();

            // This is the same first tariff object that fillGUI uses, so the service calculation
            // and the proposal controls work from identical tariff settings.
            TarifObjectVALBEREL tariffObjectLocal = szenarioLocal.getPersonBAVGRCLVI().getTarifObjectVALBEREL1();

            // Rentenbeginnalter and Versicherungsbeginn are passed through the tariff's validity
            // helpers, so the service receives only values the tariff accepts.
            mitarbeiter.setRentenbeginnalter(kundeControl.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI));
            mitarbeiter.setGeburtsdatum(kundeControl.getInteressent().getGeburtsdatum());
            mitarbeiter.setVersicherungsbeginn(tariffObjectLocal.getValidVersicherungsbeginn(tariffObjectLocal.getVersicherungsbeginn()));
            // The contribution dynamic comes from the way selected at index 1 and is filtered
            // through the tariff's validity helper before the service sees it.
            mitarbeiter.setBeitragsDynamik(tariffObjectLocal.getValideBeitragsdynamik(szenarioLocal.getPersonBAVGRVI().getAusgewaehlterWeg(1)));
            mitarbeiter.setAnrede(kundeControl.getInteressent().getAnrede());
            mitarbeiter.setBeitragsBefreiungBU(tariffObjectLocal.isBeitragsBefreiungBU());
            mitarbeiter.setRentengarantiezeit(tariffObjectLocal.getRentengarantiezeit());
            mitarbeiter.setProduktVariante(tariffObjectLocal.getProduktVariante());
            mitarbeiter.setAbzugsfaehigPKV(kundeControl.getInteressent().getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungAbsetzbar());
            // The employer subsidy, the passing on of employer savings, and the VL settings below
            // are all read from getBAVDatenWeg1, matching the way 1 that is later passed to
            // Calculate.
            mitarbeiter.setAGBeitragSVErsparnis(szenarioLocal.getPersonBAVGRVI().getBAVDatenWeg1().isWeitergabeAGSVErsparnis());
            mitarbeiter.setArbeitgeberzuschussInProzent(szenarioLocal.getPersonBAVGRVI().getBAVDatenWeg1().getProzentualerArbeitgeberZuschussEntgeltumwandlung());
            mitarbeiter.setBeitragPKV(kundeControl.getInteressent().getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben());
            mitarbeiter.setBruttogehalt(kundeControl.getInteressent().getEinnahmen().getBruttogehalt().getBetragswert());
            mitarbeiter.setBundesland(kundeControl.getBundesland());

            // The service expects yearly amounts. An entered monthly gross conversion of 150
            // becomes 1800.
            Beitragsvorgabe? entgeltUmwandlungsOption = szenarioLocal.getPersonBAVGRVI().getBAVVorschlag(1).getBeitragsvorgabe();
            // A null option, or any option not listed here, calls no setter, so the conversion for
            // this proposal keeps the default value of MitarbeiterVALBEREL.
            if (entgeltUmwandlungsOption == Beitragsvorgabe.Bruttoumwandlung)
            {
                mitarbeiter.setEntgeltumwandlungV1(szenarioLocal.getPersonBAVGRVI().getBAVVorschlag(1).getBruttoumwandlung() * 12);
            }
            else if ((entgeltUmwandlungsOption == Beitragsvorgabe.NettoAufwand) ||
                (entgeltUmwandlungsOption == Beitragsvorgabe.BruttoAufwandMitFoerderung) ||
                (entgeltUmwandlungsOption == Beitragsvorgabe.BruttoAufwandOhneFoerderung))
            {
                // For cost-based options the gross conversion is not entered directly. It is taken
                // from a full calculation of that proposal and then made yearly in the same way.
                IOutputBAV outputBAV1 = szenarioLocal.berechneBAV(kundeControl, VIPA.VI, 1, null, false);

                mitarbeiter.setEntgeltumwandlungV1(outputBAV1.getBruttoumwandlung() * 12);
            }

            // Proposals 2 and 3 repeat the same three-way decision, each with its own proposal
            // index and its own setter. A change to the rule must be made in all three blocks.
            Beitragsvorgabe? entgeltUmwandlungsOption2 = szenarioLocal.getPersonBAVGRVI().getBAVVorschlag(2).getBeitragsvorgabe();
            if (entgeltUmwandlungsOption2 == Beitragsvorgabe.Bruttoumwandlung)
            {
                mitarbeiter.setEntgeltumwandlungV2(szenarioLocal.getPersonBAVGRVI().getBAVVorschlag(2).getBruttoumwandlung() * 12);
            }
            else if ((entgeltUmwandlungsOption2 == Beitragsvorgabe.NettoAufwand) ||
                (entgeltUmwandlungsOption2 == Beitragsvorgabe.BruttoAufwandMitFoerderung) ||
                (entgeltUmwandlungsOption2 == Beitragsvorgabe.BruttoAufwandOhneFoerderung))
            {
                IOutputBAV outputBAV2 = szenarioLocal.berechneBAV(kundeControl, VIPA.VI, 2, null, false);

                mitarbeiter.setEntgeltumwandlungV2(outputBAV2.getBruttoumwandlung() * 12);
            }

            Beitragsvorgabe? entgeltUmwandlungsOption3 = szenarioLocal.getPersonBAVGRVI().getBAVVorschlag(3).getBeitragsvorgabe();
            if (entgeltUmwandlungsOption3 == Beitragsvorgabe.Bruttoumwandlung)
            {
                mitarbeiter.setEntgeltumwandlungV3(szenarioLocal.getPersonBAVGRVI().getBAVVorschlag(3).getBruttoumwandlung() * 12);
            }
            else if ((entgeltUmwandlungsOption3 == Beitragsvorgabe.NettoAufwand) ||
                (entgeltUmwandlungsOption3 == Beitragsvorgabe.BruttoAufwandMitFoerderung) ||
                (entgeltUmwandlungsOption3 == Beitragsvorgabe.BruttoAufwandOhneFoerderung))
            {
                IOutputBAV outputBAV3 = szenarioLocal.berechneBAV(kundeControl, VIPA.VI, 3, null, false);

                mitarbeiter.setEntgeltumwandlungV3(outputBAV3.getBruttoumwandlung() * 12);
            }

            // From here on every value applies to all three proposals alike.
            mitarbeiter.setFaktorF(kundeControl.getFaktorF());
            mitarbeiter.setFixerArbeitgeberzuschuss(szenarioLocal.getPersonBAVGRVI().getBAVDatenWeg1().getFixerArbeitgeberZuschuss());
            mitarbeiter.setFreibetrag(kundeControl.getInteressent().getLohnsteuerfreibetrag());
            mitarbeiter.setHinzurechnungsbetrag(kundeControl.getInteressent().getLohnsteuerhinzurechnungsbetrag());
            mitarbeiter.setInvestitionErsparnisVL(szenarioLocal.getPersonBAVGRVI().getBAVDatenWeg1().isInvestitionErsparnisVL());
            mitarbeiter.setKirchensteuerpflichtig(kundeControl.getInteressent().isKirchensteuerpflichtig());
            mitarbeiter.setKrankenversicherung(kundeControl.getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung());
            // Lohndaten belongs to the new mitarbeiter and starts out separate from the customer's
            // data. Its fields are copied one at a time from the customer's Lohndaten.
            mitarbeiter.getLohndaten().setPflegezuschlag(kundeControl.getInteressent().getLohndaten().isPflegezuschlag());
            mitarbeiter.getLohndaten().setKinderfreibetrag(kundeControl.getInteressent().getLohndaten().getKinderfreibetrag());
            // addAll appends the customer's entries to the lists of the new object, which belongs
            // to this call alone.
            mitarbeiter.getLohndaten().getNettoAbBezuege().addAll(kundeControl.getInteressent().getLohndaten().getNettoAbBezuege());
            mitarbeiter.getLohndaten().getBruttoBezuege().addAll(kundeControl.getInteressent().getLohndaten().getBruttoBezuege());
            mitarbeiter.setVersorgungssituation(kundeControl.getVersorgungssituation());
            mitarbeiter.getLohndaten().setSteuerBruttoAnpassen(kundeControl.getInteressent().getLohndaten().isSteuerBruttoAnpassen());
            mitarbeiter.getLohndaten().setSteuerBrutto(kundeControl.getInteressent().getLohndaten().getSteuerBrutto());
            mitarbeiter.getLohndaten().setSVBruttoAnpassen(kundeControl.getInteressent().getLohndaten().isSVBruttoAnpassen());
            mitarbeiter.getLohndaten().setSVBrutto(kundeControl.getInteressent().getLohndaten().getSVBrutto());
            mitarbeiter.getLohndaten().setVLBeitragArbeitgeber(kundeControl.getInteressent().getLohndaten().getVLBeitragArbeitgeber());
            mitarbeiter.getLohndaten().setVLBeitragArbeitnehmer(kundeControl.getInteressent().getLohndaten().getVLBeitragArbeitnehmer());
            mitarbeiter.setLohnsteuerklasse(kundeControl.getInteressent().getLohnsteuerklasse());
            mitarbeiter.setProzentAGZuschussArt(szenarioLocal.getPersonBAVGRVI().getBAVDatenWeg1().getProzentAGZuschussArt());
            mitarbeiter.setUmwandlungVL(szenarioLocal.getPersonBAVGRVI().getBAVDatenWeg1().isVLUmwandlung());

            // This runs after all the setters above, so anything it writes to mitarbeiter is not
            // overwritten by them.
            ParametersBU_Mapper.MapParameter(tariffObjectLocal, mitarbeiter);

            // Only way 1 and the GNB values from setData are passed. The three proposals differ
            // only in the conversion amounts set above.
            IOutputBAVKMCLE serviceOutPut = valnenoService.Calculate(mitarbeiter,
                szenarioLocal.getPersonBAVGRVI().getAusgewaehlterWeg1(),
                partsurrenderGNB, wertentwicklungGNB, false, null, true, 0);

            // The returned object holds separate results for V1, V2 and V3, which fillGUI reads
            // one at a time with getOutput.
            return serviceOutPut;
        }

        /// <summary>
        /// CheckedChanged fires on both unchecking and checking, so all three handlers share
        /// setTarget. It acts only on the button that is checked now.
        /// </summary>
        private void rdbV1_CheckedChanged(object sender, EventArgs e)
        {
            setTarget();
        }

        private void rdbV2_CheckedChanged(object sender, EventArgs e)
        {
            setTarget();
        }

        private void rdbV3_CheckedChanged(object sender, EventArgs e)
        {
            setTarget();
        }

        /// <summary>
        /// If no button is checked, vorgabeAngebot keeps its value. Setting Checked to the value it
        /// already has raises no further event, so the assignments below do not loop.
        /// </summary>
        private void setTarget()
        {
            // These are separate ifs rather than else-ifs. The first checked button in the order
            // V1, V2, V3 unchecks the others, so the later conditions fail. If V1 is checked, for
            // example, V2 and V3 are cleared and vorgabeAngebot ends as V1, even if clearing V2
            // raises a nested call to setTarget.
            if (rdbV1.Checked)
            {
                vorgabeAngebot = VorgabeAngebote.V1;

                rdbV1.Checked = true;
                rdbV2.Checked = false;
                rdbV3.Checked = false;
            }

            if (rdbV2.Checked)
            {
                vorgabeAngebot = VorgabeAngebote.V2;

                rdbV1.Checked = false;
                rdbV2.Checked = true;
                rdbV3.Checked = false;
            }

            if (rdbV3.Checked)
            {
                vorgabeAngebot = VorgabeAngebote.V3;

                rdbV1.Checked = false;
                rdbV2.Checked = false;
                rdbV3.Checked = true;
            }
        }

        /// <summary>
        /// components is disposed only on an explicit Dispose call, and only if the designer
        /// created it.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // base.Dispose runs whether or not components exists, and it disposes the child
            // controls added to this control in InitializeComponent.
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates, positions and wires every child control. The three radio buttons are placed in
        /// groupBox1, so WinForms treats them as one group and checking one unchecks the others.
        /// The BeginInit and SuspendLayout calls at the start postpone layout until all properties
        /// are set, and they must stay paired with the EndInit and ResumeLayout calls at the end.
        /// </summary>
        private void InitializeComponent()
        {
            groupBox1 = new UltraGroupBox();
            ultraLabel4 = new UltraLabel();
            lblBU = new UltraLabel();
            rdbV3 = new RadioButton();
            rdbV2 = new RadioButton();
            rdbV1 = new RadioButton();
            label5 = new UltraLabel();
            lblBAVWeg = new UltraLabel();
            label14 = new UltraLabel();
            uCbAVLeistungenVorschlag3 = new UCbAVLeistungenVorschlagVALNENO();
            uCbAVLeistungenVorschlag2 = new UCbAVLeistungenVorschlagVALNENO();
            uCbAVLeistungenVorschlag1 = new UCbAVLeistungenVorschlagVALNENO();
            label16 = new UltraLabel();
            label15 = new UltraLabel();
            label4 = new UltraLabel();
            label3 = new UltraLabel();
            label2 = new UltraLabel();
            label9 = new UltraLabel();
            gbAllgemeineVorgaben = new UltraGroupBox();
            lblBUBetrag = new UltraLabel();
            uCbAVLeistungenVorgaben1 = new UCbAVLeistungenVorgabenVALNENO();
            lblBeitragsbefreiung = new UltraLabel();
            label13 = new UltraLabel();
            label7 = new UltraLabel();
            label6 = new UltraLabel();
            label11 = new UltraLabel();
            label8 = new UltraLabel();
            label10 = new UltraLabel();
            ((ISupportInitialize)groupBox1).BeginInit();
            groupBox1.SuspendLayout();
            ((ISupportInitialize)gbAllgemeineVorgaben).BeginInit();
            gbAllgemeineVorgaben.SuspendLayout();
            SuspendLayout();
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(ultraLabel4);
            groupBox1.Controls.Add(lblBU);
            groupBox1.Controls.Add(rdbV3);
            groupBox1.Controls.Add(rdbV2);
            groupBox1.Controls.Add(rdbV1);
            groupBox1.Controls.Add(label5);
            groupBox1.Controls.Add(lblBAVWeg);
            groupBox1.Controls.Add(label14);
            groupBox1.Controls.Add(uCbAVLeistungenVorschlag3);
            groupBox1.Controls.Add(uCbAVLeistungenVorschlag2);
            groupBox1.Controls.Add(uCbAVLeistungenVorschlag1);
            groupBox1.Controls.Add(label16);
            groupBox1.Controls.Add(label15);
            groupBox1.Controls.Add(label4);
            groupBox1.Controls.Add(label3);
            groupBox1.Controls.Add(label2);
            groupBox1.Controls.Add(label9);
            groupBox1.Location = new Point(3, 218);
            groupBox1.Name = "groupBox1";
            groupBox1.Size = new Size(789, 299);
            groupBox1.TabIndex = 36;
            groupBox1.Text = "Beitrag und Leistungen aus bAV-Tarif";
            // 
            // ultraLabel4
            // 
            ultraLabel4.Location = new Point(10, 224);
            ultraLabel4.Margin = new Padding(0);
            ultraLabel4.Name = "ultraLabel4";
            ultraLabel4.Size = new Size(253, 22);
            ultraLabel4.TabIndex = 71;
            ultraLabel4.Text = "Beitragsbefreiung bei BU";
            // 
            // lblBU
            // 
            lblBU.Location = new Point(10, 198);
            lblBU.Margin = new Padding(0);
            lblBU.Name = "lblBU";
            lblBU.Size = new Size(253, 22);
            lblBU.TabIndex = 70;
            lblBU.Text = "monatliche BU-Rente";
            // 
            // rdbV3
            // 
            rdbV3.Location = new Point(630, 268);
            rdbV3.Name = "rdbV3";
            rdbV3.Size = new Size(133, 22);
            rdbV3.TabIndex = 69;
            rdbV3.TabStop = true;
            rdbV3.Tag = "bold";
            rdbV3.Text = "Vorschlag 3";
            rdbV3.CheckedChanged += new EventHandler(rdbV3_CheckedChanged);
            // 
            // rdbV2
            // 
            rdbV2.Location = new Point(454, 268);
            rdbV2.Name = "rdbV2";
            rdbV2.Size = new Size(133, 22);
            rdbV2.TabIndex = 68;
            rdbV2.TabStop = true;
            rdbV2.Tag = "bold";
            rdbV2.Text = "Vorschlag 2";
            rdbV2.CheckedChanged += new EventHandler(rdbV2_CheckedChanged);
            // 
            // rdbV1
            // 
            rdbV1.Location = new Point(277, 268);
            rdbV1.Name = "rdbV1";
            rdbV1.Size = new Size(133, 22);
            rdbV1.TabIndex = 67;
            rdbV1.TabStop = true;
            rdbV1.Tag = "bold";
            rdbV1.Text = "Vorschlag 1";
            rdbV1.CheckedChanged += new EventHandler(rdbV1_CheckedChanged);
            // 
            // label5
            // 
            label5.Location = new Point(10, 268);
            label5.Margin = new Padding(0);
            label5.Name = "label5";
            label5.Size = new Size(253, 22);
            label5.TabIndex = 66;
            label5.Tag = "labelBold";
            label5.Text = "Umsetzung von";
            // 
            // lblBAVWeg
            // 
            lblBAVWeg.Location = new Point(10, 16);
            lblBAVWeg.Margin = new Padding(0);
            lblBAVWeg.Name = "lblBAVWeg";
            lblBAVWeg.Size = new Size(253, 22);
            lblBAVWeg.TabIndex = 65;
            lblBAVWeg.Text = "bAV-Weg";
            // 
            // label14
            // 
            label14.Location = new Point(10, 245);
            label14.Margin = new Padding(0);
            label14.Name = "label14";
            label14.Size = new Size(739, 22);
            label14.TabIndex = 64;
            label14.Text = "Bei der garantierten und möglichen Rente ist eine Rentensteigerung von 1,00% jährlich berücksichtigt.";
            // 
            // uCbAVLeistungenVorschlag3
            // 
            uCbAVLeistungenVorschlag3.Location = new Point(630, 16);
            uCbAVLeistungenVorschlag3.Margin = new Padding(0);
            uCbAVLeistungenVorschlag3.Name = "uCbAVLeistungenVorschlag3";
            uCbAVLeistungenVorschlag3.Size = new Size(150, 234);
            uCbAVLeistungenVorschlag3.Style = null;
            uCbAVLeistungenVorschlag3.TabIndex = 63;
            uCbAVLeistungenVorschlag3.Tag = "transparent";
            // 
            // uCbAVLeistungenVorschlag2
            // 
            uCbAVLeistungenVorschlag2.Location = new Point(454, 16);
            uCbAVLeistungenVorschlag2.Margin = new Padding(0);
            uCbAVLeistungenVorschlag2.Name = "uCbAVLeistungenVorschlag2";
            uCbAVLeistungenVorschlag2.Size = new Size(150, 234);
            uCbAVLeistungenVorschlag2.Style = null;
            uCbAVLeistungenVorschlag2.TabIndex = 62;
            uCbAVLeistungenVorschlag2.Tag = "transparent";
            // 
            // uCbAVLeistungenVorschlag1
            // 
            uCbAVLeistungenVorschlag1.Location = new Point(277, 16);
            uCbAVLeistungenVorschlag1.Margin = new Padding(0);
            uCbAVLeistungenVorschlag1.Name = "uCbAVLeistungenVorschlag1";
            uCbAVLeistungenVorschlag1.Size = new Size(150, 234);
            uCbAVLeistungenVorschlag1.Style = null;
            uCbAVLeistungenVorschlag1.TabIndex = 61;
            uCbAVLeistungenVorschlag1.Tag = "transparent";
            // 
            // label16
            // 
            label16.Location = new Point(10, 68);
            label16.Margin = new Padding(0);
            label16.Name = "label16";
            label16.Size = new Size(253, 22);
            label16.TabIndex = 60;
            label16.Text = "monatlicher bAV-Beitrag";
            // 
            // label15
            // 
            label15.Location = new Point(10, 42);
            label15.Margin = new Padding(0);
            label15.Name = "label15";
            label15.Size = new Size(253, 22);
            label15.TabIndex = 59;
            label15.Text = "monatlicher bAV-Nettoaufwand";
            // 
            // label4
            // 
            label4.Location = new Point(10, 172);
            label4.Margin = new Padding(0);
            label4.Name = "label4";
            label4.Size = new Size(253, 22);
            label4.TabIndex = 56;
            label4.Text = "mögliche monatliche Rente";
            // 
            // label3
            // 
            label3.Location = new Point(10, 146);
            label3.Margin = new Padding(0);
            label3.Name = "label3";
            label3.Size = new Size(260, 22);
            label3.TabIndex = 54;
            label3.Text = "mögliche einmalige Kapitalauszahlung";
            // 
            // label2
            // 
            label2.Location = new Point(10, 120);
            label2.Margin = new Padding(0);
            label2.Name = "label2";
            label2.Size = new Size(253, 22);
            label2.TabIndex = 52;
            label2.Text = "garantierte monatliche Rente";
            // 
            // label9
            // 
            label9.Location = new Point(10, 94);
            label9.Margin = new Padding(0);
            label9.Name = "label9";
            label9.Size = new Size(253, 22);
            label9.TabIndex = 50;
            label9.Text = "garantierte einmalige Kapitalauszahlung";
            // 
            // gbAllgemeineVorgaben
            // 
            gbAllgemeineVorgaben.Controls.Add(lblBUBetrag);
            gbAllgemeineVorgaben.Controls.Add(uCbAVLeistungenVorgaben1);
            gbAllgemeineVorgaben.Controls.Add(lblBeitragsbefreiung);
            gbAllgemeineVorgaben.Controls.Add(label13);
            gbAllgemeineVorgaben.Controls.Add(label7);
            gbAllgemeineVorgaben.Controls.Add(label6);
            gbAllgemeineVorgaben.Controls.Add(label11);
            gbAllgemeineVorgaben.Controls.Add(label8);
            gbAllgemeineVorgaben.Controls.Add(label10);
            gbAllgemeineVorgaben.Location = new Point(3, 3);
            gbAllgemeineVorgaben.Name = "gbAllgemeineVorgaben";
            gbAllgemeineVorgaben.Size = new Size(789, 209);
            gbAllgemeineVorgaben.TabIndex = 35;
            gbAllgemeineVorgaben.Text = "Vorgaben zum bAV-Tarif";
            // 
            // lblBUBetrag
            // 
            lblBUBetrag.Location = new Point(10, 171);
            lblBUBetrag.Margin = new Padding(0);
            lblBUBetrag.Name = "lblBUBetrag";
            lblBUBetrag.Size = new Size(223, 18);
            lblBUBetrag.TabIndex = 367;
            lblBUBetrag.Text = "Berufsunfähigkeitsrente";
            // 
            // uCbAVLeistungenVorgaben1
            // 
            uCbAVLeistungenVorgaben1.Location = new Point(223, 16);
            uCbAVLeistungenVorgaben1.Margin = new Padding(0);
            uCbAVLeistungenVorgaben1.Name = "uCbAVLeistungenVorgaben1";
            uCbAVLeistungenVorgaben1.Size = new Size(400, 193);
            uCbAVLeistungenVorgaben1.Style = null;
            uCbAVLeistungenVorgaben1.TabIndex = 363;
            uCbAVLeistungenVorgaben1.Tag = "transparent";
            // 
            // lblBeitragsbefreiung
            // 
            lblBeitragsbefreiung.Location = new Point(10, 190);
            lblBeitragsbefreiung.Margin = new Padding(0);
            lblBeitragsbefreiung.Name = "lblBeitragsbefreiung";
            lblBeitragsbefreiung.Size = new Size(223, 17);
            lblBeitragsbefreiung.TabIndex = 362;
            lblBeitragsbefreiung.Text = "Beitragsbefreiung bei BU";
            // 
            // label13
            // 
            label13.Location = new Point(10, 16);
            label13.Margin = new Padding(0);
            label13.Name = "label13";
            label13.Size = new Size(231, 23);
            label13.TabIndex = 361;
            label13.Text = "bAV-Weg";
            // 
            // label7
            // 
            label7.Location = new Point(10, 148);
            label7.Margin = new Padding(0);
            label7.Name = "label7";
            label7.Size = new Size(223, 23);
            label7.TabIndex = 37;
            label7.Text = "Beitragsdynamik";
            // 
            // label6
            // 
            label6.Location = new Point(10, 42);
            label6.Margin = new Padding(0);
            label6.Name = "label6";
            label6.Size = new Size(231, 23);
            label6.TabIndex = 60;
            label6.Text = "Tarif-Variante";
            // 
            // label11
            // 
            label11.Location = new Point(10, 121);
            label11.Margin = new Padding(0);
            label11.Name = "label11";
            label11.Size = new Size(223, 23);
            label11.TabIndex = 67;
            label11.Text = "Rentengarantiezeit";
            // 
            // label8
            // 
            label8.Location = new Point(10, 69);
            label8.Margin = new Padding(0);
            label8.Name = "label8";
            label8.Size = new Size(223, 23);
            label8.TabIndex = 62;
            label8.Text = "Versicherungsbeginn";
            // 
            // label10
            // 
            label10.Location = new Point(10, 95);
            label10.Margin = new Padding(0);
            label10.Name = "label10";
            label10.Size = new Size(223, 23);
            label10.TabIndex = 66;
            label10.Text = "Rentenbeginnalter";
            // 
            // UCLeistungen
            // 
            AutoScaleMode = AutoScaleMode.None;
            Controls.Add(groupBox1);
            Controls.Add(gbAllgemeineVorgaben);
            Margin = new Padding(0);
            Name = "UCLeistungen";
            Size = new Size(797, 523);
            Tag = "transparent";
            ((ISupportInitialize)groupBox1).EndInit();
            groupBox1.ResumeLayout(false);
            ((ISupportInitialize)gbAllgemeineVorgaben).EndInit();
            gbAllgemeineVorgaben.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
