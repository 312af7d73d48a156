/*
 * Computes employee, employer and total care insurance contributions, and their rates, and writes
 * them to the shared output object. calculate first validates SVBrutto and then dispatches on the
 * insurance status. Compulsory members go to the inherited berechnePflichtversichert, KVDR/PVDR
 * pensioners go to berechneKVDR, and voluntary members branch by Berufsgruppe. Most voluntary and
 * pensioner paths charge income types one after another against the room left under BBGGKV, using
 * berechneBeitraegeRente for pensions and berechneBeitraegeVBEZ for pension-like payments. Rates
 * come from kernparameter and the Bundesland, and whenever isPflegezuschlag is set the
 * getBeitragssatzPVZusatzkinderlos surcharge is added as a separately rounded amount.
 */
using ZaldeNor.Sozialversicherung;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2020
{
    /// <summary>
    /// Relies on input, output and kernparameter supplied by BaseCalculatorGKVPV2020, so each run
    /// reads and writes that shared state rather than returning values.
    /// </summary>
    public class CalculatorPV : BaseCalculatorGKVPV2020<IInputGKVPV>
    {
        #region Konstruktoren

        public CalculatorPV(IInputGKVPV input, IOutputGKVPV output) : base(input, output)
        { 
        }
        #endregion

        #region Methoden

        /// <summary>
        /// Entry point that fills output for one input; validateInput must run first because it
        /// throws on negative SVBrutto before any output is written.
        /// </summary>
        public void calculate()
        {
            // validateInput either throws or returns true, so the branch below is always taken
            // once this line returns.
            bool valid = validateInput();
            if (valid)
            {
                VersicherungsstatusGKVPV vs = input.getVersicherungsstatus();
                switch (vs)
                {
                    case VersicherungsstatusGKVPV.FREIWILLIG:
                        // Voluntary members get SVBrutto as the employee-side gross unchanged; no
                        // employer gross is set on this path.
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;
                    case VersicherungsstatusGKVPV.PFLICHT:
                        // A compulsory member without gross pay gets zero amounts and zero rates,
                        // and berechnePflichtversichert is not called at all.
                        if (input.getSVBrutto() == 0)
                        {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(new decimal(0));
                            output.setBeitragssatzAG(new decimal (0));
                        }
                        else
                        {
                            // Trainees keep their full SVBrutto as the employee gross, while
                            // everyone else gets the value from SV_Tools.getGleitzonenEntgelt,
                            // which may differ from SVBrutto.
                            if (input.isIstAzubi()) {
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else {
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }
                            // The employer gross is always the unadjusted SVBrutto, so employee
                            // and employer bases can differ for non-trainees before the inherited
                            // berechnePflichtversichert runs.
                            output.setBruttoAG(input.getSVBrutto());
                            berechnePflichtversichert(true);
                        }
                        break;
                    // KVDR and PVDR share one path, since both reach berechneKVDR with SVBrutto as
                    // the employee gross.
                    case VersicherungsstatusGKVPV.KVDR:
                    case VersicherungsstatusGKVPV.PVDR:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                    // Members free of care insurance get zero contributions and rates here.
                    case VersicherungsstatusGKVPV.FREI:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(new decimal (0));
                        output.setBeitragssatzAG(new decimal(0));
                        break;
                    // Any other status leaves output untouched, so the caller sees whatever values
                    // output already held.
                    default:
                        break;
                }
            }
        }
        #region Berechnung Freiwillig
        /// <summary>
        /// Chooses the voluntary-member routine. A preset contribution wins over every calculation
        /// and sets only the employee and total amounts. Otherwise Berufsgruppe selects the
        /// routine, and a null or unlisted group falls back to berechneFreiwilligAllgemein.
        /// </summary>
        private void berechneFreiwillig()
        {
            // With a preset contribution, neither the employer amount nor any rate is written.
            if (input.isIstBeitragsvorgabe()) {
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
            }
            else {
                if (input.getBerufsgruppe() != null) {
                    switch (input.getBerufsgruppe()) {
                        case Berufsgruppe.SELBSTSTAENDIG:
                        case Berufsgruppe.KSK:
                            berechneSelbstaendig();
                            break;

                        case Berufsgruppe.BESCHAFTIGUNGSVERHAELTNIS:
                        case Berufsgruppe.BVG:
                            {
                                // Employed and BVG members reuse the inherited berechneDefault,
                                // and all five result values are copied one by one into output.
                                InternalOutput io = berechneDefault(true, false);
                                output.setBeitragAN(io.getBeitragAN());
                                output.setBeitragAG(io.getBeitragAG());
                                output.setBeitragGesamt(io.getBeitragGesamt());
                                output.setBeitragssatzAN(io.getBeitragssatzAN());
                                output.setBeitragssatzAG(io.getBeitragssatzAG());
                            }
                            break;
                        case Berufsgruppe.RENTNER:
                            berechneFreiwilligRentner();
                            break;
                        default:
                            berechneFreiwilligAllgemein();
                            break;
                    }
                }
                else {
                    berechneFreiwilligAllgemein();
                }
            }
        }

        /// <summary>
        /// Computes the contribution of a voluntary retiree, who bears the whole charge alone. The
        /// rate used everywhere is the employee plus employer share, the employer amount and rate
        /// are written as 0, and the total equals the employee amount. Which incomes count depends
        /// first on whether SVBrutto is positive and then on how the incomes compare with BBGGKV.
        /// </summary>
        private void berechneFreiwilligRentner()
        {
            InternalOutput io_RentenGesamt = new InternalOutput();
            InternalOutput io_RentenDeutschland = new InternalOutput();
            InternalOutput io_RentenAusland = new InternalOutput();
            decimal beitragArbeitsentgelt = 0;
            decimal beitragSonstige = 0;

            // The employee and employer rates both depend on the Bundesland and are added
            // together, because this member pays both halves.
            decimal beitragssatzPflegeAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal beitragssatzPflegeAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal beitragssatzPflege = beitragssatzPflegeAN + beitragssatzPflegeAG;

            // Stays 0 unless SVBrutto is 0; only that branch adds the minimum-base amount from
            // SV_Tools.getBeitragMBG.
            decimal beitragMBG = 0;

            if (input.getSVBrutto() > 0) //Rente hat nur Bedeutung, wenn noch Brutto aus eigener Arbeit empfangen wird
	            {            
                // Adds every income type, SVBrutto included, to decide whether the combined income
                // exceeds the ceiling.
                decimal summeRenteVBEZundLAK = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK()
                                                    + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();

                if (summeRenteVBEZundLAK > input.getBBGGKV()) //BBGGKV >> die Gesamteinnahmen Rente, VBEZ, LAK ueberschreiten; damit KV frei versichert in Rente, VBEZ und LAK minus SVBrutto
	                {
                    // Over the ceiling, the domestic pension entry is charged on the full BBGGKV,
                    // so beitragArbeitsentgelt and beitragSonstige stay 0 on this path.
                    decimal beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPflege); //Deutschland

                    if (input.isPflegezuschlag())
                        beitragRente = beitragRente + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    io_RentenGesamt.setBeitragRente(beitragRente);

                    // The foreign pension entry is charged on the lower of RenteAusland and
                    // BBGGKV. For example, with BBGGKV 5000 and RenteAusland 6000, 5000 is
                    // charged.
                    if (input.getRenteAusland() > input.getBBGGKV())
                    {
                        io_RentenGesamt.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPflege)); //Ausland
                        if (input.isPflegezuschlag())
                            io_RentenGesamt.setBeitragRenteAusland(io_RentenGesamt.getBeitragRenteAusland()
                                    + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                    }
                    else
                    {
                        io_RentenGesamt.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzPflege)); //Ausland
                        if (input.isPflegezuschlag())
                            io_RentenGesamt.setBeitragRenteAusland(io_RentenGesamt.getBeitragRenteAusland()
                                    + MathUtilsJN.roundDefault(input.getRenteAusland() * kernparameter.getBeitragssatzPVZusatzkinderlos()));

                        // diff is the room left under the ceiling after the foreign pension; the
                        // rest is then charged against SVBrutto and afterwards against LAK and
                        // VBEZ.
                        decimal diff = input.getBBGGKV() - input.getRenteAusland();
                        if (input.getSVBrutto() > diff) { // Rest aus Brutto ist
                            decimal b_AN = MathUtilsJN.roundDefault(diff * beitragssatzPflege);
                            if (input.isPflegezuschlag())
                                b_AN += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            io_RentenAusland.setBeitragAN(b_AN);
                        }
                        else
                        {
                            decimal b_AN = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzPflege);
                            if (input.isPflegezuschlag())
                                b_AN += MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            io_RentenAusland.setBeitragAN(b_AN);

                            // Removes SVBrutto from the remaining room so that
                            // berechneBeitraegeVBEZ only charges LAK and VBEZ up to what is left.
                            // For example, 5000 - 1000 foreign pension - 1500 SVBrutto leaves
                            // 2500.
                            diff = diff - input.getSVBrutto();
                            decimal summeVBEZ_OhneBAV = input.getLAK() + input.getVBEZ_OhneBAV();
                            decimal vbez_NurBAV = input.getVBEZ_NurBAV();

                            io_RentenDeutschland = berechneBeitraegeVBEZ(summeVBEZ_OhneBAV, diff);
                        }
                    }
                }
                else // keine KV frei Versicherung
	                {
                    // Under the ceiling every income fits and is charged in full.
                    io_RentenGesamt = berechneBeitraegeRente();
                    // The full BBGGKV is passed as the room, so berechneBeitraegeVBEZ takes its
                    // uncapped branch unless LAK, VBEZ_OhneBAV and the chargeable BAV part
                    // together exceed the ceiling.
                    io_RentenDeutschland = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ_OhneBAV(), input.getBBGGKV());
                    // SVBrutto and Arbeitseinkommen are rounded as one sum, and Sonstige is
                    // rounded on its own.
                    beitragArbeitsentgelt = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * beitragssatzPflege);
                    beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPflege);
                    if (input.isPflegezuschlag()) {
                        beitragArbeitsentgelt += MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else { //input.getSVBrutto() == 0
                // With no gross pay, pensions are charged first through berechneBeitraegeRente,
                // which caps them at BBGGKV by itself.
                decimal summeRente = input.getRente() + input.getRenteAusland();
                io_RentenGesamt = berechneBeitraegeRente();

                // Later income types are charged only while the pensions leave room under the
                // ceiling; otherwise only the pension and minimum-base amounts remain.
                if (summeRente <= input.getBBGGKV()) {
                    decimal diff = input.getBBGGKV() - summeRente;
                    decimal summeVBEZ_OhneBAV = input.getLAK() + input.getVBEZ_OhneBAV();
                    decimal vbez_NurBAV = input.getVBEZ_NurBAV();
                    io_RentenDeutschland = berechneBeitraegeVBEZ(summeVBEZ_OhneBAV, diff);

                    // This test uses the full VBEZ_NurBAV, not only the part above the exemption
                    // limit, so a small BAV amount still uses up room here.
                    decimal summeVBEZ = summeVBEZ_OhneBAV + vbez_NurBAV;
	                    // Each later income takes at most the remaining room. For example, with
	                    // room 1000 after the pensions, VBEZ 400, Arbeitseinkommen 700 and
	                    // Sonstige 300, the VBEZ takes 400 and Arbeitseinkommen is charged on the
	                    // remaining 600. That leaves 0 for Sonstige, so beitragSonstige becomes 0.
	                    if (summeVBEZ <= diff) {  //VV von Arbeitseinkommen und Sonstigem

                        diff = diff - summeVBEZ;

                        if (input.getArbeitseinkommen() > diff) {
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(diff * beitragssatzPflege);
                            if (input.isPflegezuschlag())
                                beitragArbeitsentgelt += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                        else {
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatzPflege);
                            if (input.isPflegezuschlag())
                                beitragArbeitsentgelt += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzPVZusatzkinderlos());

                            diff = diff - input.getArbeitseinkommen();

                            if (input.getSonstige() > diff) {
                                beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatzPflege);
                                if (input.isPflegezuschlag())
                                    beitragSonstige += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            else {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPflege);
                                if (input.isPflegezuschlag())
                                    beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                        }
                    }
                    // The rate passed to getBeitragMBG includes the surcharge, so the minimum-base
                    // amount reflects the surcharge as well.
                    decimal beitragssatz_AN = beitragssatzPflege;
                    if (input.isPflegezuschlag())
                        beitragssatz_AN = beitragssatz_AN + kernparameter.getBeitragssatzPVZusatzkinderlos();

                    beitragMBG = SV_Tools.getBeitragMBG(beitragssatz_AN, kernparameter.getMBG_GKVAllgemein(), input);
                }
            // Adds every component; the ones not reached on the chosen branch keep their initial 0
            // or the value of a fresh InternalOutput.
            decimal beitrag_AN = beitragArbeitsentgelt + io_RentenGesamt.getBeitragRente() + io_RentenGesamt.getBeitragRenteAusland()
                                    + io_RentenDeutschland.getBeitragVBEZ() + io_RentenDeutschland.getBeitragLAK() + beitragSonstige + beitragMBG;

            if (input.isPflegezuschlag())
                output.setBeitragssatzAN(beitragssatzPflege + kernparameter.getBeitragssatzPVZusatzkinderlos());
            else
                output.setBeitragssatzAN(beitragssatzPflege);
            // The employer rate is 0 because the retiree bears the combined rate computed above.
            output.setBeitragssatzAG(0);

            output.setBeitragAN(beitrag_AN);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitrag_AN);
        }
        /// <summary>
        /// Computes the contribution of a voluntary self-employed or KSK member using the employee
        /// rate only. Existence founders use a different minimum base. Without
        /// isIstBerechnungTatsaechlicherBeitrag the member is charged on the full BBGGKV. With it,
        /// the self-employed income is clamped to the range from the minimum base to BBGGKV, and
        /// pensions, then VBEZ/LAK, then SVBrutto, then Sonstige fill the room left under the
        /// ceiling.
        /// </summary>
        private void berechneSelbstaendig()
        {
            decimal mbg;
            // Both minimum bases are rounded with roundDefault before they are compared with the
            // income.
            if (input.isIstExistenzgruender())
                mbg = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVExistenzgruender());
            else
                mbg = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVSelbstaendig());

            decimal beitragssatzPflegeAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());

            decimal beitragSelbststaendig;
            InternalOutput io_RentenGesamt = new InternalOutput();
            InternalOutput io_RentenDeutschland = new InternalOutput();
            decimal beitragArbeitsentgelt = 0;
            decimal beitragSonstige = 0;

            if (input.isIstBerechnungTatsaechlicherBeitrag()) {
                decimal arbeitseinkommen;

                // Clamps the income: below the minimum base the minimum base is charged, and above
                // BBGGKV the ceiling is charged. For example, with a minimum base of 1000, an
                // income of 600 is charged as 1000.
                if (input.getArbeitseinkommen() < mbg)
                    arbeitseinkommen = mbg;
                else {
                    if (input.getArbeitseinkommen() > input.getBBGGKV())
                        arbeitseinkommen = input.getBBGGKV();
                    else
                        arbeitseinkommen = input.getArbeitseinkommen();
                }
                beitragSelbststaendig = MathUtilsJN.roundDefault(arbeitseinkommen * beitragssatzPflegeAN);
                if (input.isPflegezuschlag())
                    beitragSelbststaendig += MathUtilsJN.roundDefault(arbeitseinkommen * kernparameter.getBeitragssatzPVZusatzkinderlos());

                // The room left for other income is measured from the clamped income. For example,
                // BBGGKV 5000 minus 4000 leaves 1000.
                decimal diff = input.getBBGGKV() - arbeitseinkommen;
                decimal summeRente = input.getRente() + input.getRenteAusland();
                // Pensions are always charged at this point, at the combined employee and employer
                // rate inside berechneBeitraegeRente, even if they exceed the remaining room.
                io_RentenGesamt = berechneBeitraegeRente();
                // The later income types are charged only if the pensions fit into the room. With
                // the room of 1000 from above and pensions of 600, 400 is left for VBEZ, then for
                // SVBrutto and then for Sonstige.
                if (summeRente <= diff) {
                    diff = diff - summeRente;
                    decimal summeVBEZ_OhneBAV = input.getLAK() + input.getVBEZ_OhneBAV();
                    decimal vbez_NurBAV = input.getVBEZ_NurBAV();
                    io_RentenDeutschland = berechneBeitraegeVBEZ(summeVBEZ_OhneBAV, diff);

                    decimal summeVBEZ = summeVBEZ_OhneBAV + vbez_NurBAV;
                    if (summeVBEZ <= diff) { //VV von Brutto
                        diff = diff - summeVBEZ;

                        // SVBrutto is charged up to the remaining room, and only what it leaves is
                        // offered to Sonstige.
                        if (input.getSVBrutto() > diff) {
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(diff * beitragssatzPflegeAN);
                            if (input.isPflegezuschlag())
                                beitragArbeitsentgelt += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                        else {
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzPflegeAN);
                            if (input.isPflegezuschlag())
                                beitragArbeitsentgelt += MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzPVZusatzkinderlos());

                            diff = diff - input.getSVBrutto();
                            if (input.getSonstige() > diff) {
                                beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatzPflegeAN);
                                if (input.isPflegezuschlag())
                                    beitragSonstige += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                            else {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPflegeAN);
                                if (input.isPflegezuschlag())
                                    beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                        }
                    }
                }
            }
            else {
                // The flat case charges the full BBGGKV and ignores pensions and other incomes,
                // whose components stay at their initial values.
                beitragSelbststaendig = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPflegeAN);
                if (input.isPflegezuschlag())
                    beitragSelbststaendig = beitragSelbststaendig + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            // The employer amount is 0 and the total equals the employee amount; no employer rate
            // is written on this path.
            decimal beitrag_AN = beitragSelbststaendig + io_RentenGesamt.getBeitragRente() + io_RentenGesamt.getBeitragRenteAusland()
                                    + io_RentenDeutschland.getBeitragVBEZ() + io_RentenDeutschland.getBeitragLAK() + beitragArbeitsentgelt + beitragSonstige;
            output.setBeitragAN(beitrag_AN);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitrag_AN);
            if (input.isPflegezuschlag())
                output.setBeitragssatzAN(beitragssatzPflegeAN + kernparameter.getBeitragssatzPVZusatzkinderlos());
            else
                output.setBeitragssatzAN(beitragssatzPflegeAN);
        }

        /// <summary>
        /// Computes the general voluntary contribution from SVBrutto, clamped to the range from the
        /// minimum base to BBGGKV, plus Sonstige limited to the room left under the ceiling. Only
        /// the employee rate is applied. The method writes the two component amounts, the employee
        /// amount and the total, but no employer amount and no rates.
        /// </summary>
        private void berechneFreiwilligAllgemein()
        {
            decimal mbg = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVAllgemein());

            decimal beitragssatzPflegev = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());

            decimal arbeitseinkommen;
            // A SVBrutto below the minimum base is raised to it, even when SVBrutto is 0. For
            // example, with a minimum base of 1000 and SVBrutto 0, 1000 is charged.
            if (input.getSVBrutto() < mbg)
                arbeitseinkommen = mbg;
            else if (input.getSVBrutto() <= input.getBBGGKV())
                arbeitseinkommen = input.getSVBrutto();
            else
                arbeitseinkommen = input.getBBGGKV();

            decimal beitragArbeitsentgelt = MathUtilsJN.roundDefault(arbeitseinkommen * beitragssatzPflegev);
            if (input.isPflegezuschlag())
                beitragArbeitsentgelt = beitragArbeitsentgelt + MathUtilsJN.roundDefault(arbeitseinkommen * kernparameter.getBeitragssatzPVZusatzkinderlos());

            // The room for Sonstige is measured from the clamped base. For example, with BBGGKV
            // 5000 and SVBrutto 4500, Sonstige of 800 is charged only on 500.
            decimal differenz = input.getBBGGKV() - arbeitseinkommen;

            decimal beitragSonstige;
            if (input.getSonstige() <= differenz) {
                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPflegev);
                if (input.isPflegezuschlag())
                    beitragSonstige = beitragSonstige + MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else {
                beitragSonstige = MathUtilsJN.roundDefault(differenz * beitragssatzPflegev);
                if (input.isPflegezuschlag())
                    beitragSonstige = beitragSonstige + MathUtilsJN.roundDefault(differenz * kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(beitragArbeitsentgelt);
            
            decimal beitrag = beitragArbeitsentgelt + beitragSonstige;
            output.setBeitragAN(beitrag);
            output.setBeitragGesamt(beitrag);
        }
        #endregion

        #region Berechnung Default Milijob
        /// <summary>
        /// Computes the contribution of a KVDR/PVDR pensioner. Pensions are always charged through
        /// berechneBeitraegeRente. If the pensions stay within BBGGKV, the wage share comes from
        /// berechneArbeitnehmer, or the rates are set directly when SVBrutto is 0. VBEZ, LAK and
        /// Arbeitseinkommen are then charged only when their sum exceeds one twentieth of the West
        /// reference value. The employee amount adds every part, and the total adds the employer
        /// amount from the wage share.
        /// </summary>
        private void berechneKVDR()
        {
            InternalOutput IO_RVAG = new InternalOutput();
            decimal b_Arbeitseinkommen = 0;

	            decimal iNettoRente = input.getRente() + input.getRenteAusland();
	            // This call also writes BeitragssatzRenteAusland to output as a side effect.
	            InternalOutput IO_RenteGesamt = berechneBeitraegeRente();
                InternalOutput IO_VBEZ_Gesamt = new InternalOutput();

                // If the pensions alone exceed BBGGKV, IO_RVAG and IO_VBEZ_Gesamt stay freshly
                // constructed and no contribution rates are written here.
                if (iNettoRente <= input.getBBGGKV()) {
                    if (input.getSVBrutto() > 0) {
                        // The inherited berechneArbeitnehmer supplies the employee and employer
                        // amounts and rates for the wage share.
                        IO_RVAG = berechneArbeitnehmer(true, true);
                        output.setBeitragssatzAN(IO_RVAG.getBeitragssatzAN());
                        output.setBeitragssatzAG(IO_RVAG.getBeitragssatzAG());
                    }
                    else
                    {
                        // Without wages there is no employer share, and the pensioner's rate is
                        // the employee plus employer rate, plus the surcharge when
                        // isPflegezuschlag is set.
                        IO_RVAG.setBeitragAG(0);
                        if (input.isPflegezuschlag()) {
                            output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) +
                                    SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()) + kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                        else {
                            output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) +
                                    SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                        }
                        output.setBeitragssatzAG(0);
                    }
                    // The room under the ceiling can go negative when SVBrutto and pensions
                    // together exceed BBGGKV, so the VBEZ call below clamps it at 0.
                    decimal diffRestBBGGKV = input.getBBGGKV() - input.getSVBrutto() - iNettoRente;
                    decimal summeVBEZ_OhneBAV = input.getLAK() + input.getVBEZ_OhneBAV();
                    decimal vbez_NurBAV = input.getVBEZ_NurBAV();
                    // This sum uses the full VBEZ_NurBAV, unlike berechneBeitraegeVBEZ, which
                    // counts BAV only above the exemption limit.
                    decimal summeVBEZ = summeVBEZ_OhneBAV + vbez_NurBAV;

                    decimal gesamtEinkommen = summeVBEZ + input.getArbeitseinkommen();

                    // The threshold is the West reference value from kernparameter divided by 20,
                    // without rounding. For example, with a reference value of 3000 the threshold
                    // is 150, so VBEZ 100 plus Arbeitseinkommen 40 stays below it and neither is
                    // charged.
                    if (gesamtEinkommen > kernparameter.getBezugsgroesse_GKVPV_West() / 20) {
                        IO_VBEZ_Gesamt = berechneBeitraegeVBEZ(summeVBEZ_OhneBAV, Math.Max(0m, diffRestBBGGKV));

                        // Arbeitseinkommen is charged only when VBEZ and LAK fit completely into
                        // the room; otherwise its contribution is 0.
                        if (summeVBEZ <= diffRestBBGGKV) {
                            b_Arbeitseinkommen = berechneKVDRTeil3(iNettoRente, summeVBEZ);
                        }
                        else {
                            b_Arbeitseinkommen = 0;
                        }
                    }
                }

                // The individual parts are written for display; the employee amount below is their
                // sum plus the wage share.
                output.setBeitragRente(IO_RenteGesamt.getBeitragRente());
                output.setBeitragRenteAusland(IO_RenteGesamt.getBeitragRenteAusland());
                output.setBeitragVBEZ(IO_VBEZ_Gesamt.getBeitragVBEZ());
                output.setBeitragLAK(IO_VBEZ_Gesamt.getBeitragLAK());
                output.setBeitragArbeitseinkommen(b_Arbeitseinkommen);

                // The total equals this employee sum plus the employer amount from
                // berechneArbeitnehmer, which is 0 when there were no wages.
                decimal beitrag = IO_RVAG.getBeitragAN() + IO_RenteGesamt.getBeitragRente() + IO_RenteGesamt.getBeitragRenteAusland()
                        + IO_VBEZ_Gesamt.getBeitragVBEZ() + IO_VBEZ_Gesamt.getBeitragLAK() + b_Arbeitseinkommen;

                output.setBeitragAN(beitrag);
                output.setBeitragAG(IO_RVAG.getBeitragAG());
                output.setBeitragGesamt(beitrag + IO_RVAG.getBeitragAG());
            }

        /// <summary>
        /// Returns the contribution on Arbeitseinkommen, limited to the room left under BBGGKV
        /// after pensions, VBEZ/LAK and SVBrutto, at the combined employee and employer rate. The
        /// caller only calls it when VBEZ fits into the room, so the room here is not negative. For
        /// example, BBGGKV 5000 minus pensions 3000, VBEZ 800 and SVBrutto 700 leaves 500, so an
        /// Arbeitseinkommen of 900 is charged on 500.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            decimal iArbeitseinkommen = 0;
            decimal differenz = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();

            decimal beitragssatzPflege = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland())
                                            + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            if (input.getArbeitseinkommen() > differenz) {
                iArbeitseinkommen = MathUtilsJN.roundDefault(differenz * beitragssatzPflege);
                if (input.isPflegezuschlag())
                    iArbeitseinkommen = iArbeitseinkommen + MathUtilsJN.roundDefault(differenz * kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else {
                iArbeitseinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatzPflege);
                if (input.isPflegezuschlag())
                    iArbeitseinkommen = iArbeitseinkommen + MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            return iArbeitseinkommen;
        }
        /// <summary>
        /// Returns the domestic and foreign pension contributions at the combined employee and
        /// employer rate, capped at BBGGKV in total. Above the cap, the ceiling is split between
        /// the two pensions in proportion to their amounts. Each rate part is rounded separately,
        /// so the sum can differ by a rounding step from rounding the total once.
        /// </summary>
        private InternalOutput berechneBeitraegeRente()
        {
            InternalOutput IO_Rente = new InternalOutput();
            decimal beitragRente = 0;
            decimal beitragRenteAusland = 0;

            decimal summeRente = input.getRente() + input.getRenteAusland();

            decimal beitragssatzPflegeAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal beitragssatzPflegeAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            // Writes the combined rate to output as a side effect on every call, whichever branch
            // follows.
            output.setBeitragssatzRenteAusland(beitragssatzPflegeAN + beitragssatzPflegeAG);

            if (summeRente > input.getBBGGKV()) {
                // The pension sum exceeds the ceiling here. If only one of the pensions is
                // positive, that pension is charged on the full ceiling.
                if (input.getRenteAusland() > 0) {
                    if (input.getRente() > 0) {
                        // Both pensions are positive, so summeRente is positive and the division
                        // is defined. For example, Rente 4000 and RenteAusland 2000 with BBGGKV
                        // 5000 give shares of 2/3 and 1/3, so about 3333.33 and 1666.67 are
                        // charged.
                        decimal anteilRenteDeutschland = input.getRente() / summeRente;
                        decimal anteilRenteAuswaerts = input.getRenteAusland() / summeRente;

                        beitragRente = MathUtilsJN.roundDefault(anteilRenteDeutschland * input.getBBGGKV() * beitragssatzPflegeAN);
                        beitragRente = beitragRente + MathUtilsJN.roundDefault(anteilRenteDeutschland * input.getBBGGKV() * beitragssatzPflegeAG);

                        beitragRenteAusland = MathUtilsJN.roundDefault(anteilRenteAuswaerts * input.getBBGGKV() * beitragssatzPflegeAN);
                        beitragRenteAusland = beitragRenteAusland + MathUtilsJN.roundDefault(anteilRenteAuswaerts * input.getBBGGKV() * beitragssatzPflegeAG);

                        if (input.isPflegezuschlag()) {
                            beitragRente = beitragRente + MathUtilsJN.roundDefault(anteilRenteDeutschland * input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitragRenteAusland = beitragRenteAusland + MathUtilsJN.roundDefault(anteilRenteAuswaerts * input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                    else {
                        beitragRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPflegeAN);
                        beitragRenteAusland = beitragRenteAusland + MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPflegeAG);
                        if (input.isPflegezuschlag())
                            beitragRenteAusland = beitragRenteAusland + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
                else {
                    beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPflegeAN);
                    beitragRente = beitragRente + MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPflegeAG);
                    if (input.isPflegezuschlag())
                        beitragRente = beitragRente + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            else {
                // Under the ceiling, each pension is charged on its own full amount.
                beitragRente = MathUtilsJN.roundDefault(input.getRente() * beitragssatzPflegeAN);
                beitragRente = beitragRente + MathUtilsJN.roundDefault(input.getRente() * beitragssatzPflegeAG);

                beitragRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzPflegeAN);
                beitragRenteAusland = beitragRenteAusland + MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzPflegeAG);
                if (input.isPflegezuschlag()) {
                    beitragRente = beitragRente + MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    beitragRenteAusland = beitragRenteAusland + MathUtilsJN.roundDefault(input.getRenteAusland() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            IO_Rente.setBeitragRente(beitragRente);
            IO_Rente.setBeitragRenteAusland(beitragRenteAusland);

            return IO_Rente;
        }
        /// <summary>
        /// Returns the VBEZ (including the chargeable BAV part) and LAK contributions at the
        /// combined employee and employer rate. If they exceed diff, the room under the ceiling,
        /// diff is split between them in proportion. Every caller in this class passes LAK +
        /// VBEZ_OhneBAV as the first argument and a diff that is not negative, so the shares add up
        /// to 1 and the divisor is positive.
        /// </summary>
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ_OhneBAV, decimal diff)
        {
            InternalOutput io_VBEZ = new InternalOutput();
            decimal vbez = 0;
            decimal vbezNurBAV_PV = 0;
            decimal lak = 0;

            decimal beitragssatzPflegeAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal beitragssatzPflegeAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            decimal beitragssatzPflegeGesamt = beitragssatzPflegeAN + beitragssatzPflegeAG;

            // BAV counts only when it exceeds the exemption limit, and then with its full amount.
            decimal vbez_NurBAV_PVpflichtig = berechneVBEZ_NurBAV_PVpflichtig(input.getVBEZ_NurBAV());

            decimal summeVBEZ = summeVBEZ_OhneBAV + vbez_NurBAV_PVpflichtig;
            decimal beitragssatzLAK = beitragssatzPflegeGesamt;

            // The LAK rate written to output is the same combined rate used for VBEZ.
            output.setBeitragssatzLAK(beitragssatzLAK);

            if (summeVBEZ > diff) {//Beitrag muss nach Zahlung des Rentners errechnet werden
                if (input.getLAK() > 0) {
                    if (summeVBEZ > 0) {
                        // Example: with diff 1000, VBEZ_OhneBAV 600, LAK 300 and chargeable BAV
                        // 300, summeVBEZ is 1200 and the shares are 0.5, 0.25 and 0.25. That
                        // charges 500, 250 and 250.
                        decimal anteilVBEZohneBAV = input.getVBEZ_OhneBAV() / summeVBEZ;
                        decimal anteilVBEZnurBAV = vbez_NurBAV_PVpflichtig / summeVBEZ;
                        decimal anteilLAK = input.getLAK() / summeVBEZ;

                        // The room itself is passed through the BAV exemption check, so the BAV
                        // share is charged only if diff exceeds the limit. Otherwise the BAV
                        // contribution is 0 while the other shares still use diff.
                        decimal diffN = berechneVBEZ_NurBAV_PVpflichtig(diff);

                        vbez = MathUtilsJN.roundDefault(anteilVBEZohneBAV * diff * beitragssatzLAK);
                        vbezNurBAV_PV = MathUtilsJN.roundDefault(anteilVBEZnurBAV * diffN * beitragssatzLAK);
                        lak = MathUtilsJN.roundDefault(anteilLAK * diff * beitragssatzLAK);

                        if (input.isPflegezuschlag()) {
                            vbez = vbez + MathUtilsJN.roundDefault(anteilVBEZohneBAV * diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            vbezNurBAV_PV = vbezNurBAV_PV + MathUtilsJN.roundDefault(anteilVBEZnurBAV * diffN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            lak = lak + MathUtilsJN.roundDefault(anteilLAK * diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                    else {
                        // With LAK positive but summeVBEZ not positive, the whole room is charged
                        // as LAK.
                        lak = MathUtilsJN.roundDefault(diff * beitragssatzLAK);
                        if (input.isPflegezuschlag())
                            lak = lak + MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
                else {
                    // Without LAK, only the VBEZ and BAV shares are charged, on the same
                    // proportional basis.
                    decimal anteilVBEZohneBAV = input.getVBEZ_OhneBAV() / summeVBEZ;
                    decimal anteilVBEZnurBAV = vbez_NurBAV_PVpflichtig / summeVBEZ;
                    decimal diffN = berechneVBEZ_NurBAV_PVpflichtig(diff);

                    vbez = MathUtilsJN.roundDefault(anteilVBEZohneBAV * diff * beitragssatzLAK);
                    vbezNurBAV_PV = MathUtilsJN.roundDefault(anteilVBEZnurBAV * diffN * beitragssatzLAK);
                    if (input.isPflegezuschlag()) {
                        vbez = vbez + MathUtilsJN.roundDefault(anteilVBEZohneBAV * diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        vbezNurBAV_PV = vbezNurBAV_PV + MathUtilsJN.roundDefault(anteilVBEZnurBAV * diffN * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else {//Beitrag kann zum Entgelt hinzugeholt werden
                // Everything fits under the ceiling, so each part is charged on its own full
                // amount.
                vbez = vbez + MathUtilsJN.roundDefault(input.getVBEZ_OhneBAV() * beitragssatzLAK);
                vbezNurBAV_PV = vbezNurBAV_PV + MathUtilsJN.roundDefault(vbez_NurBAV_PVpflichtig * beitragssatzLAK);
                lak = MathUtilsJN.roundDefault(input.getLAK() * beitragssatzLAK);
                if (input.isPflegezuschlag()) {
                    vbez = vbez + MathUtilsJN.roundDefault(input.getVBEZ_OhneBAV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    vbezNurBAV_PV = vbezNurBAV_PV + MathUtilsJN.roundDefault(vbez_NurBAV_PVpflichtig * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    lak = lak + MathUtilsJN.roundDefault(input.getLAK() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            // The BAV part is merged into BeitragVBEZ, so callers see only two values: VBEZ and
            // LAK.
            io_VBEZ.setBeitragVBEZ(vbez + vbezNurBAV_PV);
            io_VBEZ.setBeitragLAK(lak);

            return io_VBEZ;
        }

        /// <summary>
        /// Errechnet die PV-Freigrenze auf BAV-Renten bei der Ermittlung des Beitrags zur gesetzlichen PV
        /// </summary>
        /// <returns> die PV-Freigrenze BAV = 1/20 der Bezugsgröße im entsprechenden Sozialversicherungzweig </returns>
        private decimal getFreigrenzePV_BAVRente()
        {
            decimal bezugsgroesse = input.getBezugsgroesseGKVPV();
            // Rounded to two decimals. For example, a reference value of 3000 gives a limit of
            // 150.00. The value is read from input, while berechneKVDR uses kernparameter for its
            // own threshold.
            return MathUtilsJN.round(bezugsgroesse / 20, 2);
        }

        /// <summary>
        /// Applies the limit as a cutoff, not as an allowance: an amount equal to the limit returns
        /// 0, and an amount above it returns the full amount. With a limit of 150, 150 gives 0 and
        /// 151 gives 151.
        /// </summary>
        private decimal berechneVBEZ_NurBAV_PVpflichtig(decimal vbez_NurBAV)
        {
            decimal freigrenze = getFreigrenzePV_BAVRente();
            if (vbez_NurBAV > freigrenze)
                return vbez_NurBAV;

            return 0;
        }
        #endregion

        #region Validierung
        /// <summary>
        /// Never returns false; negative SVBrutto raises a plain System.Exception, and every other
        /// input passes.
        /// </summary>
        private bool validateInput()
        {
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
        #endregion
        #endregion
    }
}
