/*
 * Computes statutory health insurance contributions for one person from the input and writes the
 * employee share, employer share, total, rates and per-income contributions into the shared
 * output. calculate checks that SVBrutto is not negative and then dispatches on the insurance
 * status. Voluntary members branch further by Berufsgruppe, compulsory members go through the
 * base-class path, and KVdR and pensioner cases use berechneKVDR. Most routines fill the ceiling
 * BBGGKV income by income in a fixed order (pensions, then VBEZ and LAK, then earnings, then
 * Sonstige), shrink the remaining ceiling after each step and charge only what still fits.
 * berechneBeitraegeRente and berechneBeitraegeVBEZ return InternalOutput holders, but they also
 * write rates and ZuschussRV straight into the shared output.
 */
using System;
using ZaldeNor.Sozialversicherung.Output;

using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2020
{
    /// <summary>
    /// Berechnung der Sozialversicherungsbeiträge zur Krankenversicherung, Pflegeversicherung 
    /// und Rentenversicherung im Jahr 2020
    /// </summary>
    public class CalculatorGKV : BaseCalculatorGKVPV2020<Sozialversicherung.Input.IInputGKVPV>
    {
        /// <summary>
        /// The input, output and kernparameter members used below come from the base class; this
        /// constructor only passes input and output on.
        /// </summary>
        public CalculatorGKV(Sozialversicherung.Input.IInputGKVPV input, IOutputGKVPV output) 
            : base(input, output)
        { }

        /// <summary>
        /// Writes results into output and returns nothing. A status that is not listed in the
        /// switch leaves output untouched, because there is no default case. validateInput throws
        /// on a negative SVBrutto instead of returning false, so this if only ever sees true.
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                switch (input.getVersicherungsstatus())
                {
                    // Voluntary members, with the gross amount passed through unchanged.
                    case VersicherungsstatusGKVPV.FREIWILLIG:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;
                    case VersicherungsstatusGKVPV.Pflichtversichert:
                    case VersicherungsstatusGKVPV.AushilfReduzBeitragssatz:
                        // A zero gross short-circuits the calculation: the three contribution
                        // fields and the two rate fields are set to zero. BruttoAN and BruttoAG
                        // are not written and keep whatever they held.
                        if (input.getSVBrutto() == 0m)
                        {
                            output.setBeitragAN(0m);
                            output.setBeitragAG(0m);
                            output.setBeitragGesamt(0m);
                            output.setBeitragssatzAN(0m);
                            output.setBeitragssatzAG(0m);
                            break;
                        }

                        // Trainees (isIstAzubi) keep the full gross as the employee base. Every
                        // other case takes the value SV_Tools.getGleitzonenEntgelt derives from
                        // input and kernparameter.
                        if (input.isIstAzubi())
                        {
                            output.setBruttoAN(input.getSVBrutto());
                        }
                        else
                        {
                            output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                        }

                        // The employer base is always the unmodified gross, so BruttoAN and
                        // BruttoAG can differ on this path.
                        output.setBruttoAG(input.getSVBrutto());
                        berechnePflichtversichert(false);
                        break;
                    case VersicherungsstatusGKVPV.KVdR:
                    case VersicherungsstatusGKVPV.SVpflichtigerRentner:
                        // Only BruttoAN is set here; BruttoAG is not written for these statuses.
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                }
            }
        }

        /// <summary>
        /// A preset contribution (isIstBeitragsvorgabe) skips all calculation. It becomes both the
        /// AN share and the total, and the AG share and the rates are not written.
        /// </summary>
        private void berechneFreiwillig()
        {
            if(input.isIstBeitragsvorgabe())
            {
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
                return;
            }

            InternalOutput result;
            switch(input.getBerufsgruppe())
            {
                case Berufsgruppe.Landwirt:
                case Berufsgruppe.KuenstlerPublizist:
                    // Landwirt and KuenstlerPublizist use the self-employed routine with its own
                    // minimum base and rate choice.
                    berechneSelbstaendig();
                    break;
                case Berufsgruppe.SonstigerSelbstaendiger:
                case Berufsgruppe.Student:
                    // The base-class default routine returns all five values, and they are copied
                    // into output one by one.
                    result = berechneDefault(false, false);
                    output.setBeitragAN(result.getBeitragAN());
                    output.setBeitragAG(result.getBeitragAG());
                    output.setBeitragGesamt(result.getBeitragGesamt());
                    output.setBeitragssatzAN(result.getBeitragssatzAN());
                    output.setBeitragssatzAG(result.getBeitragssatzAG());
                    break;
                case Berufsgruppe.Rentner:
                    berechneFreiwilligRentner();
                    break; 
                default:
                    // Every Berufsgruppe not listed above, including any added later to the enum,
                    // ends up here.
                    berechneFreiwilligAllgemein();
                    break;
            }
        }

        /// <summary>
        /// Voluntary pensioner: the whole contribution is the AN share and the AG share is always
        /// zero. The accumulators start empty or at zero, so any category a branch never reaches
        /// adds nothing to the final sum. The first split is on whether SVBrutto is positive.
        /// </summary>
        private void berechneFreiwilligRentner()
        {
            InternalOutput outputRente = new InternalOutput();
            InternalOutput outputVBEZ = new InternalOutput();
            InternalOutput outputAE = new InternalOutput();
            decimal outputS = 0m;
            decimal outputE = 0m;

            if (input.getSVBrutto() > 0)
            {
                // sum_EK adds every income type, but it is only used to decide whether the ceiling
                // is reached.
                decimal sum_EK = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();
                // Above the ceiling the Rente contribution is the ceiling times the full base rate
                // plus the ceiling times Zusatzbeitrag, each rounded separately. For example, 5000
                // × 0.146 = 730 and 5000 × 0.011 = 55 give 785 before rounding.
                if (sum_EK > input.getBBGGKV())
                {
                    //Rente
                    decimal beitragsRente = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV()) + MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
                    // The same amount is stored as the Rente contribution and as ZuschussRV.
                    outputRente.setBeitragRente(beitragsRente);
                    output.setZuschussRV(beitragsRente);

                    //Auslandsrente
                    decimal beitragssatzAuslandsrente = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2m;
                    output.setBeitragssatzRenteAusland(beitragssatzAuslandsrente);
                    // If the foreign pension alone exceeds the ceiling, it is charged on the
                    // ceiling and nothing is computed for SVBrutto or VBEZ.
                    if(input.getRenteAusland() > input.getBBGGKV())
                        outputRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzAuslandsrente));
                    else
                    {
                        outputRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzAuslandsrente));

                        //ES
                        decimal restBBG = input.getBBGGKV() - input.getRenteAusland();
                        // restBBG is the ceiling left after the foreign pension. SVBrutto is
                        // charged up to it, and VBEZ and LAK are only reached when SVBrutto fits
                        // completely.
                        if (input.getSVBrutto() > restBBG)
                        {
                            outputAE.setBeitragAN(MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzGKV()));
                            outputAE.setBeitragAN(outputAE.getBeitragAN() + MathUtilsJN.roundDefault(restBBG * input.getZusatzBeitrag()));
                        }
                        else
                        {
                            outputAE.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV()));
                            outputAE.setBeitragAN(outputAE.getBeitragAN() + MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag()));
                            // What is left after SVBrutto becomes the limit passed to
                            // berechneBeitraegeVBEZ.
                            restBBG -= input.getSVBrutto();

                            //VBEZ
                            decimal vbezOhneBAV = input.getLAK() + input.getVBEZ_OhneBAV();
                            outputVBEZ = berechneBeitraegeVBEZ(vbezOhneBAV, restBBG);
                        }
                    }
                }
                else
                {
                    // Under the ceiling every income fits and is charged in full.
                    outputRente = berechneBeitraegeRente();
                    outputVBEZ = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ_OhneBAV(), input.getBBGGKV());
                    // SVBrutto and Arbeitseinkommen share one base at the full rate, while
                    // Sonstige uses the reduced rate. Both rates get Zusatzbeitrag added as a
                    // separately rounded part.
                    outputE = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzGKV());
                    outputE += MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * input.getZusatzBeitrag());
                    outputS = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                    outputS += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                }
            } 
            else
            {
                // Without SVBrutto, pensions are charged through berechneBeitraegeRente, which
                // caps them at the full ceiling. The ceiling left after the pensions is then
                // filled in this order: VBEZ and LAK, Arbeitseinkommen, Sonstige.
                decimal renteOhneLAK = input.getRente() + input.getRenteAusland();
                outputRente = berechneBeitraegeRente();

                // When the pensions exceed the ceiling, only the pension contribution and the MBG
                // part are added.
                if (renteOhneLAK <= input.getBBGGKV())
                {
                    decimal verringertBBGKV = input.getBBGGKV() - renteOhneLAK;
                    //VBEZ
                    decimal vbezOhneBAV = input.getLAK() + input.getVBEZ_OhneBAV();
                    outputVBEZ = berechneBeitraegeVBEZ(vbezOhneBAV, verringertBBGKV);

                    //AE
                    decimal summeVBEZ_OhneBAV = vbezOhneBAV + input.getVBEZ_NurBAV();
                    // If the VBEZ total does not fit into the rest, Arbeitseinkommen and Sonstige
                    // stay at zero.
                    if(summeVBEZ_OhneBAV <= verringertBBGKV)
                    {
                        verringertBBGKV -= summeVBEZ_OhneBAV;
                        // For example, with 1000 left and Arbeitseinkommen 1200, the contribution
                        // is charged on 1000 and Sonstige gets nothing.
                        if(input.getArbeitseinkommen() > verringertBBGKV)
                        {
                            outputE = MathUtilsJN.roundDefault(verringertBBGKV * kernparameter.getBeitragssatzGKV());
                            outputE += MathUtilsJN.roundDefault(verringertBBGKV * input.getZusatzBeitrag());
                        }
                        else
                        {
                            outputE = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                            outputE += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag());
                            verringertBBGKV -= input.getArbeitseinkommen();
                            if (input.getSonstige() > verringertBBGKV)
                            {
                                outputS = MathUtilsJN.roundDefault(verringertBBGKV * kernparameter.getBeitragssatzGKVErmaessigt());
                                outputS += MathUtilsJN.roundDefault(verringertBBGKV * input.getZusatzBeitrag());
                            }
                            else
                            {
                                outputS = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                                outputS += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                            }
                        }

                    }
                }
            }

            // The MBG part uses the reduced rate plus Zusatzbeitrag and is added on every path
            // through this method.
            decimal beitragMBG = SV_Tools.getBeitragMBG(kernparameter.getBeitragssatzGKVErmaessigt() + input.getZusatzBeitrag(), kernparameter.getMBG_GKVAllgemein(), input);

            // Parts that a branch never reached are still zero or empty, so they add nothing to
            // the sum.
            decimal beitragKunde = outputE + outputAE.getBeitragAN() + outputRente.getBeitragRente() + outputRente.getBeitragRenteAusland() + outputVBEZ.getBeitragVBEZ()
                                 + outputVBEZ.getBeitragLAK() + outputS + beitragMBG;

            // No rates are written here, only the three amounts.
            output.setBeitragAN(beitragKunde);
            output.setBeitragAG(0m);
            output.setBeitragGesamt(beitragKunde);
        }

        /// <summary>
        /// Self-employed: the minimum base depends on isIstExistenzgruender, and the rate is the
        /// full one with a Krankengeld entitlement and the reduced one without. In
        /// actual-contribution mode the incomes fill the ceiling in order. Otherwise the whole
        /// ceiling is charged as a flat maximum.
        /// </summary>
        private void berechneSelbstaendig()
        {
            //Mindestbemessungsgrundlage bestimmen
            decimal mbg;
            if (input.isIstExistenzgruender())
            {
                mbg = kernparameter.getMBG_GKVExistenzgruender();
            }
            else
            {
                mbg = kernparameter.getMBG_GKVSelbstaendig();
            }

            //wenn Krankengeldanspruch dann getBeitragssatzGKV sonst ermaessigter Beitragssatz
            decimal allgSatz;
            if (input.isIstAnspruchKrankengeld())
            {
                allgSatz = kernparameter.getBeitragssatzGKV();
            }
            else
            {
                allgSatz = kernparameter.getBeitragssatzGKVErmaessigt();
            }

            decimal arbeitsentgelt;
            InternalOutput outputRente = new InternalOutput();
            InternalOutput outputVBEZ = new InternalOutput();
            decimal outputArbeitsentgelt = 0m;
            decimal outputSonstige = 0m;

            if (input.isIstBerechnungTatsaechlicherBeitrag())
            {
                decimal summeAE;
                //Arbeitsentgelt
                if (input.getArbeitseinkommen() < mbg)
                {
                    summeAE = mbg;
                }
                else if (input.getArbeitseinkommen() > input.getBBGGKV())
                {
                    summeAE = input.getBBGGKV();
                }
                else
                {
                    summeAE = input.getArbeitseinkommen();
                }

                // Base rate and Zusatzbeitrag are rounded separately and then added, as elsewhere
                // in this class.
                arbeitsentgelt = MathUtilsJN.roundDefault(summeAE * allgSatz);
                arbeitsentgelt += MathUtilsJN.roundDefault(summeAE * input.getZusatzBeitrag());

                //Verringerung der BBG
                decimal verringertBBGKV = input.getBBGGKV() - summeAE;
                decimal renteOhneLAK = input.getRente() + input.getRenteAusland();
                //Rente
                outputRente = berechneBeitraegeRente();

                //LAK + RENTE + SONSTIGE
                if (renteOhneLAK <= verringertBBGKV)
                {
                    verringertBBGKV -= renteOhneLAK;
                    decimal summeVBEZ_OhneBAV = input.getLAK() + input.getVBEZ_OhneBAV();
                    decimal summeVBEZ_NurBAV = input.getVBEZ_NurBAV();
                    //VBEZ
                    outputVBEZ = berechneBeitraegeVBEZ(summeVBEZ_OhneBAV, verringertBBGKV);

                    // The full NurBAV amount is subtracted here, as in berechneFreiwilligRentner.
                    decimal verringertVBEZUndRente = summeVBEZ_OhneBAV + summeVBEZ_NurBAV;

                    //SONSTIGE
                    //Rente + VBEZ überschreiten die BBG nicht
                    if (verringertVBEZUndRente <= verringertBBGKV)
                    {
                        verringertBBGKV -= verringertVBEZUndRente;

                        //S > BBGKV
                        if (input.getSVBrutto() > verringertBBGKV)
                        {
                            outputArbeitsentgelt = MathUtilsJN.roundDefault(verringertBBGKV * allgSatz);
                            outputArbeitsentgelt += MathUtilsJN.roundDefault(verringertBBGKV * input.getZusatzBeitrag());
                        }
                        else
                        {
                            outputArbeitsentgelt = MathUtilsJN.roundDefault(input.getSVBrutto() * allgSatz);
                            outputArbeitsentgelt += MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag());

                            //S <= BBGKV
                            verringertBBGKV -= input.getSVBrutto();
                            if (input.getSonstige() > verringertBBGKV)
                            {
                                outputSonstige = MathUtilsJN.roundDefault(verringertBBGKV * allgSatz);
                                outputSonstige += MathUtilsJN.roundDefault(verringertBBGKV * input.getZusatzBeitrag());
                            }
                            else
                            {
                                outputSonstige = MathUtilsJN.roundDefault(input.getSonstige() * allgSatz);
                                outputSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                            }
                        }
                    }
                }
            }
            else
            {
                // Flat mode: the contribution is the ceiling at allgSatz plus Zusatzbeitrag, and
                // no other income is charged.
                arbeitsentgelt = MathUtilsJN.roundDefault(input.getBBGGKV() * allgSatz);
                arbeitsentgelt += MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
            }

            decimal outputBeitrag = arbeitsentgelt + outputRente.getBeitragRente() + outputRente.getBeitragRenteAusland()
                                 + outputVBEZ.getBeitragVBEZ() + outputVBEZ.getBeitragLAK() + outputArbeitsentgelt + outputSonstige;

            output.setBeitragAN(outputBeitrag);
            output.setBeitragAG(0m);
            output.setBeitragGesamt(outputBeitrag);
            // Only the AN rate is set: the chosen rate plus Zusatzbeitrag.
            output.setBeitragssatzAN(allgSatz + input.getZusatzBeitrag());
        }


        /// <summary>
        /// SVBrutto is clamped to [MBG, BBGGKV] and charged at the reduced rate, and Sonstige fills
        /// what is left of the ceiling. With MBG 1000, BBG 4000, SVBrutto 3500 and Sonstige 800,
        /// the base is 3500, restBBG is 500, and Sonstige is charged on 500.
        /// </summary>
        private void berechneFreiwilligAllgemein()
        {
            decimal mbg = kernparameter.getMBG_GKVAllgemein();
            decimal beitragssatz = kernparameter.getBeitragssatzGKVErmaessigt();

            // mindestens die Mindestbeitragsbemessungsgrundlage (MBG)
            decimal bemessungsgrundlage;
            // Below the minimum, the minimum is charged even if SVBrutto is zero.
            if (input.getSVBrutto() < mbg)
            {
                bemessungsgrundlage = mbg;
            }
            else if (input.getSVBrutto() <= input.getBBGGKV())
            {
                bemessungsgrundlage = input.getSVBrutto();
            }
            else
            {
                bemessungsgrundlage = input.getBBGGKV();
            }

            //AE
            decimal beitragArbeitsentgelt = MathUtilsJN.roundDefault(bemessungsgrundlage * beitragssatz);
            //calc from zusatzbeitrag
            beitragArbeitsentgelt += MathUtilsJN.roundDefault(bemessungsgrundlage * input.getZusatzBeitrag());


            // restBBG is the ceiling left after the employment base. It is 0 when gross reaches the
            // ceiling, and then other income costs nothing.
            decimal restBBG = input.getBBGGKV() - bemessungsgrundlage;

            //Sonstige
            decimal beitragSonstige = 0m;

            if (input.getSonstige() <= restBBG)
            {
                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                //calc from zusatzbeitrag
                beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
            }
            else
            {
                beitragSonstige = MathUtilsJN.roundDefault(restBBG * beitragssatz);
                //calc from zusatzbeitrag
                beitragSonstige += MathUtilsJN.roundDefault(restBBG * input.getZusatzBeitrag());

            }

            // Both parts are written separately, and the AG share and the rates are not written.
            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(beitragArbeitsentgelt);

            decimal output_beitrag = beitragArbeitsentgelt + beitragSonstige;

            output.setBeitragAN(output_beitrag);
            output.setBeitragGesamt(output_beitrag);
        }

        /// <summary>
        /// Pensions are always charged. The employee part, VBEZ, LAK and Arbeitseinkommen are only
        /// computed while the pensions fit under the ceiling. When SVBrutto is positive, the
        /// base-class berechneArbeitnehmer supplies both the AN and the AG share; otherwise the AG
        /// share stays zero.
        /// </summary>
        private void berechneKVDR()
        {
            InternalOutput arbeitnehmer = new InternalOutput();
            InternalOutput outputVBEZ = new InternalOutput();
            decimal teil3 = 0m;
            decimal renteGesamt = input.getRente() + input.getRenteAusland();

            InternalOutput outputRente = berechneBeitraegeRente();

            if (renteGesamt <= input.getBBGGKV())
            {

                if (input.getSVBrutto() > 0m)
                {
                    arbeitnehmer = berechneArbeitnehmer(false, true);
                }
                else
                {
                    arbeitnehmer.setBeitragAG(0m);
                }

                // bbgOhneSV goes negative when SVBrutto plus pensions exceed the ceiling. It is
                // clamped at zero before being passed on as the VBEZ limit.
                decimal bbgOhneSV = input.getBBGGKV() - input.getSVBrutto() - renteGesamt;
                decimal summeVBEZ_OhneBAV = input.getLAK() + input.getVBEZ_OhneBAV();
                decimal summeVBEZ_NurBAV = input.getVBEZ_NurBAV();
                decimal summeVBEZ = summeVBEZ_OhneBAV + summeVBEZ_NurBAV;
                decimal summeVBEZUndAE = summeVBEZ + input.getArbeitseinkommen();
                //VBEZ
                if (summeVBEZUndAE > kernparameter.getBezugsgroesse_GKVPV_West() / 20.0m)
                {
                    outputVBEZ = berechneBeitraegeVBEZ(summeVBEZ_OhneBAV, Math.Max(0.0m, bbgOhneSV));

                    //arbeitsentgelt 
                    if (summeVBEZ <= bbgOhneSV)
                    {
                        teil3 = berechneKVDRTeil3(renteGesamt, summeVBEZ);
                    }
                }
            }

            output.setBeitragRente(outputRente.getBeitragRente());
            output.setBeitragRenteAusland(outputRente.getBeitragRenteAusland());
            output.setBeitragVBEZ(outputVBEZ.getBeitragVBEZ());
            output.setBeitragLAK(outputVBEZ.getBeitragLAK());
            output.setBeitragArbeitseinkommen(teil3);

            // The AN total combines the employee part with all pension, VBEZ, LAK and
            // Arbeitseinkommen parts. The AG share comes only from berechneArbeitnehmer.
            decimal outputAN = arbeitnehmer.getBeitragAN() + outputRente.getBeitragRente() + outputRente.getBeitragRenteAusland()
                            + outputVBEZ.getBeitragVBEZ() + outputVBEZ.getBeitragLAK() + teil3;
            
            output.setBeitragAN(outputAN);
            output.setBeitragAG(arbeitnehmer.getBeitragAG());
            output.setBeitragGesamt(outputAN + arbeitnehmer.getBeitragAG());
        }

        /// <summary>
        /// Charges Arbeitseinkommen up to the ceiling left after pensions, VBEZ and SVBrutto, at
        /// the full base rate plus half of Zusatzbeitrag. The caller only calls it when that
        /// remainder is not negative. With BBG 4000, pensions 2000, VBEZ 500 and SVBrutto 1000, the
        /// remainder is 500, so an Arbeitseinkommen of 700 is charged on 500.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            decimal arbeitsentgelt = 0m;

            decimal bbgOhneSV = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();

            if (input.getArbeitseinkommen() > bbgOhneSV)
            {
                arbeitsentgelt = MathUtilsJN.roundDefault(bbgOhneSV * kernparameter.getBeitragssatzGKV());
                arbeitsentgelt += MathUtilsJN.roundDefault(bbgOhneSV * input.getZusatzBeitrag() / 2.0m);
            }
            else
            {
                arbeitsentgelt = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                arbeitsentgelt += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag() / 2.0m);
            }

            return arbeitsentgelt;
        }

        /// <summary>
        /// The local output shadows the field; this.output is the shared result object and receives
        /// ZuschussRV and the foreign-pension rate as side effects. The domestic pension is charged
        /// at the AN rate plus half of Zusatzbeitrag, with ZuschussRV at the AG rate. The foreign
        /// pension uses half of the base rate plus Zusatzbeitrag.
        /// </summary>
        private InternalOutput berechneBeitraegeRente()
        {
            InternalOutput output = new InternalOutput();
            decimal sRente = 0.0m;
            decimal sRenteAusland = 0.0m;

            decimal renteGesamt = input.getRente() + input.getRenteAusland();

            decimal beitragssatzAuslandsrente = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2.0m;
            this.output.setBeitragssatzRenteAusland(beitragssatzAuslandsrente);

            if (renteGesamt > input.getBBGGKV())
            {
                if (input.getRenteAusland() > 0.0m)
                {
                    if (input.getRente() > 0.0m)
                    {
                        // Above the ceiling with both pensions, the ceiling is split in
                        // proportion. Rente 3000, foreign 2000 and BBG 4000 give bases of 2400 and
                        // 1600.
                        decimal anteilRente = input.getRente() / renteGesamt;
                        decimal anteilRenteAusland = input.getRenteAusland() / renteGesamt;

                        this.output.setZuschussRV(MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
                        sRente = MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
                        sRente += MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() * input.getZusatzBeitrag() / 2.0m);
                        sRenteAusland = MathUtilsJN.roundDefault(anteilRenteAusland * input.getBBGGKV() * beitragssatzAuslandsrente);
                    }
                    else
                    {
                        // Only a foreign pension: the ceiling is charged at the foreign rate and
                        // ZuschussRV is not written on this path.
                        sRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzAuslandsrente);
                    }
                }
                else
                {
                    this.output.setZuschussRV(MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
                    sRente = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
                    sRente += MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag() / 2.0m);
                }
            }
            else
            {
                // Under the ceiling both pensions are charged in full, each at its own rate.
                this.output.setZuschussRV(MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG()));
                sRente = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AN());
                sRente += MathUtilsJN.roundDefault(input.getRente() * input.getZusatzBeitrag() / 2.0m);
                sRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzAuslandsrente);
            }

            output.setBeitragRente(sRente);
            output.setBeitragRenteAusland(sRenteAusland);

            return output;
        }


        /// <summary>
        /// diff is the ceiling still available. Only the part of VBEZ_NurBAV above the allowance
        /// counts. VBEZ and that part are charged at the full rate plus full Zusatzbeitrag, and LAK
        /// at half the rate plus half Zusatzbeitrag. The LAK rate is written to the shared output
        /// as a side effect. Callers pass LAK already included in summeVBEZ_OhneBAV.
        /// </summary>
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ_OhneBAV, decimal diff)
        {
            InternalOutput output = new InternalOutput();
            decimal result_vbez_nurDarbeitgerfinanziert = 0.0m;
            decimal result_vbez_bg = 0.0m;
            decimal result_lak = 0.0m;

            decimal summeVBEZ_NurBAV_KVpflichtig = berechneVBEZ_NurBAV_KVpflichtig(input.getVBEZ_NurBAV());

            decimal summeVBEZ = summeVBEZ_OhneBAV + summeVBEZ_NurBAV_KVpflichtig;
            decimal beitragssatzLAK = kernparameter.getBeitragssatzGKV() / 2.0m;
            this.output.setBeitragssatzLAK(beitragssatzLAK + input.getZusatzBeitrag() / 2.0m);

            // Over the limit, diff is split by each income's share of the total. With VBEZ 600,
            // LAK 400, no chargeable NurBAV and diff 500, the shares are 0.6 and 0.4, giving bases
            // of 300 and 200.
            if (summeVBEZ > diff)
            {
                if (input.getLAK() > 0.0m)
                {
                    if (summeVBEZ > 0.0m)
                    {
                        decimal vbezAnteil = input.getVBEZ_OhneBAV() / summeVBEZ;
                        decimal vbez_NurBAVAnteil = summeVBEZ_NurBAV_KVpflichtig / summeVBEZ;
                        decimal lakAnteil = input.getLAK() / summeVBEZ;
                        // The NurBAV share is applied to diff after the allowance is also deducted
                        // from diff.
                        decimal vbezDiff = berechneVBEZ_NurBAV_KVpflichtig(diff);

                        result_vbez_bg = MathUtilsJN.roundDefault(vbezAnteil * diff * kernparameter.getBeitragssatzGKV());
                        result_vbez_bg += MathUtilsJN.roundDefault(vbezAnteil * diff * input.getZusatzBeitrag());

                        result_vbez_nurDarbeitgerfinanziert = MathUtilsJN.roundDefault(vbez_NurBAVAnteil * vbezDiff * kernparameter.getBeitragssatzGKV());
                        result_vbez_nurDarbeitgerfinanziert += MathUtilsJN.roundDefault(vbez_NurBAVAnteil * vbezDiff * input.getZusatzBeitrag());

                        result_lak = MathUtilsJN.roundDefault(lakAnteil * diff * beitragssatzLAK);
                        result_lak += MathUtilsJN.roundDefault(lakAnteil * diff * input.getZusatzBeitrag() / 2.0m);
                    }
                    else
                    {
                        // When the total is not positive but LAK is, the whole of diff is charged
                        // as LAK.
                        result_lak = MathUtilsJN.roundDefault(diff * beitragssatzLAK);
                        result_lak += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag() / 2.0m);
                    }
                }
                else
                {
                    decimal vbezAnteil = input.getVBEZ_OhneBAV() / summeVBEZ;
                    decimal vbez_NurBAVAnteil = summeVBEZ_NurBAV_KVpflichtig / summeVBEZ;
                    decimal vbezDiff = berechneVBEZ_NurBAV_KVpflichtig(diff);

                    result_vbez_bg = MathUtilsJN.roundDefault(vbezAnteil * diff * kernparameter.getBeitragssatzGKV());
                    result_vbez_bg += MathUtilsJN.roundDefault(vbezAnteil * diff * input.getZusatzBeitrag());

                    result_vbez_nurDarbeitgerfinanziert = MathUtilsJN.roundDefault(vbez_NurBAVAnteil * vbezDiff * kernparameter.getBeitragssatzGKV());
                    result_vbez_nurDarbeitgerfinanziert += MathUtilsJN.roundDefault(vbez_NurBAVAnteil * vbezDiff * input.getZusatzBeitrag());
                }
            }
            else
            {
                // Within the limit, every income is charged in full.
                result_vbez_bg = MathUtilsJN.roundDefault(input.getVBEZ_OhneBAV() * kernparameter.getBeitragssatzGKV());
                result_vbez_bg += MathUtilsJN.roundDefault(input.getVBEZ_OhneBAV() * input.getZusatzBeitrag());

                result_vbez_nurDarbeitgerfinanziert = MathUtilsJN.roundDefault(summeVBEZ_NurBAV_KVpflichtig * kernparameter.getBeitragssatzGKV());
                result_vbez_nurDarbeitgerfinanziert += MathUtilsJN.roundDefault(summeVBEZ_NurBAV_KVpflichtig * input.getZusatzBeitrag());

                result_lak = MathUtilsJN.roundDefault(input.getLAK() * beitragssatzLAK);
                result_lak += MathUtilsJN.roundDefault(input.getLAK() * input.getZusatzBeitrag() / 2.0m);
            }

            // VBEZ and the chargeable NurBAV part are reported together in one field.
            output.setBeitragVBEZ(result_vbez_bg + result_vbez_nurDarbeitgerfinanziert);
            output.setBeitragLAK(result_lak);
            return output;
        }

        /// <summary>
        /// The allowance is the input's Bezugsgroesse divided by 20 and rounded to two decimals;
        /// 3185 gives 159.25. It reads the input value, while berechneKVDR uses the kernparameter
        /// West value.
        /// </summary>
        private decimal getFreibetragKV_BAVRente()
        {
            decimal bezugsgroesseKVPV_Jahr = input.getBezugsgroesseGKVPV();

            return MathUtilsJN.round((bezugsgroesseKVPV_Jahr / 20), 2);
        }

        /// <summary>
        /// Returns the amount above the allowance and never less than zero. With an allowance of
        /// 159.25, 200 gives 40.75 and 100 gives 0.
        /// </summary>
        private decimal berechneVBEZ_NurBAV_KVpflichtig(decimal vbez_NurBAV)
        {
            return Math.Max(vbez_NurBAV - this.getFreibetragKV_BAVRente(), 0m);
        }


        /// <summary>
        /// Throws a plain Exception on a negative SVBrutto and otherwise returns true.
        /// </summary>
        private bool validateInput()
        {
            if(input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }

            return true;
        }
    }
}
