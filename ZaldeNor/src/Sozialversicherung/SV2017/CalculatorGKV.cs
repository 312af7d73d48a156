/*
 * Computes statutory health and care insurance contributions for one input and writes them into
 * the output object. calculate checks the input, then picks a path by insurance status: voluntary
 * members are sent on by occupational group, compulsory members go through the sliding-zone split,
 * and pensioner statuses use berechneKVDR. Most voluntary and pensioner paths charge each kind of
 * income only against what is left of the ceiling BBGGKV after the kinds taken before it. Pensions
 * go through berechneBeitraegeRente, and VBEZ and LAK go through berechneBeitraegeVBEZ. Both
 * return partial amounts in an InternalOutput that the caller adds up, and both also write rates,
 * and berechneBeitraegeRente the ZuschussRV, straight into output.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    /// Die Klasse kapselt die Berechnung 
    /// von GKV / PV Berechnungen.
    public class CalculatorGKV : BaseCalculatorGKVPV2017<IInputGKVPV>
    {

        /// <summary>
        /// The fields input, output and kernparameter are not declared here and come from the base
        /// class, so the constructor only hands input and output on.
        /// </summary>
        public CalculatorGKV(IInputGKVPV input, IOutputGKVPV output) : base(input, output)
        {
        }

        /// Methode zum Starten der Berechnung.
        public void calculate()
        {
            // validateInput throws on a negative gross instead of returning false, so this
            // condition is only ever reached as true.
            if (validateInput())
            {
                // A status not listed here falls to default, and output is left exactly as it was
                // passed in.
                switch (input.getVersicherungsstatus())
                {
                    case VersicherungsstatusGKVPV.FREIWILLIG:      //Freiwillige Versicherung
                        // Voluntary members use the full gross as the employee base, with no
                        // sliding-zone split.
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;
                    case VersicherungsstatusGKVPV.PFLICHT:         //Pflichtversichert
                    // Compulsory members take the employee-style path, with the sliding zone and
                    // the trainee exception.
                    case VersicherungsstatusGKVPV.AushilfReduzBeitragssatz:
                        //Bei 0 Euro brutto gibt es keine Beiträge und das Aufteilen erübrigt sich damit.
                        if (input.getSVBrutto() == 0)
                        {
                            // The break here leaves the whole switch, so BruttoAN and BruttoAG
                            // stay unset and berechnePflichtversichert is not called.
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                            break;
                        }
                        //Aufteilung des Bruttoentgelts in AN- und AG-Anteil
                        if (input.isIstAzubi())
                        {
                            // Trainees are charged on the full gross, while everyone else gets the
                            // sliding-zone value from SV_Tools as the employee base. The employer
                            // base is the full gross in both cases.
                            output.setBruttoAN(input.getSVBrutto());
                        }
                        else
                        {
                            output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                        }
                        output.setBruttoAG(input.getSVBrutto());
                        berechnePflichtversichert(false);
                        break;
                    // Both statuses use the pensioner computation, with the full gross as the
                    // employee base.
                    case VersicherungsstatusGKVPV.KVdR:
                    case VersicherungsstatusGKVPV.PFLICHT_PP1982:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                    default:
                        break;
                }
            }
        }

        /// Berechnung für freiwillig Versicherte.
        private void berechneFreiwillig()
        {
            //Bei Beitragsvorgaben wird der vorgegebene Beitrag übernommen
            if (input.isIstBeitragsvorgabe())
            {
                // A given contribution is taken unchanged as the employee share and as the total.
                // The employer share and both rates are not written on this path.
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
                return;
            }

            InternalOutput tempOutput;
            // A missing occupational group becomes the enum's zero value and goes through the same
            // switch as any other group.
            switch (input.getBerufsgruppe() ?? default(Berufsgruppe))
            {
                case Berufsgruppe.BERUFSGRUPPE_SELBSTSTAENDIGER:
                case Berufsgruppe.BERUFSGRUPPE_KUENSTLER:
                    berechneSelbstaendig();
                    break;
                case Berufsgruppe.BERUFSGRUPPE_HAUSHALTSHILFE:
                case Berufsgruppe.BERUFSGRUPPE_STUDENT:
                    //A) Berechnung des vollen KV-Beitrags
                    tempOutput = berechneDefault(false, false);

                    // berechneDefault returns a separate InternalOutput, so its five values are
                    // copied into output one by one.
                    output.setBeitragAN(tempOutput.getBeitragAN());
                    output.setBeitragAG(tempOutput.getBeitragAG());
                    output.setBeitragGesamt(tempOutput.getBeitragGesamt());
                    output.setBeitragssatzAN(tempOutput.getBeitragssatzAN());
                    output.setBeitragssatzAG(tempOutput.getBeitragssatzAG());
                    break;
                case Berufsgruppe.BERUFSGRUPPE_RENTNER:
                    berechneFreiwilligRentner();
                    break;
                default:
                    berechneFreiwilligAllgemein();
                    break;
            }
        }

        /// Berechnung der Versicherung für einen freiwillig Versicherten, der Rentner ist.
        private void berechneFreiwilligRentner()
        {
            //Beiträge für Renten und VBEZ/LAK berechnen
            InternalOutput beitraegeRente = new InternalOutput();
            // Each of these holders stays a fresh InternalOutput when its branch is not reached,
            // yet the final sum reads all of them.
            InternalOutput beitraegeVBEZ = new InternalOutput();
            InternalOutput internalOutput = new InternalOutput();
            decimal beitragArbeitseinkommen = 0;
            decimal beitragSonstige = 0;
            // With a positive gross, all income kinds are first added up and compared with the
            // ceiling as a whole.
            if (input.getSVBrutto() > 0)
            {
                decimal einkommen = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();
                if (einkommen > input.getBBGGKV())
                {
                    // Above the ceiling, the pension part is charged on the whole ceiling at the
                    // general rate plus the Zusatzbeitrag, and the same amount is reported as
                    // ZuschussRV. For example, with a ceiling of 4350, a rate of 0.146 and a
                    // Zusatzbeitrag of 0.011, this gives 635.10 + 47.85 = 682.95.
                    decimal beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV()) + MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
                    beitraegeRente.setBeitragRente(beitragRente);
                    output.setZuschussRV(beitragRente);
                    // Foreign pensions use half of the general rate plus the Zusatzbeitrag, which
                    // matches the rate used in berechneBeitraegeRente.
                    decimal beitragssatz = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2;
                    output.setBeitragssatzRenteAusland(beitragssatz);
                    if (input.getRenteAusland() > input.getBBGGKV())
                    {
                        // A foreign pension that alone exceeds the ceiling is charged only on the
                        // ceiling, and no other income kind is charged on this branch.
                        beitraegeRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz));
                    }
                    else
                    {
                        beitraegeRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatz));

                        // restBBG is the part of the ceiling that the foreign pension leaves over.
                        // The gross is charged against it at the general rate and capped there.
                        decimal restBBG = input.getBBGGKV() - input.getRenteAusland();
                        if (input.getSVBrutto() > restBBG)
                        {
                            internalOutput.setBeitragAN(MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzGKV()));
                            internalOutput.setBeitragAN(internalOutput.getBeitragAN() + MathUtilsJN.roundDefault(restBBG * input.getZusatzBeitrag()));
                        }
                        else
                        {
                            internalOutput.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV()));
                            internalOutput.setBeitragAN(internalOutput.getBeitragAN() + MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag()));

                            // Only when the gross fits inside restBBG does a remainder stay, and
                            // that remainder then limits VBEZ and LAK.
                            restBBG -= input.getSVBrutto();
                            decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                            beitraegeVBEZ = berechneBeitraegeVBEZ(summeVBEZ, restBBG);
                        }
                    }

                }
                else
                {
                    // Up to the ceiling, pensions are assessed in full by the shared pension
                    // routine, and every other income fits and is charged in full as well.
                    beitraegeRente = berechneBeitraegeRente();
                    // In this branch the VBEZ and LAK limit is the full ceiling, not a remainder.
                    beitraegeVBEZ = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
                    beitragArbeitseinkommen = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzGKV());
                    beitragArbeitseinkommen += MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * input.getZusatzBeitrag());
                    // Other income uses the reduced rate, while work income and gross use the
                    // general rate.
                    beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                    beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                }
            }
            else
            {             // AN hat kein Einkommen (mehr)
                // Without a gross, the ceiling is used up in this order: pensions, then VBEZ and
                // LAK, then work income, then other income. For example, with a ceiling of 4350,
                // pensions of 3000 and VBEZ plus LAK of 1000, the rest is 350. Work income of 500
                // is then charged on 350 only, and other income gets nothing.
                decimal summeRente = input.getRente() + input.getRenteAusland();
                beitraegeRente = berechneBeitraegeRente();
                // When pensions alone exceed the ceiling, only the pension contribution and the
                // minimum-basis amount remain.
                if (summeRente <= input.getBBGGKV())
                {
                    decimal restBBG = input.getBBGGKV() - summeRente;
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    beitraegeVBEZ = berechneBeitraegeVBEZ(summeVBEZ, restBBG);
                    if (summeVBEZ <= restBBG)
                    {
                        restBBG -= summeVBEZ;
                        if (input.getArbeitseinkommen() > restBBG)
                        {
                            beitragArbeitseinkommen = MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzGKV());
                            beitragArbeitseinkommen += MathUtilsJN.roundDefault(restBBG * input.getZusatzBeitrag());
                        }
                        else
                        {
                            beitragArbeitseinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                            beitragArbeitseinkommen += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag());
                            restBBG -= input.getArbeitseinkommen();

                            if (input.getSonstige() > restBBG)
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzGKVErmaessigt());
                                beitragSonstige += MathUtilsJN.roundDefault(restBBG * input.getZusatzBeitrag());
                            }
                            else
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                                beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                            }
                        }
                    }
                }
            }
            // The minimum-basis contribution from SV_Tools, at the reduced rate plus the
            // Zusatzbeitrag, is added on every path of this method.
            decimal mbg = SV_Tools.getBeitragMBG(kernparameter.getBeitragssatzGKVErmaessigt() + input.getZusatzBeitrag(),
                    kernparameter.getMBG_GKVAllgemein(), input);

            //Beitrag Gesamt
            decimal beitragGesamt = beitragArbeitseinkommen + internalOutput.getBeitragAN()
                    + beitraegeRente.getBeitragRente() + beitraegeRente.getBeitragRenteAusland()
                    + beitraegeVBEZ.getBeitragVBEZ() + beitraegeVBEZ.getBeitragLAK()
                    + beitragSonstige + mbg;

            // A voluntary pensioner pays the whole amount alone. The rates are not set here, apart
            // from those the helper routines write.
            output.setBeitragAN(beitragGesamt);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitragGesamt);
        }

        /// Berechnung der Versicherung für eine selbstständige Tätigkeit oder einen Künstler.
        private void berechneSelbstaendig()
        {
            //MBG
            decimal mbg;
            // Business founders use their own minimum basis, and all other self-employed members
            // and artists use the general self-employed value.
            if(input.isIstExistenzgruender()){
                mbg = kernparameter.getMBG_GKVExistenzgruender();
            } else {
                mbg = kernparameter.getMBG_GKVSelbstaendig();
            }

            //Beitragssatz
            decimal satz;
            // Entitlement to sick pay selects the general rate; without it the reduced rate
            // applies to every income kind in this method.
            if (input.isIstAnspruchKrankengeld())
            {
                satz = kernparameter.getBeitragssatzGKV();
            }
            else
            {
                satz = kernparameter.getBeitragssatzGKVErmaessigt();
            }

            //Beiträge für Renten und VBEZ/LAK berechnen
            InternalOutput beitraegeRente = new InternalOutput();
            InternalOutput beitraegeVBEZ = new InternalOutput();
            decimal beitragArbeitseinkommen;
            decimal beitragSV = 0;
            decimal beitragSonstige = 0;

            // When the flag is off, the contribution is a flat charge on the whole ceiling, and
            // pensions, VBEZ, LAK, gross and other income are not looked at.
            if (input.isIstBerechnungTatsaechlicherBeitrag()) 
            {
                decimal faktischeMBG;
                // Work income is clamped between the minimum basis and the ceiling. With a minimum
                // of 1000 and a ceiling of 4350, an income of 800 gives 1000, 5000 gives 4350 and
                // 3000 gives 3000.
                if (input.getArbeitseinkommen() < mbg)
                {
                    faktischeMBG = mbg;
                }
                else
                {
                    if (input.getArbeitseinkommen() > input.getBBGGKV()) {
                        faktischeMBG = input.getBBGGKV();
                    } else {
                        faktischeMBG = input.getArbeitseinkommen();
                    }
                }

                beitragArbeitseinkommen = MathUtilsJN.roundDefault(faktischeMBG * satz);
                beitragArbeitseinkommen += MathUtilsJN.roundDefault(faktischeMBG * input.getZusatzBeitrag());

                // diff is the ceiling left after work income. berechneBeitraegeRente measures
                // pensions against the full ceiling, while diff only decides whether the later
                // income kinds are charged at all.
                decimal diff = input.getBBGGKV() - faktischeMBG;
                decimal summeRente = input.getRente() + input.getRenteAusland();
                beitraegeRente = berechneBeitraegeRente();
                // If pensions exceed diff, VBEZ, LAK, gross and other income all stay at zero.
                if (summeRente <= diff) //Rente übersteigt Summe nicht
                {
                    diff -= summeRente;
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    beitraegeVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);
                    if (summeVBEZ <= diff)
                    {
                        diff -= summeVBEZ;
                        if (input.getSVBrutto() > diff)
                        {
                            beitragSV = MathUtilsJN.roundDefault(diff * satz);
                            beitragSV += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                        }
                        else
                        {
                            beitragSV = MathUtilsJN.roundDefault(input.getSVBrutto() * satz);
                            beitragSV += MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag());

                            diff -= input.getSVBrutto();
                            if (input.getSonstige() > diff)
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(diff * satz);
                                beitragSonstige += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                            }
                            else
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * satz);
                                beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                            }
                        }
                    }
                }
            }
            else
            {
                //Ohne tatsächliche Berechnung -> Beitrag aus der BBGGKV
                beitragArbeitseinkommen = MathUtilsJN.roundDefault(input.getBBGGKV() * satz);
                beitragArbeitseinkommen += MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
            }

            //Beitrag Gesamt
            decimal beitragGesamt = beitragArbeitseinkommen + beitraegeRente.getBeitragRente()
                + beitraegeRente.getBeitragRenteAusland() + beitraegeVBEZ.getBeitragVBEZ()
                + beitraegeVBEZ.getBeitragLAK() + beitragSV + beitragSonstige;

            // The self-employed pay everything alone. The reported employee rate is satz plus the
            // Zusatzbeitrag, and the employer rate is not written.
            output.setBeitragAN(beitragGesamt);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitragGesamt);
            output.setBeitragssatzAN(satz + input.getZusatzBeitrag());
        }

        /// Berechnung der Versicherung für freiwillig versicherte Arbeitnehmer und
        /// andere freiwillige Versicherte.
        private void berechneFreiwilligAllgemein()
        {
            //MBG
            decimal mbg = kernparameter.getMBG_GKVAllgemein();

            //Beitragssatz
            decimal satz = kernparameter.getBeitragssatzGKVErmaessigt();

            // The gross is clamped between the minimum basis and the ceiling, so someone with very
            // low pay is still charged on the minimum basis.
            decimal faktischeMBG;
            if (input.getSVBrutto() < mbg)
            {
                faktischeMBG = mbg;
            }
            else if (input.getSVBrutto() <= input.getBBGGKV())
            {
                faktischeMBG = input.getSVBrutto();
            }
            else
            {
                faktischeMBG = input.getBBGGKV();
            }

            //Beitrag Arbeitseinkommen
            decimal arbeitseinkommenMBG = MathUtilsJN.roundDefault(faktischeMBG * satz);
            arbeitseinkommenMBG += MathUtilsJN.roundDefault(faktischeMBG * input.getZusatzBeitrag());

            //Beitrag Sonstige
            decimal diff = input.getBBGGKV() - faktischeMBG; //Wenn Diff <=0, kein Beitrag Sonstige
            // Other income may only fill what is left of the ceiling after faktischeMBG. When the
            // gross reaches the ceiling, diff is 0 and so is this amount.
            decimal beitragSonstige;
            if (input.getSonstige() > diff)
            {
                beitragSonstige = MathUtilsJN.roundDefault(diff * satz);
                beitragSonstige += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
            }
            else
            {
                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * satz);
                beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
            }
            // Both parts are reported separately in addition to the total. The employer share and
            // the rates are not set on this path.
            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(arbeitseinkommenMBG);

            //Beitrag Gesamt
            decimal beitragGesamt = arbeitseinkommenMBG + beitragSonstige;
            output.setBeitragAN(beitragGesamt);
            output.setBeitragGesamt(beitragGesamt);
        }

        /// Berechnung der Versicherung für Rentenempfänger.
        private void berechneKVDR()
        {
            // The holders start fresh, so a pension sum above the ceiling leaves employment, VBEZ,
            // LAK and work income uncharged.
            InternalOutput beitrag_Arbeitsentgelt = new InternalOutput();
            InternalOutput beitraegeVBEZ = new InternalOutput();
            decimal beitrag_Arbeitseinkommen = 0;
            decimal restBBG,
                summeVBEZ;
            decimal summeRente = input.getRente() + input.getRenteAusland();
            // Pension contributions are always computed first. The call also writes ZuschussRV and
            // the foreign-pension rate into output.
            InternalOutput beitragsrentenOutput = berechneBeitraegeRente();

            if (summeRente <= input.getBBGGKV())
            {
                // Employment pay goes through the base class's berechneArbeitnehmer only when
                // there is a gross. Without one, only the employer share is set to 0.
                if(input.getSVBrutto() > 0){
                   beitrag_Arbeitsentgelt = berechneArbeitnehmer(false, true); 
                } else {
                    beitrag_Arbeitsentgelt.setBeitragAG(0);
                }
                

                // restBBG can be negative when gross and pensions together pass the ceiling, which
                // is why Math.Max clamps it to 0 before it limits VBEZ and LAK.
                restBBG = input.getBBGGKV() - input.getSVBrutto() - summeRente;

                summeVBEZ = input.getVBEZ() + input.getLAK();
                decimal summeBeitragsrelevanterEinnahmen = summeVBEZ + input.getArbeitseinkommen();
                // VBEZ and work income are charged only when their sum exceeds one twentieth of
                // the West reference value. For example, with a reference value of 3000 the limit
                // is 150, so 100 of VBEZ plus 40 of work income stays uncharged.
                if (summeBeitragsrelevanterEinnahmen > kernparameter.getBezugsgroesse_GKVPV_West() / 20)
                {
                    beitraegeVBEZ = berechneBeitraegeVBEZ(summeVBEZ, Math.Max(0m, restBBG));

                    // Work income is charged only if VBEZ and LAK did not use up the rest of the
                    // ceiling.
                    if (summeVBEZ <= restBBG)
                    {
                        //Teil 3
                        beitrag_Arbeitseinkommen = berechneKVDRTeil3(summeRente, summeVBEZ);
                    }
                }
            }

            //Beitrag Gesamt
            output.setBeitragRente(beitragsrentenOutput.getBeitragRente());
            output.setBeitragRenteAusland(beitragsrentenOutput.getBeitragRenteAusland());
            output.setBeitragVBEZ(beitraegeVBEZ.getBeitragVBEZ());
            output.setBeitragLAK(beitraegeVBEZ.getBeitragLAK());
            output.setBeitragArbeitseinkommen(beitrag_Arbeitseinkommen);

            // The employee total gathers every part. The employer share comes only from employment
            // pay, as pensions and VBEZ carry no employer share here.
            decimal beitragAN = beitrag_Arbeitsentgelt.getBeitragAN() + beitragsrentenOutput.getBeitragRente()
                + beitragsrentenOutput.getBeitragRenteAusland() + beitraegeVBEZ.getBeitragVBEZ()
                + beitraegeVBEZ.getBeitragLAK() + beitrag_Arbeitseinkommen;
            output.setBeitragAN(beitragAN);
            output.setBeitragAG(beitrag_Arbeitsentgelt.getBeitragAG());
            output.setBeitragGesamt(beitragAN + beitrag_Arbeitsentgelt.getBeitragAG());
        }

        /// Für die KVdR muss eine Oberschwelle definiert werden.
        /// Das ist hier von den gesamten Renten.
        /// Wird diese überschritten, entfallen Beiträge auf
        /// Arbeitseinkommen.
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            decimal beitragsrelevant_Arbeitseinkommen;
            // The remaining ceiling is worked out again from scratch: it is the ceiling minus
            // pensions, VBEZ and LAK, and gross. Work income is charged at the general rate up to
            // that amount.
            decimal restBBG = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();
            if (input.getArbeitseinkommen() > restBBG)
            {
                beitragsrelevant_Arbeitseinkommen = MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzGKV());
                beitragsrelevant_Arbeitseinkommen += MathUtilsJN.roundDefault(restBBG * input.getZusatzBeitrag());
            }
            else
            {
                beitragsrelevant_Arbeitseinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                beitragsrelevant_Arbeitseinkommen += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag());
            }
            return beitragsrelevant_Arbeitseinkommen;
        }

        /// Berechnet die GKV- und PV-Beitraege an den Rentenversicherungsträger 
        /// (Beiträge der Rentner).
        private InternalOutput berechneBeitraegeRente()
        {
            // Rentenbeiträge
            InternalOutput retOutput = new InternalOutput();
            // Pensions are measured against the full ceiling. The foreign-pension rate and
            // ZuschussRV are written straight into output as a side effect.
            decimal beitrag_Rente = 0;
            decimal beitrag_RenteAusland = 0;

            decimal grenze = input.getBBGGKV();
            decimal summeRente = input.getRente() + input.getRenteAusland();
            //Für Rentenversicherungsträger gilt nur ermäßigter Beitrag
            decimal ermaessigterBeitragssatz = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2;
            output.setBeitragssatzRenteAusland(ermaessigterBeitragssatz);

            if (summeRente > grenze)
            {
                if(input.getRenteAusland() > 0)
                {
                    if(input.getRente() > 0)
                    {
                        // When both kinds are present, the ceiling is split in proportion to the
                        // two pensions. For example, 3000 domestic and 2000 foreign with a ceiling
                        // of 4350 gives shares of 0.6 and 0.4, so the bases are 2610 and 1740.
                        decimal anteilRente = input.getRente() / summeRente;
                        decimal anteilRenteAusland = input.getRenteAusland() / summeRente;

                        // The domestic pension carries the employer rate as ZuschussRV, and the
                        // employee rate plus the full Zusatzbeitrag as the member's own
                        // contribution.
                        output.setZuschussRV(MathUtilsJN.roundDefault(anteilRente * grenze * kernparameter.getBeitragssatzGKV_AG()));

                        beitrag_Rente = MathUtilsJN.roundDefault(anteilRente * grenze * kernparameter.getBeitragssatzGKV_AN());
                        beitrag_Rente += MathUtilsJN.roundDefault(anteilRente * grenze * input.getZusatzBeitrag());

                        beitrag_RenteAusland = MathUtilsJN.roundDefault(anteilRenteAusland * grenze * ermaessigterBeitragssatz);
                    } else
                    {
                        // With only a foreign pension above the ceiling, ZuschussRV is not written
                        // in this call.
                        beitrag_RenteAusland = MathUtilsJN.roundDefault(grenze * ermaessigterBeitragssatz);
                    }
                } else
                {
                    output.setZuschussRV(MathUtilsJN.roundDefault(grenze * kernparameter.getBeitragssatzGKV_AG()));

                    beitrag_Rente = MathUtilsJN.roundDefault(grenze * kernparameter.getBeitragssatzGKV_AN());
                    beitrag_Rente += MathUtilsJN.roundDefault(grenze * input.getZusatzBeitrag());
                }
            }
            else
            {
                // Below the ceiling, each pension is charged in full, with no proportional split.
                output.setZuschussRV(MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG()));

                beitrag_Rente = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AN());
                beitrag_Rente += MathUtilsJN.roundDefault(input.getRente() * input.getZusatzBeitrag());

                beitrag_RenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * ermaessigterBeitragssatz);
            }

            //Ausgabe.
            retOutput.setBeitragRente(beitrag_Rente);
            retOutput.setBeitragRenteAusland(beitrag_RenteAusland);

            return retOutput;
        }

        /// Berechnet die GKV- und PV-Beiträge auf Versorgungsbezüge und LAK.
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff)
        {
            // diff is the part of the ceiling still free for VBEZ and LAK. LAK uses half the
            // general rate plus the full Zusatzbeitrag, while VBEZ uses the full general rate.
            InternalOutput retOutput = new InternalOutput();
            decimal beitrag_VBEZ = 0;
            decimal beitrag_LAK = 0;

            //Für LAK gilt der halbe Beitragssatz
            decimal ermaessigterBeitragssatz = kernparameter.getBeitragssatzGKV() / 2;
            output.setBeitragssatzLAK(ermaessigterBeitragssatz + input.getZusatzBeitrag());

            if (summeVBEZ > diff)
            {
                if(input.getLAK() > 0)
                {
                    if(input.getVBEZ() > 0)
                    {
                        // Above diff, diff is split by the shares of VBEZ and LAK. For example,
                        // VBEZ 600 and LAK 200 with diff 400 gives bases of 300 and 100.
                        decimal anteilVBEZ = input.getVBEZ() / summeVBEZ;
                        decimal anteilLAK = input.getLAK() / summeVBEZ;

                        beitrag_VBEZ = MathUtilsJN.roundDefault(anteilVBEZ * diff * kernparameter.getBeitragssatzGKV());
                        beitrag_VBEZ += MathUtilsJN.roundDefault(anteilVBEZ * diff * input.getZusatzBeitrag());

                        beitrag_LAK = MathUtilsJN.roundDefault(anteilLAK * diff * ermaessigterBeitragssatz);
                        beitrag_LAK += MathUtilsJN.roundDefault(anteilLAK * diff * input.getZusatzBeitrag());
                    } else
                    {
                        beitrag_LAK = MathUtilsJN.roundDefault(diff * ermaessigterBeitragssatz);
                        beitrag_LAK += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                    }
                } else
                {
                    beitrag_VBEZ = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
                    beitrag_VBEZ += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                }
            }
            else
            {
                // When both fit within diff, each is charged on its full amount.
                beitrag_VBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter.getBeitragssatzGKV());
                beitrag_VBEZ += MathUtilsJN.roundDefault(input.getVBEZ() * input.getZusatzBeitrag());

                beitrag_LAK = MathUtilsJN.roundDefault(input.getLAK() * ermaessigterBeitragssatz);
                beitrag_LAK += MathUtilsJN.roundDefault(input.getLAK() * input.getZusatzBeitrag());
            }

            //Ausgabe
            retOutput.setBeitragVBEZ(beitrag_VBEZ);
            retOutput.setBeitragLAK(beitrag_LAK);

            return retOutput;
        }

        /// Eingaben prüfen.
        private Boolean validateInput()
        {
            // A negative gross stops the computation with an exception before any output is
            // written.
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
