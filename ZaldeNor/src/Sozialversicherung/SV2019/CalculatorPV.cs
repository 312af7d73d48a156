/*
 * Works out what long-term care insurance (Pflegeversicherung) contributions would have been due
 * and writes them into the output object. calculate validates the input and then branches on the
 * insurance status. Compulsory members go to the inherited berechnePflichtversichert. Voluntary
 * members go to berechneFreiwillig, which dispatches by Berufsgruppe. KVDR/PVDR members go to
 * berechneKVDR. Most paths charge incomes in a fixed order against the ceiling BBGGKV, each income
 * taking only what still fits; berechneBeitraegeRente and berechneBeitraegeVBEZ do the capped
 * pension and VBEZ/LAK parts. Every partial contribution is rounded on its own, and the childless
 * surcharge is rounded and added separately.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    /// <summary>
    /// Berechnung der Beiträge, die für die GKV_PV angefallen wären
    /// </summary>
    public class CalculatorPV : BaseCalculatorGKVPV2019<IInputGKVPV>
    {
        public CalculatorPV(IInputGKVPV input, IOutputGKVPV output) : base(input, output)
        {
        }

        /// <summary>
        /// Berechnet die Beiträge die für die Pflegeversicherung angefallen wären.
        /// </summary>
        public void calculate()
        {
            // validateInput either throws or returns true. A negative SVBrutto therefore ends the
            // call with an exception rather than being skipped silently.
            if (validateInput())
            {
                // A status value not matched below sets nothing in the output.
                switch (input.getVersicherungsstatus())
                {
                    case VersicherungsstatusGKVPV.PFLICHT:
                        // With no SV gross pay a compulsory member owes nothing. Contributions and
                        // rates are zeroed, and BruttoAN/BruttoAG are left as they were.
                        if (input.getSVBrutto() == 0)
                        {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                        }
                        else
                        {
                            // Trainees are charged on their full gross. Everyone else gets the
                            // employee-side base from SV_Tools.getGleitzonenEntgelt, while the
                            // employer-side base set below is always the unadjusted SVBrutto.
                            if (input.isIstAzubi())
                            {
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else
                            {
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }

                            output.setBruttoAG(input.getSVBrutto());
                            berechnePflichtversichert(true);
                        }

                        break;
                    case VersicherungsstatusGKVPV.FREIWILLIG:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;

                    case VersicherungsstatusGKVPV.FREI:
                        // An exempt member owes nothing, so only contributions and rates are
                        // zeroed.
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;
                    // KVDR and PVDR fall through to one shared calculation.
                    case VersicherungsstatusGKVPV.KVDR:
                    case VersicherungsstatusGKVPV.PVDR:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                }
            }
        }

        private void berechneFreiwillig()
        {
            // A preset contribution is taken as is for both the employee share and the total. The
            // employer share and the rates are not written in this branch.
            if (input.isIstBeitragsvorgabe())
            {
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
            }
            else
            {
                InternalOutput arbeitnehmer;
                // Each branch writes its own outputs. Any group not listed takes the general
                // voluntary calculation with its minimum base.
                switch (input.getBerufsgruppe())
                {
                    case Berufsgruppe.SELBSTAENDIG:
                    case Berufsgruppe.SELBSTAENDIG_NEBENBERUFLICH:
                        berechneSelbstaendig();
                        break;
                    case Berufsgruppe.KURZFRISTIG_ERWERBSTAETIG:
                    case Berufsgruppe.ARBEITNEHMER:
                        // Employees and short-term workers use the inherited berechneDefault, and
                        // its five values are copied one by one into the output.
                        arbeitnehmer = berechneDefault(true, false);
                        output.setBeitragAN(arbeitnehmer.getBeitragAN());
                        output.setBeitragAG(arbeitnehmer.getBeitragAG());
                        output.setBeitragGesamt(arbeitnehmer.getBeitragGesamt());
                        output.setBeitragssatzAN(arbeitnehmer.getBeitragssatzAN());
                        output.setBeitragssatzAG(arbeitnehmer.getBeitragssatzAG());
                        break;
                    case Berufsgruppe.RENTNER:
                        berechneFreiwilligRentner();
                        break;
                    default:
                        berechneFreiwilligAllgemein();
                        break;
                }
            }
        }

        private void berechneFreiwilligRentner()
        {
            // These InternalOutput objects stay as freshly built on paths that do not fill them.
            // The final sum reads from all of them regardless.
            InternalOutput rente = new InternalOutput();
            InternalOutput vbez = new InternalOutput();
            InternalOutput arbeitsentgelt = new InternalOutput();
            decimal arbeitseinkommen = 0;
            decimal sonstige = 0;
            // Voluntary pensioners pay the full rate themselves, so the rate adds the AN and AG
            // shares. At the end the whole result goes to BeitragAN and the employer side is set
            // to zero.
            decimal beitragssatz = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal beitragMBG = 0;

            // SVBrutto is never negative after validateInput, so this splits people with pay from
            // those without. Only the branch without pay adds the minimum-base contribution
            // beitragMBG.
            if (input.getSVBrutto() > 0)
            {
                // Unlike the branch without pay, all seven incomes count toward the ceiling check.
                // Example: BBG 5000, Rente 3000, VBEZ 1000 and SVBrutto 1500 give 5500, which is
                // above the ceiling.
                decimal summeRente = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();
                if (summeRente > input.getBBGGKV())
                {
                    // Above the ceiling, the domestic pension part is charged on the whole BBGGKV
                    // at the full rate. The surcharge is rounded on its own and added.
                    rente.setBeitragRente(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz));
                    if (input.isPflegezuschlag())
                    {
                        rente.setBeitragRente(rente.getBeitragRente() + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                    }

                    // The foreign pension is charged separately, on at most the ceiling.
                    if (input.getRenteAusland() > input.getBBGGKV())
                    {
                        rente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz));
                        if (input.isPflegezuschlag())
                        {
                            rente.setBeitragRenteAusland(rente.getBeitragRenteAusland() + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                        }
                    }
                    else
                    {
                        rente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatz));
                        if (input.isPflegezuschlag())
                        {
                            rente.setBeitragRenteAusland(rente.getBeitragRenteAusland() + MathUtilsJN.roundDefault(input.getRenteAusland() * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                        }

                        // diff is what is left under the ceiling after the foreign pension.
                        // It then caps SVBrutto and, after SVBrutto is subtracted, VBEZ and LAK.
                        decimal diff = input.getBBGGKV() - input.getRenteAusland();
                        // Example: BBG 5000 and RenteAusland 1000 leave diff 4000. An SVBrutto of
                        // 4500 is then charged on 4000 only, and vbez stays fresh.
                        if (input.getSVBrutto() > diff)
                        {
                            arbeitsentgelt.setBeitragAN(MathUtilsJN.roundDefault(diff * beitragssatz));
                            if (input.isPflegezuschlag())
                            {
                                arbeitsentgelt.setBeitragAN(arbeitsentgelt.getBeitragAN() + MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                            }
                        }
                        else
                        {
                            arbeitsentgelt.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatz));
                            if (input.isPflegezuschlag())
                            {
                                arbeitsentgelt.setBeitragAN(arbeitsentgelt.getBeitragAN() + MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                            }

                            // Whatever SVBrutto leaves becomes the cap for berechneBeitraegeVBEZ,
                            // which splits it between VBEZ and LAK if they do not fit.
                            diff -= input.getSVBrutto();
                            decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                            vbez = berechneBeitraegeVBEZ(summeVBEZ, diff);
                        }
                    }
                }
                else
                {
                    // If the total stays under the ceiling, every income fits and is charged in
                    // full: pensions, VBEZ and LAK, pay with Arbeitseinkommen, and sonstige.
                    rente = berechneBeitraegeRente();
                    // The full ceiling is passed as the cap. VBEZ and LAK are part of a total at
                    // or below it, so with non-negative amounts they are charged in full.
                    vbez = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
                    // Pay and Arbeitseinkommen are charged together as one rounded amount.
                    arbeitseinkommen = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * beitragssatz);
                    sonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                    if (input.isPflegezuschlag())
                    {
                        arbeitseinkommen += MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        sonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else
            {
                // Without pay only the two pensions are checked first. Once they exceed the
                // ceiling nothing else is charged: arbeitseinkommen and sonstige stay zero and
                // vbez stays fresh.
                decimal summeRente = input.getRente() + input.getRenteAusland();
                rente = berechneBeitraegeRente();
                if (summeRente <= input.getBBGGKV())
                {
                    // The room left under the ceiling is used up in order: VBEZ and LAK, then
                    // Arbeitseinkommen, then Sonstige. Example: BBG 5000, pensions 3000 and VBEZ
                    // 1000 leave 1000. An Arbeitseinkommen of 1500 is then charged on 1000, and
                    // Sonstige on nothing.
                    decimal diff = input.getBBGGKV() - summeRente;
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    vbez = berechneBeitraegeVBEZ(summeVBEZ, diff);
                    // Something remains for the later incomes only when VBEZ and LAK fit
                    // completely.
                    if (summeVBEZ <= diff)
                    {
                        diff -= summeVBEZ;
                        if (input.getArbeitseinkommen() > diff)
                        {
                            arbeitseinkommen = MathUtilsJN.roundDefault(diff * beitragssatz);
                            if (input.isPflegezuschlag())
                            {
                                arbeitseinkommen += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                        }
                        else
                        {
                            arbeitseinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatz);
                            if (input.isPflegezuschlag())
                            {
                                arbeitseinkommen += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }

                            diff -= input.getArbeitseinkommen();
                            if (input.getSonstige() > diff)
                            {
                                sonstige = MathUtilsJN.roundDefault(diff * beitragssatz);
                                if (input.isPflegezuschlag())
                                {
                                    sonstige += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                            else
                            {
                                sonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                                if (input.isPflegezuschlag())
                                {
                                    sonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                        }
                    }
                }

                // The minimum-base contribution uses one combined rate that includes any
                // surcharge, rather than two separately rounded parts.
                decimal satz = beitragssatz;
                if (input.isPflegezuschlag())
                {
                    satz += kernparameter.getBeitragssatzPVZusatzkinderlos();
                }
                beitragMBG = SV_Tools.getBeitragMBG(satz, kernparameter.getMBG_GKVAllgemein(), input);
            }

            // The total adds the separately rounded parts, and nothing here caps the sum again.
            decimal gesamtBeitrag = arbeitseinkommen + rente.getBeitragRente() + rente.getBeitragRenteAusland() + vbez.getBeitragVBEZ() + vbez.getBeitragLAK() + sonstige + beitragMBG;

            // The reported employee rate includes the surcharge. The employer rate and share are
            // zero because the pensioner carries the whole contribution.
            if (input.isPflegezuschlag())
            {
                output.setBeitragssatzAN(beitragssatz + kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else
            {
                output.setBeitragssatzAN(beitragssatz);
            }

            output.setBeitragssatzAG(0);
            output.setBeitragAN(gesamtBeitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(gesamtBeitrag);
        }

        private void berechneSelbstaendig()
        {
            // The minimum base is the rounded founder value for business founders and the rounded
            // self-employed value otherwise.
            decimal bezugsgroesseGKV;
            if (input.isIstExistenzgruender())
            {
                bezugsgroesseGKV = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVExistenzgruender());
            }
            else
            {
                bezugsgroesseGKV = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVSelbstaendig());
            }

            // Unlike the pensioner and KVDR paths, only the employee share of the rate is used
            // here. The employer share is set to zero.
            decimal beitragssatz = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal bbgFinal;
            InternalOutput rente = new InternalOutput();
            InternalOutput arbeitnehmer = new InternalOutput();
            decimal beitragArbeit = 0;
            decimal beitragSonstige = 0;

            // For an actual-contribution calculation, Arbeitseinkommen is clamped between the
            // minimum base and BBGGKV, and the other incomes fill what remains. Otherwise the
            // contribution is the maximum, BBGGKV times the rate.
            if (input.isIstBerechnungTatsaechlicherBeitrag())
            {
                // Example with minimum base 1000 and BBG 5000: Arbeitseinkommen 600 gives 1000,
                // 6000 gives 5000, and 3000 stays 3000.
                if (input.getArbeitseinkommen() < bezugsgroesseGKV)
                {
                    bbgFinal = bezugsgroesseGKV;
                }
                else if (input.getArbeitseinkommen() > input.getBBGGKV())
                {
                    bbgFinal = input.getBBGGKV();
                }
                else
                {
                    bbgFinal = input.getArbeitseinkommen();
                }

                beitragArbeit = MathUtilsJN.roundDefault(bbgFinal * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    beitragArbeit += MathUtilsJN.roundDefault(bbgFinal * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }

                // bbg now holds the room left under the ceiling. Because bbgFinal can be raised to
                // the minimum base, this room can be smaller than the ceiling minus the actual
                // Arbeitseinkommen.
                decimal bbg = input.getBBGGKV() - bbgFinal;
                decimal summeRente = input.getRente() + input.getRenteAusland();
                // Pension contributions are computed before the room check, and only
                // berechneBeitraegeRente's own comparison with the full ceiling caps them. The
                // remaining room decides only whether VBEZ/LAK, pay and Sonstige are charged.
                rente = berechneBeitraegeRente();
                if (summeRente <= bbg)
                {
                    bbg -= summeRente;
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    // The VBEZ and LAK results land in the arbeitnehmer object, whose two values
                    // are read in the total below.
                    arbeitnehmer = berechneBeitraegeVBEZ(summeVBEZ, bbg);
                    if (summeVBEZ <= bbg)
                    {
                        bbg -= summeVBEZ;

                        // Pay is added into beitragArbeit rather than kept separately. Sonstige
                        // gets room only if the pay fits completely.
                        if (input.getSVBrutto() > bbg)
                        {
                            beitragArbeit += MathUtilsJN.roundDefault(bbg * beitragssatz);
                            if (input.isPflegezuschlag())
                            {
                                beitragArbeit += MathUtilsJN.roundDefault(bbg * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                        }
                        else
                        {
                            beitragArbeit += MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatz);
                            if (input.isPflegezuschlag())
                            {
                                beitragArbeit += MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }

                            bbg -= input.getSVBrutto();
                            if (input.getSonstige() > bbg)
                            {
                                beitragSonstige += MathUtilsJN.roundDefault(bbg * beitragssatz);
                                if (input.isPflegezuschlag())
                                {
                                    beitragSonstige += MathUtilsJN.roundDefault(bbg * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                            else
                            {
                                beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                                if (input.isPflegezuschlag())
                                {
                                    beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                        }
                    }
                }
            }
            else
            {
                // Without an actual calculation, rente and arbeitnehmer stay fresh and only the
                // maximum contribution is charged.
                beitragArbeit = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    beitragArbeit += MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            decimal beitragGesamt = beitragArbeit + rente.getBeitragRente() + rente.getBeitragRenteAusland() + arbeitnehmer.getBeitragVBEZ() + arbeitnehmer.getBeitragLAK() + beitragSonstige;
            output.setBeitragAN(beitragGesamt);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitragGesamt);
            if (input.isPflegezuschlag())
            {
                output.setBeitragssatzAN(beitragssatz + kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else
            {
                output.setBeitragssatzAN(beitragssatz);
            }
        }

        private void berechneFreiwilligAllgemein()
        {
            // The base is SVBrutto clamped between the rounded general minimum base and BBGGKV,
            // and Sonstige is charged only within what that base leaves under the ceiling. Example
            // with minimum 1000 and BBG 5000: SVBrutto 4500 leaves 500, so Sonstige of 800 is
            // charged on 500. SVBrutto 600 is raised to 1000, leaving 4000.
            decimal bezugsgroesseGKV = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVAllgemein());
            // Only the employee share of the rate is applied.
            decimal beitragssatz = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal bbg;

            if (input.getSVBrutto() < bezugsgroesseGKV)
            {
                bbg = bezugsgroesseGKV;
            }
            else if (input.getSVBrutto() <= input.getBBGGKV())
            {
                bbg = input.getSVBrutto();
            }
            else
            {
                bbg = input.getBBGGKV();
            }

            decimal beitragArbeit = MathUtilsJN.roundDefault(bbg * beitragssatz);
            if (input.isPflegezuschlag())
            {
                beitragArbeit += MathUtilsJN.roundDefault(bbg * kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            // From here bbg holds the room left under the ceiling, not the base.
            bbg = input.getBBGGKV() - bbg;
            decimal beitragSonstige;
            // Sonstige up to the room left is charged in full; above it only the room left is
            // charged, as in the other methods.
            if (input.getSonstige() <= bbg)
            {
                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            else
            {
                beitragSonstige = MathUtilsJN.roundDefault(bbg * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    beitragSonstige += MathUtilsJN.roundDefault(bbg * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            // Besides the totals, the two parts are written separately. The employer share and the
            // rates are not written in this method.
            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(beitragArbeit);
            decimal beitrag = beitragArbeit + beitragSonstige;
            output.setBeitragAN(beitrag);
            output.setBeitragGesamt(beitrag);
        }

        private void berechneKVDR()
        {
            // Pension contributions are always charged through berechneBeitraegeRente, and
            // everything else is charged only while the pensions stay at or below the ceiling.
            // When they exceed it, arbeitnehmer stays fresh and this method writes no rates.
            InternalOutput arbeitnehmer = new InternalOutput();
            decimal beitragArbeitseinkommen = 0;
            decimal summeRente = input.getRente() + input.getRenteAusland();
            InternalOutput rente = berechneBeitraegeRente();
            InternalOutput vbez = new InternalOutput();
            if (summeRente <= input.getBBGGKV())
            {
                // With pay, the inherited berechneArbeitnehmer supplies the pay contributions and
                // both rates. Without pay the employer share is zero and the employee rate is the
                // full AN plus AG rate, plus the surcharge where it applies.
                if (input.getSVBrutto() > 0)
                {
                    arbeitnehmer = berechneArbeitnehmer(true, true);
                    output.setBeitragssatzAN(arbeitnehmer.getBeitragssatzAN());
                    output.setBeitragssatzAG(arbeitnehmer.getBeitragssatzAG());
                }
                else
                {
                    arbeitnehmer.setBeitragAG(0);
                    if (input.isPflegezuschlag())
                    {
                        output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()) + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                    }

                    output.setBeitragssatzAG(0);
                }

                // This is the room left after pay and pensions. It can be negative when those two
                // exceed the ceiling, which is why it is clamped at zero before it caps VBEZ and
                // LAK.
                decimal diffBBG = input.getBBGGKV() - input.getSVBrutto() - summeRente;
                decimal vbezSummen = input.getVBEZ() + input.getLAK();
                decimal vbezSumme = vbezSummen + input.getArbeitseinkommen();
                // VBEZ, LAK and Arbeitseinkommen are charged only when together they exceed one
                // twentieth of the West reference value. Example: a reference value of 3000 gives
                // 150, so VBEZ 100 plus Arbeitseinkommen 40 stays below it and none of them is
                // charged.
                if (vbezSumme > kernparameter.getBezugsgroesse_GKVPV_West() / 20)
                {
                    vbez = berechneBeitraegeVBEZ(vbezSummen, Math.Max(0m, diffBBG));
                    // Arbeitseinkommen is charged only if VBEZ and LAK fit completely into the
                    // room. With non-negative amounts a negative room always fails this test.
                    if (vbezSummen <= diffBBG)
                    {
                        beitragArbeitseinkommen = berechneKVDRTeil3(summeRente, vbezSummen);
                    }
                }
            }

            // The single parts are reported separately before being added up.
            output.setBeitragRente(rente.getBeitragRente());
            output.setBeitragRenteAusland(rente.getBeitragRenteAusland());
            output.setBeitragVBEZ(vbez.getBeitragVBEZ());
            output.setBeitragLAK(vbez.getBeitragLAK());
            output.setBeitragArbeitseinkommen(beitragArbeitseinkommen);
            // The employee total adds the pay share to all income-based parts. The overall total
            // adds the employer share, which only the pay calculation fills.
            decimal beitragsAN = arbeitnehmer.getBeitragAN() + rente.getBeitragRente() + rente.getBeitragRenteAusland() + vbez.getBeitragVBEZ() + vbez.getBeitragLAK() + beitragArbeitseinkommen;
            output.setBeitragAN(beitragsAN);
            output.setBeitragAG(arbeitnehmer.getBeitragAG());
            output.setBeitragGesamt(beitragsAN + arbeitnehmer.getBeitragAG());
        }

        /// <summary>
        /// Charges Arbeitseinkommen at the full AN plus AG rate on at most the room left after
        /// pensions, VBEZ/LAK and pay. Its caller invokes it only once VBEZ and LAK fit, so this
        /// room is not negative. Example: BBG 5000, pensions 3000, VBEZ 500 and SVBrutto 1000 leave
        /// 500, so an Arbeitseinkommen of 800 is charged on 500.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            decimal beitragAN = 0;
            /// Teil III: Arbeitseinkommen (§231 Abs. 3)	
            decimal diffBBG = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();
            decimal beitragssatzPflegeAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            if (input.getArbeitseinkommen() > diffBBG)
            {
                beitragAN = MathUtilsJN.roundDefault(diffBBG * beitragssatzPflegeAN);
                if (input.isPflegezuschlag())
                {
                    beitragAN += MathUtilsJN.roundDefault(diffBBG * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            else
            {
                beitragAN = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatzPflegeAN);
                if (input.isPflegezuschlag())
                {
                    beitragAN += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            return beitragAN;
        }

        /// <summary>
        /// Berechnet die Beiträge aus der Rente.
        /// </summary>
        /// <returns></returns>
        private InternalOutput berechneBeitraegeRente()
        {
            // Besides returning the domestic and foreign pension contributions, this writes the
            // foreign-pension rate (AN plus AG) to the output as a side effect, so every caller
            // sets that output field.
            InternalOutput rente = new InternalOutput();
            decimal beitrag = 0;
            decimal beitragRenteAusland = 0;
            decimal summeRente = input.getRente() + input.getRenteAusland();
            decimal beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            output.setBeitragssatzRenteAusland(beitragssatzAN + beitragssatzAG);
            // Above the ceiling only BBGGKV is charged, shared between the two pensions in
            // proportion to their amounts; if only one of them is positive it takes the whole
            // ceiling. Example: Rente 4000, RenteAusland 2000 and BBG 5000 give shares of 2/3 and
            // 1/3, so bases of about 3333.33 and 1666.67.
            if (summeRente > input.getBBGGKV())
            {
                if (input.getRenteAusland() > 0)
                {
                    if (input.getRente() > 0)
                    {
                        decimal aggregatRent = input.getRente() / summeRente;
                        decimal aggregatRentAusland = input.getRenteAusland() / summeRente;
                        // The AN part, AG part and surcharge are rounded one by one and then
                        // added, so the result can differ by a cent from rounding their sum once.
                        beitrag = MathUtilsJN.roundDefault(aggregatRent * input.getBBGGKV() * beitragssatzAN);
                        beitrag += MathUtilsJN.roundDefault(aggregatRent * input.getBBGGKV() * beitragssatzAG);
                        beitragRenteAusland = MathUtilsJN.roundDefault(aggregatRentAusland * input.getBBGGKV() * beitragssatzAN);
                        beitragRenteAusland += MathUtilsJN.roundDefault(aggregatRentAusland * input.getBBGGKV() * beitragssatzAG);
                        if (input.isPflegezuschlag())
                        {
                            beitrag += MathUtilsJN.roundDefault(aggregatRent * input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitragRenteAusland += MathUtilsJN.roundDefault(aggregatRentAusland * input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                    else
                    {
                        beitragRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzAN);
                        beitragRenteAusland += MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzAG);
                        if (input.isPflegezuschlag())
                        {
                            beitragRenteAusland += MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                }
                else
                {
                    beitrag = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzAN);
                    beitrag += MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzAG);
                    if (input.isPflegezuschlag())
                    {
                        beitrag += MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else
            {
                // At or below the ceiling both pensions are charged in full.
                beitrag = MathUtilsJN.roundDefault(input.getRente() * beitragssatzAN);
                beitrag += MathUtilsJN.roundDefault(input.getRente() * beitragssatzAG);
                beitragRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzAN);
                beitragRenteAusland += MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzAG);
                if (input.isPflegezuschlag())
                {
                    beitrag += MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    beitragRenteAusland += MathUtilsJN.roundDefault(input.getRenteAusland() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            rente.setBeitragRente(beitrag);
            rente.setBeitragRenteAusland(beitragRenteAusland);
            return rente;
        }

        /// <summary>
        /// Works like berechneBeitraegeRente, but caps VBEZ plus LAK at the room diff passed by the
        /// caller rather than at the ceiling, and writes the LAK rate to the output as a side
        /// effect. Example: VBEZ 300, LAK 100 and diff 200 give bases of 150 and 50; with diff 500
        /// both are charged in full.
        /// </summary>
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff)
        {
            InternalOutput vbez = new InternalOutput();
            decimal beitrag = 0;
            decimal beitragLAK = 0;
            decimal beitragssatzAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal beitragssatzAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            output.setBeitragssatzLAK(beitragssatzAG + beitragssatzAN);
            if (summeVBEZ > diff)
            {
                if (input.getLAK() > 0)
                {
                    if (input.getVBEZ() > 0)
                    {
                        // Both parts are positive here, so dividing by their sum is defined.
                        decimal aggregatVBEZ = input.getVBEZ() / summeVBEZ;
                        decimal aggregatLAK = input.getLAK() / summeVBEZ;
                        beitrag = MathUtilsJN.roundDefault(aggregatVBEZ * diff * beitragssatzAN);
                        beitrag += MathUtilsJN.roundDefault(aggregatVBEZ * diff * beitragssatzAG);
                        beitragLAK = MathUtilsJN.roundDefault(aggregatLAK * diff * beitragssatzAN);
                        beitragLAK += MathUtilsJN.roundDefault(aggregatLAK * diff * beitragssatzAG);
                        if (input.isPflegezuschlag())
                        {
                            beitrag += MathUtilsJN.roundDefault(aggregatVBEZ * diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitragLAK += MathUtilsJN.roundDefault(aggregatLAK * diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                    else
                    {
                        beitragLAK = MathUtilsJN.roundDefault(diff * beitragssatzAN);
                        beitragLAK += MathUtilsJN.roundDefault(diff * beitragssatzAG);
                        if (input.isPflegezuschlag())
                        {
                            beitragLAK += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                }
                else
                {
                    beitrag = MathUtilsJN.roundDefault(diff * beitragssatzAN);
                    beitrag += MathUtilsJN.roundDefault(diff * beitragssatzAG);
                    if (input.isPflegezuschlag())
                    {
                        beitrag += MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else
            {
                // Within the cap both amounts are charged in full.
                beitrag = MathUtilsJN.roundDefault(input.getVBEZ() * beitragssatzAN);
                beitrag += MathUtilsJN.roundDefault(input.getVBEZ() * beitragssatzAG);
                beitragLAK = MathUtilsJN.roundDefault(input.getLAK() * beitragssatzAN);
                beitragLAK += MathUtilsJN.roundDefault(input.getLAK() * beitragssatzAG);
                if (input.isPflegezuschlag())
                {
                    beitrag += MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    beitragLAK += MathUtilsJN.roundDefault(input.getLAK() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            vbez.setBeitragVBEZ(beitrag);
            vbez.setBeitragLAK(beitragLAK);
            return vbez;
        }

        /// <summary>
        /// Prüft, ob die Eingabewerte plausibel sind. Kann Exceptions werfen, wenn nicht.
        /// </summary>
        /// <returns></returns>
        /// <exception cref="Exception"></exception>
        private bool validateInput()
        {
            // Only a negative SVBrutto is rejected, and the method never returns false.
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }

            return true;
        }
    }
}
