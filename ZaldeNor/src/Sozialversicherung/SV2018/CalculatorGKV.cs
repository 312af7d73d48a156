/*
 * Computes statutory health insurance (GKV) contributions for one person and writes them to an
 * output object, together with gross bases, rates and the pension insurer subsidy. calculate first
 * validates the input, then branches on the insurance status. Voluntary members go through
 * berechneFreiwillig, which splits again by Berufsgruppe. Compulsory members get their employee
 * and employer gross set and go to berechnePflichtversichert. Pensioners go to berechneKVDR. The
 * pension and VBEZ/LAK helpers return contributions in an InternalOutput but also write rates and
 * ZuschussRV straight to output, and most paths charge incomes one after another until the BBGGKV
 * is used up, rounding each rate product separately.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2018
{
    public class CalculatorGKV : BaseCalculatorGKVPV2018<IInputGKVPV>
    {
        public CalculatorGKV(IInputGKVPV input, IOutputGKVPV output) : base( input, output ) { }
        /// <summary>
        /// Runs only after validateInput returns true. A status value not listed in the switch
        /// leaves the output untouched.
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                switch (input.getVersicherungsstatus())
                {
                    case VersicherungsstatusGKVPV.Freiwillig:
                        // Voluntary members have no transition-zone reduction, so their employee
                        // gross is the plain SVBrutto.
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;
                    case VersicherungsstatusGKVPV.Pflichtversichert:
                    case VersicherungsstatusGKVPV.PflichtversichertGeringfuegig:
                        //Freiwillig versichert (§5 Abs. 1 Nr. 13 SGB V), aber keine pKV
                        if (input.getSVBrutto() == 0)
                        {
                            // With no gross pay, every contribution and rate is written as zero
                            // and no further calculation runs. BruttoAN and BruttoAG are not
                            // written on this path.
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                        }
                        else
                        {
                            // Trainees keep their full gross as the employee base. Everyone else
                            // gets it from SV_Tools.getGleitzonenEntgelt. The employer base set
                            // below is always the full SVBrutto.
                            if (input.isIstAzubi())
                            {
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else
                            {
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }
                            output.setBruttoAG(input.getSVBrutto());
                            berechnePflichtversichert(false);
                        }
                        break;
                    case VersicherungsstatusGKVPV.Rentner:
                    case VersicherungsstatusGKVPV.RentnerFreiwillig:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                }
            }
        }
        /// <summary>
        /// A preset contribution becomes both the employee and the total contribution, and no rate
        /// is written. Otherwise the Berufsgruppe picks the method, and a null Berufsgruppe is
        /// treated as the enum value 0.
        /// </summary>
        private void berechneFreiwillig()
        {
            if (input.isIstBeitragsvorgabe())
            {
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
            }
            else
            {
                InternalOutput internalOutput;
                switch (input.getBerufsgruppe() ?? 0)
                {
                    case Berufsgruppe.Selbstaendige:
                    case Berufsgruppe.ProKuenstler:
                        berechneSelbstaendig();
                        break;
                    case Berufsgruppe.OhneAnspruchKrankengeld:
                    case Berufsgruppe.AnspruchKrankengeldBBG:
                        // These two groups reuse berechneDefault with both flags false and copy
                        // its five figures to output unchanged.
                        internalOutput = berechneDefault(false, false);
                        output.setBeitragAN(internalOutput.getBeitragAN());
                        output.setBeitragAG(internalOutput.getBeitragAG());
                        output.setBeitragGesamt(internalOutput.getBeitragGesamt());
                        output.setBeitragssatzAN(internalOutput.getBeitragssatzAN());
                        output.setBeitragssatzAG(internalOutput.getBeitragssatzAG());
                        break;
                    case Berufsgruppe.Rentner:
                        berechneFreiwilligRentner();
                        break;
                    default:
                        berechneFreiwilligAllgemein();
                        break;
                }
            }
        }
        /// <summary>
        /// Computes the contribution of a voluntarily insured pensioner, who pays it alone, so the
        /// employer share is written as 0. How incomes are charged depends on whether SVB is
        /// present and whether the sum of all incomes exceeds the BBGGKV. The amount from
        /// SV_Tools.getBeitragMBG is added on every path.
        /// </summary>
        private void berechneFreiwilligRentner()
        {
            // All three holders are created up front so the final sum can read them whichever
            // branch ran.
            InternalOutput iO_Rente = new InternalOutput();
            InternalOutput iO_VBEZ_temp = new InternalOutput();
            InternalOutput iO_SVB = new InternalOutput();
            decimal beitragArbeitseinkommen = 0;
            decimal beitragSonstige = 0;
            decimal renteVBEZLAK;
            decimal gesamtRente;
            decimal diff;
            decimal diffRenterest, diffVBEZErest;
            decimal bruttobasis, renteAuslandregulaer;

            if (input.getSVBrutto() > 0)
            {
                // This is the sum of every income. It only decides between the capped Fall 1 and
                // the uncapped Fall 2.
                renteVBEZLAK = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();
                if (renteVBEZLAK > input.getBBGGKV()) {
                    //Fall 1: Einnahmen übersteigen BBGGKV
                    //Rente ist gesetzliche Rente und im Folgenden immer nur diese
                    //Rente
                    bruttobasis = EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV()) + EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
                    // bruttobasis is the general rate plus the Zusatzbeitrag applied to the whole
                    // BBGGKV, each product rounded on its own. For example, BBGGKV 4000, rate
                    // 0.146 and Zusatz 0.01 give 584 + 40 = 624. The same amount is booked both as
                    // the pension contribution and as ZuschussRV.
                    iO_Rente.setBeitragRente(bruttobasis);
                    output.setZuschussRV(bruttobasis);
                    //Renteausland
                    renteAuslandregulaer = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2;
                    // The foreign pension rate is half of the general rate plus the Zusatzbeitrag,
                    // for example (0.146 + 0.01) / 2 = 0.078.
                    output.setBeitragssatzRenteAusland(renteAuslandregulaer);
                    // A foreign pension above the BBGGKV is charged only up to the BBGGKV. In that
                    // case SVB, VBEZ and LAK add nothing.
                    if (input.getRenteAusland() > input.getBBGGKV())
                    {
                        iO_Rente.setBeitragRenteAusland((EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * renteAuslandregulaer)));
                    }
                    else
                    {
                        iO_Rente.setBeitragRenteAusland(EvraRia.Util.MathUtilsJN.roundDefault(input.getRenteAusland() * renteAuslandregulaer));
                        //Arbeitseinkommen
                        diffRenterest = input.getBBGGKV() - input.getRenteAusland();
                        // diffRenterest is the room left under the BBGGKV after the foreign
                        // pension, and SVB is charged at most on that room. For example, BBGGKV
                        // 4000, foreign pension 1000 and SVBrutto 3500 give a charge on 3000.
                        if(input.getSVBrutto() > diffRenterest) 
                        {
                            iO_SVB.setBeitragAN(EvraRia.Util.MathUtilsJN.roundDefault(diffRenterest * kernparameter.getBeitragssatzGKV()));
                            iO_SVB.setBeitragAN(iO_SVB.getBeitragAN() + EvraRia.Util.MathUtilsJN.roundDefault(diffRenterest * input.getZusatzBeitrag()));
                        }
                        else
                        {
                            iO_SVB.setBeitragAN(EvraRia.Util.MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV()));
                            iO_SVB.setBeitragAN(iO_SVB.getBeitragAN() + EvraRia.Util.MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag()));
                            //VBEZ und LAK
                            diffRenterest -= input.getSVBrutto();
                            // VBEZ and LAK get the remaining room only when SVB fit completely. If
                            // SVB used the whole room, they stay without a contribution.
                            gesamtRente = input.getLAK() + input.getVBEZ();
                            iO_VBEZ_temp = berechneBeitraegeVBEZ(gesamtRente, diffRenterest);
                        }
                    }
                } else {
                    //Fall 2: Einnahmen im Rahmen; ganz normal durchrechnen
                    iO_Rente = berechneBeitraegeRente();
                    // Here all incomes together stay within the BBGGKV, so each is charged in
                    // full. Pensions go through berechneBeitraegeRente, VBEZ/LAK get the whole
                    // BBGGKV as room, and SVB plus Arbeitseinkommen are charged at the general
                    // rate. Each of these also carries the Zusatzbeitrag.
                    iO_VBEZ_temp = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
                    beitragArbeitseinkommen = EvraRia.Util.MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzGKV());
                    beitragArbeitseinkommen += EvraRia.Util.MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * input.getZusatzBeitrag());
                    // Sonstige is charged at the reduced rate, but with the full Zusatzbeitrag
                    // added.
                    beitragSonstige = EvraRia.Util.MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                    beitragSonstige += EvraRia.Util.MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                }

            } else {
                //kein SVB vorhanden
                gesamtRente = input.getRente() + input.getRenteAusland();
                // Without SVB, pensions are charged first. If pensions alone exceed the BBGGKV,
                // then VBEZ, LAK, Arbeitseinkommen and Sonstige stay uncharged.
                iO_Rente = berechneBeitraegeRente();

                if (gesamtRente <= input.getBBGGKV()) {
                    // diff is the room left after pensions. VBEZ/LAK, then Arbeitseinkommen, then
                    // Sonstige use it up in that order, and an income larger than the rest is
                    // charged only on the rest. For example, BBGGKV 4000, pensions 2500, VBEZ+LAK
                    // 500 and Arbeitseinkommen 1500 leave diff 1000 after VBEZ/LAK.
                    // Arbeitseinkommen is then charged on 1000 and Sonstige gets nothing.
                    diff = input.getBBGGKV() - gesamtRente;
                    diffVBEZErest = input.getLAK() + input.getVBEZ();
                    iO_VBEZ_temp = berechneBeitraegeVBEZ(diffVBEZErest, diff);

                    if (diffVBEZErest <= diff) {
                        diff -= diffVBEZErest;


                        if (input.getArbeitseinkommen() > diff) {
                            beitragArbeitseinkommen = EvraRia.Util.MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
                            beitragArbeitseinkommen += EvraRia.Util.MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                        } else {
                            beitragArbeitseinkommen = EvraRia.Util.MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                            beitragArbeitseinkommen += EvraRia.Util.MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag());
                            diff -= input.getArbeitseinkommen();
                            if (input.getSonstige() > diff) {
                                beitragSonstige = EvraRia.Util.MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKVErmaessigt());
                                beitragSonstige += EvraRia.Util.MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                            } else {
                                beitragSonstige = EvraRia.Util.MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                                beitragSonstige += EvraRia.Util.MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                            }
                        }
                    }
                }
            }

            //MBG
            decimal beitragMBG = SV_Tools.getBeitragMBG(kernparameter.getBeitragssatzGKVErmaessigt() + input.getZusatzBeitrag(), kernparameter.getMBG_GKVAllgemein(), input);

            // Every part is summed into the employee contribution, which is also the total.
            decimal beitrag = beitragArbeitseinkommen + iO_SVB.getBeitragAN() + iO_Rente.getBeitragRente() + iO_Rente.getBeitragRenteAusland() + iO_VBEZ_temp.getBeitragVBEZ() + iO_VBEZ_temp.getBeitragLAK() + beitragSonstige + beitragMBG;
            output.setBeitragAN(beitrag);
            output.setBeitragAG(new decimal(0));
            output.setBeitragGesamt(beitrag);
        }
        /// <summary>
        /// Computes the contribution for self-employed people and artists, who pay alone. The
        /// minimum base (MBG) depends on the Existenzgruender flag. The rate is the general rate
        /// with Krankengeld entitlement and the reduced rate without it.
        /// </summary>
        private void berechneSelbstaendig()
        {
            decimal mbg;
            if (input.isIstExistenzgruender())
            {
                mbg = kernparameter.getMBG_GKVExistenzgruender();
            }
            else
            {
                mbg = kernparameter.getMBG_GKVSelbstaendig();
            }
            decimal bsa;
            if (input.isIstAnspruchKrankengeld())
            {
                bsa = kernparameter.getBeitragssatzGKV();
            }
            else
            {
                bsa = kernparameter.getBeitragssatzGKVErmaessigt();
            }
            InternalOutput iO_Rente = new InternalOutput();
            InternalOutput iO_VBEZ = new InternalOutput();
            decimal beitragArbeitseinkommen;
            decimal beitragArbeitsentgelt = 0;
            decimal beitragSonstige = 0;

            // When the actual contribution is requested, Arbeitseinkommen is charged first, then
            // pensions, VBEZ/LAK, SVB and Sonstige fill the remaining room in that order.
            // Otherwise the full BBGGKV is charged at bsa and no other income is considered.
            if (input.isIstBerechnungTatsaechlicherBeitrag())
            {
                decimal bezugsgroesse;
                // Arbeitseinkommen is clamped between MBG and BBGGKV. For example, MBG 1500 and
                // Arbeitseinkommen 1000 give a base of 1500, while Arbeitseinkommen 5000 with
                // BBGGKV 4000 gives 4000.
                if (input.getArbeitseinkommen() < mbg)
                {
                    bezugsgroesse = mbg;

                }
                else if (input.getArbeitseinkommen() > input.getBBGGKV())
                {
                    bezugsgroesse = input.getBBGGKV();
                }
                else
                {
                    bezugsgroesse = input.getArbeitseinkommen();
                }
                //Arbeitseinkommen
                beitragArbeitseinkommen = EvraRia.Util.MathUtilsJN.roundDefault(bezugsgroesse * bsa);
                beitragArbeitseinkommen += EvraRia.Util.MathUtilsJN.roundDefault(bezugsgroesse * input.getZusatzBeitrag());

                decimal diff = input.getBBGGKV() - bezugsgroesse;

                //Rente
                decimal renteGes = input.getRente() + input.getRenteAusland();
                // Pensions are charged by berechneBeitraegeRente at their own rates, not at bsa,
                // even when they exceed diff. Only the later incomes depend on pensions fitting
                // into diff.
                iO_Rente = berechneBeitraegeRente();

                if (renteGes <= diff)
                {
                    diff -= renteGes;
                    //VBEZ & LAK
                    decimal VBEZLAKGes = input.getLAK() + input.getVBEZ();
                    iO_VBEZ = berechneBeitraegeVBEZ(VBEZLAKGes, diff);

                    if (VBEZLAKGes <= diff)
                    {
                        diff -= VBEZLAKGes;
                        //SVB
                        if (input.getSVBrutto() > diff)
                        {
                            // SVB and Sonstige are charged at bsa, like Arbeitseinkommen, each
                            // capped at the room that is left.
                            beitragArbeitsentgelt = EvraRia.Util.MathUtilsJN.roundDefault(diff * bsa);
                            beitragArbeitsentgelt += EvraRia.Util.MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                        }
                        else
                        {
                            beitragArbeitsentgelt = EvraRia.Util.MathUtilsJN.roundDefault(input.getSVBrutto() * bsa);
                            beitragArbeitsentgelt += EvraRia.Util.MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag());
                            diff -= input.getSVBrutto();
                            if (input.getSonstige() > diff)
                            {
                                beitragSonstige = EvraRia.Util.MathUtilsJN.roundDefault(diff * bsa);
                                beitragSonstige += EvraRia.Util.MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                            }
                            else
                            {
                                beitragSonstige = EvraRia.Util.MathUtilsJN.roundDefault(input.getSonstige() * bsa);
                                beitragSonstige += EvraRia.Util.MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                            }
                        }
                    }
                }
            }
            else
            {
                // This is the flat maximum contribution on the whole BBGGKV.
                beitragArbeitseinkommen = EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * bsa);
                beitragArbeitseinkommen += EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
            }
            //Zusammenrechnung
            decimal beitrag = beitragArbeitseinkommen + iO_Rente.getBeitragRente() + iO_Rente.getBeitragRenteAusland() + iO_VBEZ.getBeitragVBEZ() + iO_VBEZ.getBeitragLAK() + beitragArbeitsentgelt + beitragSonstige;
            output.setBeitragAN(beitrag);
            output.setBeitragAG(new decimal(0));
            output.setBeitragGesamt(beitrag);
            // Only the employee rate is written, as bsa plus the Zusatzbeitrag.
            output.setBeitragssatzAN(bsa + input.getZusatzBeitrag());
        }

        /// <summary>
        /// Computes the contribution for all other voluntary members. SVBrutto is clamped between
        /// the general MBG and the BBGGKV and charged at the reduced rate plus the Zusatzbeitrag.
        /// Sonstige fills the remaining room. For example, MBG 1000, BBGGKV 4000, SVBrutto 3000 and
        /// Sonstige 1500 leave diff 1000, so Sonstige is charged on only 1000.
        /// </summary>
        private void berechneFreiwilligAllgemein()
        {
            decimal mbg = kernparameter.getMBG_GKVAllgemein();
            decimal bsa = kernparameter.getBeitragssatzGKVErmaessigt();
            decimal bezugsgroesse;
            if (input.getSVBrutto() < mbg)
            {
                bezugsgroesse = mbg;
            }
            else if (input.getSVBrutto() <= input.getBBGGKV())
            {
                bezugsgroesse = input.getSVBrutto();
            }
            else
            {
                bezugsgroesse = input.getBBGGKV();
            }
            decimal beitragArbeitsentgelt = EvraRia.Util.MathUtilsJN.roundDefault(bezugsgroesse * bsa);
            beitragArbeitsentgelt += EvraRia.Util.MathUtilsJN.roundDefault(bezugsgroesse * input.getZusatzBeitrag());
            decimal diff = input.getBBGGKV() - bezugsgroesse;

            //Rest
            decimal beitragSonstige;
            if (input.getSonstige() > diff)
            {
                beitragSonstige = EvraRia.Util.MathUtilsJN.roundDefault(diff * bsa);
                beitragSonstige += EvraRia.Util.MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
            }
            else
            {
                beitragSonstige = EvraRia.Util.MathUtilsJN.roundDefault(input.getSonstige() * bsa);
                beitragSonstige += EvraRia.Util.MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
            }

            // Both parts are also written separately before their sum becomes the employee and
            // total contribution.
            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(beitragArbeitsentgelt);

            //§230 Abs.1 SGB V: Schutzklausel mangels der Abzüge nur für Vorsorgeaufwendungen anzuwenden
            decimal beitragAN = beitragArbeitsentgelt + beitragSonstige;
            output.setBeitragAN(beitragAN);
            output.setBeitragGesamt(beitragAN);

        }
        /// <summary>
        /// Computes contributions for pensioners. Pensions are always charged. SVB goes through
        /// berechneArbeitnehmer when positive, and its employer share is carried into BeitragAG and
        /// the total. VBEZ/LAK and Arbeitseinkommen count only when pensions fit within the BBGGKV
        /// and the threshold below is passed.
        /// </summary>
        private void berechneKVDR()
        {
            InternalOutput iO_SVB = new InternalOutput();
            decimal beitragArbeitseinkommen = 0;
            decimal renteGesamt = input.getRente() + input.getRenteAusland();
            InternalOutput iO_Rente = berechneBeitraegeRente();
            InternalOutput iO_VBEZLAK = new InternalOutput();
            if (renteGesamt <= input.getBBGGKV())
            {
                if (input.getSVBrutto() > 0)
                {
                    iO_SVB = berechneArbeitnehmer(false, true);
                }
                else
                {
                    // The employer share is set explicitly because it is read for the output below
                    // even when there is no SVB.
                    iO_SVB.setBeitragAG(0);
                }
                // diff subtracts SVBrutto and pensions from the BBGGKV and can be negative.
                // Math.Max(0, diff) below then gives VBEZ/LAK zero room, and zero room yields a
                // zero contribution.
                decimal diff = input.getBBGGKV() - input.getSVBrutto() - renteGesamt;
                decimal vbezlakgesamt = input.getVBEZ() + input.getLAK();
                decimal summeBeitragsrelevanterEinnahmen = vbezlakgesamt + input.getArbeitseinkommen();
                // VBEZ+LAK+Arbeitseinkommen must strictly exceed one twentieth of
                // Bezugsgroesse_GKVPV_West. For example, a Bezugsgroesse of 3000 gives 150, and a
                // sum of exactly 150 is not charged.
                if (summeBeitragsrelevanterEinnahmen > kernparameter.getBezugsgroesse_GKVPV_West() / 20)
                {
                    iO_VBEZLAK = berechneBeitraegeVBEZ(vbezlakgesamt, Math.Max(0m, diff));
                    // Arbeitseinkommen is charged only when VBEZ+LAK fit completely into the room.
                    if (vbezlakgesamt <= diff)
                    {
                        beitragArbeitseinkommen = berechneKVDRTeil3(renteGesamt, vbezlakgesamt);
                    }
                }
            }

            // The parts are written individually. BeitragAN leaves out the SVB employer share,
            // while BeitragGesamt adds it back.
            output.setBeitragRente(iO_Rente.getBeitragRente());
            output.setBeitragRenteAusland(iO_Rente.getBeitragRenteAusland());
            output.setBeitragVBEZ(iO_VBEZLAK.getBeitragVBEZ());
            output.setBeitragLAK(iO_VBEZLAK.getBeitragLAK());
            output.setBeitragArbeitseinkommen(beitragArbeitseinkommen);

            decimal beitragGesamt = iO_SVB.getBeitragAN() + iO_Rente.getBeitragRente() + iO_Rente.getBeitragRenteAusland() + iO_VBEZLAK.getBeitragVBEZ() + iO_VBEZLAK.getBeitragLAK() + beitragArbeitseinkommen;
            output.setBeitragAN(beitragGesamt);
            output.setBeitragAG(iO_SVB.getBeitragAG());
            output.setBeitragGesamt(beitragGesamt + iO_SVB.getBeitragAG());
        }

        /// <summary>
        /// Charges Arbeitseinkommen at the general rate plus the Zusatzbeitrag, capped at the
        /// BBGGKV minus pensions, VBEZ+LAK and SVBrutto. It is called only when summeVBEZ fits into
        /// that room, so the cap is never negative there.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            decimal beitrag = 0;
            decimal diffKVDRTeil3 = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();
            if (input.getArbeitseinkommen() > diffKVDRTeil3)
            {
                beitrag = EvraRia.Util.MathUtilsJN.roundDefault(diffKVDRTeil3 * kernparameter.getBeitragssatzGKV());
                beitrag += EvraRia.Util.MathUtilsJN.roundDefault(diffKVDRTeil3 * input.getZusatzBeitrag());
            }
            else
            {
                beitrag = EvraRia.Util.MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                beitrag += EvraRia.Util.MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag());
            }
            return beitrag;
        }

        /// <summary>
        /// Computes pension contributions. The domestic pension is charged at the employee rate
        /// plus the Zusatzbeitrag, and the foreign pension at half of the general rate plus the
        /// Zusatzbeitrag. Above the BBGGKV, the BBGGKV is split by each pension's share: pension
        /// 3000 and foreign 1000 with BBGGKV 3200 give bases of 2400 and 800. The foreign rate and
        /// ZuschussRV are written straight to output, but ZuschussRV is not written when only a
        /// foreign pension exceeds the BBGGKV.
        /// </summary>
        private InternalOutput berechneBeitraegeRente()
        {
            InternalOutput io = new InternalOutput();
            decimal beitragRente = 0;
            decimal beitragRenteAusland = 0;
            decimal summeRente = input.getRente() + input.getRenteAusland();
            decimal BeitragssatzGKVAllg = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2;
            output.setBeitragssatzRenteAusland(BeitragssatzGKVAllg);
            if (summeRente > input.getBBGGKV())
            {
                //BBGGKV wird überschritten
                if (input.getRenteAusland() > 0)
                {
                    if (input.getRente() > 0)
                    {
                        decimal faktorRenteGes = input.getRente() / summeRente;
                        decimal faktorRenteAusGes = input.getRenteAusland() / summeRente;
                        //Rente
                        output.setZuschussRV(EvraRia.Util.MathUtilsJN.roundDefault(faktorRenteGes * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
                        beitragRente = EvraRia.Util.MathUtilsJN.roundDefault(faktorRenteGes * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
                        beitragRente += EvraRia.Util.MathUtilsJN.roundDefault(faktorRenteGes * input.getBBGGKV() * input.getZusatzBeitrag());
                        //RenteAus
                        beitragRenteAusland = EvraRia.Util.MathUtilsJN.roundDefault(faktorRenteAusGes * input.getBBGGKV() * BeitragssatzGKVAllg);
                    }
                    else
                    {
                        //Nur Rente ausländisch
                        beitragRenteAusland = EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * BeitragssatzGKVAllg);
                    }
                }
                else
                {
                    //Nur Rente inländisch
                    output.setZuschussRV(EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
                    beitragRente = EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
                    beitragRente += EvraRia.Util.MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
                }
            }
            else
            {
                //GKV normal
                //Rente
                output.setZuschussRV(EvraRia.Util.MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG()));
                beitragRente = EvraRia.Util.MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AN());
                beitragRente += EvraRia.Util.MathUtilsJN.roundDefault(input.getRente() * input.getZusatzBeitrag());
                //Rente Ausland
                beitragRenteAusland = EvraRia.Util.MathUtilsJN.roundDefault(input.getRenteAusland() * BeitragssatzGKVAllg);
            }

            io.setBeitragRente(beitragRente);
            io.setBeitragRenteAusland(beitragRenteAusland);
            return io;
        }

        /// <summary>
        /// Computes contributions on VBEZ and LAK. VBEZ is charged at the general rate plus the
        /// Zusatzbeitrag, LAK at half the general rate plus the Zusatzbeitrag, and that LAK rate is
        /// written to output. When the sum exceeds the room diff, the room is split by share: VBEZ
        /// 2000 and LAK 1000 with diff 1500 give bases of 1000 and 500.
        /// </summary>
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff)
        {
            InternalOutput io = new InternalOutput();
            decimal beitragVBEZ = 0;
            decimal beitragLAK = 0;
            decimal bsaAllg = kernparameter.getBeitragssatzGKV() / 2;
            output.setBeitragssatzLAK(bsaAllg + input.getZusatzBeitrag());


            if (summeVBEZ > diff)
            {
                // If only one of the two is positive, the whole room goes to that one.
                if (input.getLAK() > 0)
                {
                    if (input.getVBEZ() > 0)
                    {
                        decimal faktorVBEZGes = input.getVBEZ() / summeVBEZ;
                        decimal faktorLAKGes = input.getLAK() / summeVBEZ;
                        //VBEZ
                        beitragVBEZ = EvraRia.Util.MathUtilsJN.roundDefault(faktorVBEZGes * diff * kernparameter.getBeitragssatzGKV());
                        beitragVBEZ += EvraRia.Util.MathUtilsJN.roundDefault(faktorVBEZGes * diff * input.getZusatzBeitrag());
                        //LAK
                        beitragLAK = EvraRia.Util.MathUtilsJN.roundDefault(faktorLAKGes * diff * bsaAllg);
                        beitragLAK += EvraRia.Util.MathUtilsJN.roundDefault(faktorLAKGes * diff * input.getZusatzBeitrag());
                    }
                    else
                    {
                        //nur LAK
                        beitragLAK = EvraRia.Util.MathUtilsJN.roundDefault(diff * bsaAllg);
                        beitragLAK += EvraRia.Util.MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                    }
                }
                else
                {
                    //nur VBEZ
                    beitragVBEZ = EvraRia.Util.MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
                    beitragVBEZ += EvraRia.Util.MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                }
            }
            else
            {
                //VBEZ ganz normal
                beitragVBEZ = EvraRia.Util.MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter.getBeitragssatzGKV());
                beitragVBEZ += EvraRia.Util.MathUtilsJN.roundDefault(input.getVBEZ() * input.getZusatzBeitrag());
                //LAK
                beitragLAK = EvraRia.Util.MathUtilsJN.roundDefault(input.getLAK() * bsaAllg);
                beitragLAK += EvraRia.Util.MathUtilsJN.roundDefault(input.getLAK() * input.getZusatzBeitrag());
            }
            io.setBeitragVBEZ(beitragVBEZ);
            io.setBeitragLAK(beitragLAK);
            return io;
        }

        /// <summary>
        /// Throws on a negative SVBrutto and otherwise lets calculate proceed.
        /// </summary>
        private bool validateInput()
        {
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
