/*
 * Computes PV contributions for one insured person and writes amounts, rates and assessed gross
 * values into the shared output object inherited with input and kernparameter. calculate validates
 * the input and dispatches on the insurance status. FREIWILLIG dispatches again on Berufsgruppe to
 * the KVS/KVSF, RENTNER or general rule, and the KVDR statuses have their own path. Most rules
 * charge income sources in a fixed order, each only up to the room still left under BBGGKV, and
 * round every partial product on its own. berechneBeitraegeRente and berechneBeitraegeVBEZ supply
 * the pension and VBEZ/LAK parts for several paths and also write their combined rates into
 * output.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016 {
    public class CalculatorPV : BaseCalculatorGKVPV2016<IInputGKVPV> {
        public CalculatorPV(IInputGKVPV input, IOutputGKVPV output) : base(input, output) {}


        /// <summary>
        /// validateInput throws on negative gross, so the if never skips; after that the matching
        /// status case writes the results. FREI and a PFLICHT case with zero gross both set every
        /// amount and rate to zero.
        /// </summary>
        public void calculate() {
            if (validateInput()) {
                VersicherungsstatusGKVPV versicherungsstatus = input.getVersicherungsstatus();

                switch (versicherungsstatus) {
                    case VersicherungsstatusGKVPV.FREI:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;

                    case VersicherungsstatusGKVPV.FREIWILLIG:
                        // For FREIWILLIG only BruttoAN is set here, as the unmodified SV gross;
                        // berechneFreiwillig decides everything else.
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;

                    case VersicherungsstatusGKVPV.PFLICHT:
                        if (input.getSVBrutto() == 0) {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                        }
                        else {
                            // Azubi pay is taken as is, while other members get the
                            // Gleitzone-adjusted value from SV_Tools as employee gross; BruttoAG
                            // below is always the full SV gross.
                            if (input.isIstAzubi()) {
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else {
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }

                            output.setBruttoAG(input.getSVBrutto());
                            berechnePflichtversichert(true);
                        }

                        break;

                    // KVDR1 and KVDR2 share one path; the SV gross is reported unchanged as
                    // BruttoAN before berechneKVDR combines pension, VBEZ/LAK and wage parts.
                    case VersicherungsstatusGKVPV.KVDR1:
                    case VersicherungsstatusGKVPV.KVDR2:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                }
            }
        }


        /// <summary>
        /// A preset contribution wins outright; otherwise Berufsgruppe selects the rule, and a
        /// missing Berufsgruppe or any group not listed falls to berechneFreiwilligAllgemein.
        /// </summary>
        private void berechneFreiwillig() {
            // The preset amount becomes both BeitragAN and BeitragGesamt and the method returns
            // early, so BeitragAG and both rates are not written on this path.
            if (input.isIstBeitragsvorgabe()) {
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
                return;
            }

            InternalOutput erg;
            Berufsgruppe? berufsgruppe = input.getBerufsgruppe();

            if (berufsgruppe.HasValue) {
                switch (berufsgruppe.Value) {
                    case Berufsgruppe.KVS:
                    case Berufsgruppe.KVSF:
                        berechneSelbstaendig();
                        break;

                    case Berufsgruppe.FREIWILLIG_MIT_ANSPRUCH:
                    case Berufsgruppe.FREIWILLIG_MIT_ANSPRUCH_URLAUB:
                        // These two groups reuse the inherited berechneDefault with flags true and
                        // false and copy its five results field by field into output.
                        erg = berechneDefault(true, false);
                        output.setBeitragAN(erg.getBeitragAN());
                        output.setBeitragAG(erg.getBeitragAG());
                        output.setBeitragGesamt(erg.getBeitragGesamt());
                        output.setBeitragssatzAN(erg.getBeitragssatzAN());
                        output.setBeitragssatzAG(erg.getBeitragssatzAG());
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


        /// <summary>
        /// For RENTNER every income is charged at the combined AN plus AG rate and booked as
        /// BeitragAN, while BeitragAG and BeitragssatzAG end as zero. With positive gross all
        /// incomes are summed against BBGGKV; otherwise pensions, VBEZ/LAK, Arbeitseinkommen and
        /// Sonstige fill the remaining room in that order and a minimum contribution is added.
        /// </summary>
        private void berechneFreiwilligRentner() {
            InternalOutput erg1 = new InternalOutput();
            InternalOutput erg2 = new InternalOutput();
            InternalOutput erg3 = new InternalOutput();
            decimal beitSonstige = 0;
            decimal beitArbeitseinkommen = 0;
            // Both shares are combined because the whole contribution is booked as BeitragAN at
            // the end.
            decimal bsPflege = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) +
                               SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            // mbg is only assigned on the non-positive gross path; with positive gross it stays 0
            // in the final sum.
            decimal mbg = 0;

            if (input.getSVBrutto() > 0) {
                //Falls das Brutto größer als 0 ist...
                decimal summeRente = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK()
                                     + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();

                // Total income above the cap: the Rente part is charged on the full cap,
                // RenteAusland on at most the cap, and VBEZ/LAK only on whatever room the foreign
                // pension and the gross leave.
                if (summeRente > input.getBBGGKV()) {
                    decimal beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * bsPflege);

                    if (input.isPflegezuschlag()) {
                        beitragRente += MathUtilsJN.roundDefault(input.getBBGGKV() *
                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }

                    erg1.setBeitragRente(beitragRente);

                    // When the foreign pension alone exceeds the cap it is charged on BBGGKV and
                    // erg3 is never assigned on this branch.
                    if (input.getRenteAusland() > input.getBBGGKV()) {
                        erg1.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * bsPflege));//Wohl Schreibfehler im Gesetzestext

                        if (input.isPflegezuschlag()) {
                            erg1.setBeitragRenteAusland(erg1.getBeitragRenteAusland() +
                                                        MathUtilsJN.roundDefault(input.getBBGGKV() *
                                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos()));
                        }
                    }
                    else {
                        erg1.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * bsPflege));

                        if (input.isPflegezuschlag()) {
                            erg1.setBeitragRenteAusland(erg1.getBeitragRenteAusland() +
                                                        MathUtilsJN.roundDefault(input.getRenteAusland() *
                                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos()));
                        }

                        // The room left under the cap after the foreign pension. The gross pay is
                        // then capped at that value.
                        decimal diff = input.getBBGGKV() - input.getRenteAusland();

                        if (input.getSVBrutto() > diff) {
                            erg2.setBeitragAN(MathUtilsJN.roundDefault(diff * bsPflege));

                            if (input.isPflegezuschlag()) {
                                erg2.setBeitragAN(erg2.getBeitragAN() + MathUtilsJN.roundDefault(diff *
                                    kernparameter.getBeitragssatzPVZusatzkinderlos()));
                            }
                        }
                        else {
                            erg2.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * bsPflege));

                            if (input.isPflegezuschlag()) {
                                erg2.setBeitragAN(erg2.getBeitragAN() + MathUtilsJN.roundDefault(input.getSVBrutto() *
                                    kernparameter.getBeitragssatzPVZusatzkinderlos()));
                            }

                            // When the gross fits, it is taken off the room and VBEZ plus LAK are
                            // charged on what remains; example: cap 4000, foreign pension 1500,
                            // gross 1000 leave 1500 for VBEZ/LAK.
                            diff -= input.getSVBrutto();
                            decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                            erg3 = berechneBeitraegeVBEZ(summeVBEZ, diff);
                        }
                    }
                }
                else {
                    // Under the cap every income fits and is charged in full.
                    erg1 = berechneBeitraegeRente();
                    erg3 = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
                    // Gross and Arbeitseinkommen are added before a single rounding, while
                    // Sonstige is rounded on its own.
                    beitArbeitseinkommen = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * bsPflege);
                    beitSonstige = MathUtilsJN.roundDefault(input.getSonstige() * bsPflege);

                    if (input.isPflegezuschlag()) {
                        beitArbeitseinkommen += MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) *
                                                                         kernparameter.getBeitragssatzPVZusatzkinderlos());
                        beitSonstige += MathUtilsJN.roundDefault(input.getSonstige() *
                                                                  kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else {//Falls Brutto nicht größer als 0 ist...
                // Without positive gross only Rente and RenteAusland count first; their
                // contribution is applied even above the cap, because berechneBeitraegeRente
                // scales them to BBGGKV itself.
                decimal summeRente = input.getRente() + input.getRenteAusland();
                erg1 = berechneBeitraegeRente();

                // Later sources only get room if the pensions fit; each step charges the smaller
                // of source and room, then subtracts the source, so an overflowing source ends the
                // chain. Example: cap 4000, pensions 2500, VBEZ/LAK 1000, Arbeitseinkommen 800
                // leave room 1500, then 500, so Arbeitseinkommen is charged on 500 and Sonstige
                // adds nothing.
                if (summeRente <= input.getBBGGKV()) {
                    decimal diff = input.getBBGGKV() - summeRente;
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    erg3 = berechneBeitraegeVBEZ(summeVBEZ, diff);

                    if (summeVBEZ <= diff) {
                        diff -= summeVBEZ;

                        if (input.getArbeitseinkommen() > diff) {
                            beitArbeitseinkommen = MathUtilsJN.roundDefault(diff * bsPflege);

                            if (input.isPflegezuschlag()) {
                                beitArbeitseinkommen += MathUtilsJN.roundDefault(diff *
                                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                        }
                        else {
                            beitArbeitseinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * bsPflege);

                            if (input.isPflegezuschlag()) {
                                beitArbeitseinkommen += MathUtilsJN.roundDefault(input.getArbeitseinkommen() *
                                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }

                            diff -= input.getArbeitseinkommen();

                            if (input.getSonstige() > diff) {
                                beitSonstige = MathUtilsJN.roundDefault(diff * bsPflege);

                                if (input.isPflegezuschlag()) {
                                    beitSonstige += MathUtilsJN.roundDefault(diff *
                                                                              kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                            else {
                                beitSonstige = MathUtilsJN.roundDefault(input.getSonstige() * bsPflege);

                                if (input.isPflegezuschlag()) {
                                    beitSonstige += MathUtilsJN.roundDefault(input.getSonstige() *
                                                                              kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                        }
                    }
                }

                // The minimum contribution uses the combined rate plus
                // BeitragssatzPVZusatzkinderlos when isPflegezuschlag is set, and
                // SV_Tools.getBeitragMBG derives it from MBG_GKVAllgemein and the input.
                decimal tmpBsPflege = bsPflege;

                if (input.isPflegezuschlag()) {
                    tmpBsPflege += kernparameter.getBeitragssatzPVZusatzkinderlos();
                }

                mbg = SV_Tools.getBeitragMBG(tmpBsPflege, kernparameter.getMBG_GKVAllgemein(), input);
            }

            // The total adds already rounded parts, so no further rounding happens here; the
            // reported AN rate includes the surcharge only when isPflegezuschlag is set.
            decimal beitrag = beitArbeitseinkommen + erg1.getBeitragRente() + erg1.getBeitragRenteAusland() +
                              erg3.getBeitragVBEZ() + erg3.getBeitragLAK() + beitSonstige + mbg;
            if (input.isPflegezuschlag()) {
                output.setBeitragssatzAN(bsPflege + kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else {
                output.setBeitragssatzAN(bsPflege);
            }
            output.setBeitragssatzAG(0);
            output.setBeitragAN(beitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitrag);
        }


        /// <summary>
        /// For KVS and KVSF only the AN rate applies and the whole amount is booked as BeitragAN.
        /// With isIstBerechnungTatsaechlicherBeitrag the Arbeitseinkommen is clamped to MBG and
        /// BBGGKV and the other incomes fill the remaining room; otherwise the contribution is
        /// charged on the full cap.
        /// </summary>
        private void berechneSelbstaendig() {
            decimal MBG;

            // Existenzgruender use their own minimum base; either value is rounded before it
            // serves as the lower clamp.
            if (input.isIstExistenzgruender()) {
                MBG = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVExistenzgruender());
            }
            else {
                MBG = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVSelbstaendig());
            }

            decimal bsPflege = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal beitragArbeitseinkommen;
            InternalOutput erg1 = new InternalOutput();
            InternalOutput erg3 = new InternalOutput();
            decimal beitSonstige = 0;
            decimal beitArbeitseinkommen = 0;
            decimal diff;
            decimal arbeitseinkommen;

            if (input.isIstBerechnungTatsaechlicherBeitrag()) {
                // Example with MBG 1000 and BBGGKV 4000: Arbeitseinkommen 600 is assessed as 1000,
                // 4500 as 4000, and 2500 stays 2500.
                if (input.getArbeitseinkommen() < MBG) {
                    arbeitseinkommen = MBG;
                }
                else if (input.getArbeitseinkommen() > input.getBBGGKV()) {
                    arbeitseinkommen = input.getBBGGKV();
                }
                else {
                    arbeitseinkommen = input.getArbeitseinkommen();
                }

                beitragArbeitseinkommen = MathUtilsJN.roundDefault(arbeitseinkommen * bsPflege);

                if (input.isPflegezuschlag()) {
                    beitragArbeitseinkommen += MathUtilsJN.roundDefault(arbeitseinkommen *
                                                                        kernparameter.getBeitragssatzPVZusatzkinderlos());
                }

                // Room under the cap after the clamped Arbeitseinkommen; pensions come next, then
                // VBEZ/LAK, SVBrutto and Sonstige, each only if the previous source fit
                // completely.
                diff = input.getBBGGKV() - arbeitseinkommen;
                decimal summeRente = input.getRente() + input.getRenteAusland();
                // Pension contributions are included even when pensions exceed diff, because
                // berechneBeitraegeRente compares them with BBGGKV only; the room check gates just
                // the later sources.
                erg1 = berechneBeitraegeRente();

                if (summeRente <= diff) {
                    diff -= summeRente;
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    erg3 = berechneBeitraegeVBEZ(summeVBEZ, diff);

                    if (summeVBEZ <= diff) {
                        diff -= summeVBEZ;

                        // SVBrutto here takes the slot Arbeitseinkommen has in the RENTNER chain
                        // and goes into beitArbeitseinkommen, separate from
                        // beitragArbeitseinkommen above.
                        if (input.getSVBrutto() > diff) {
                            beitArbeitseinkommen = MathUtilsJN.roundDefault(diff * bsPflege);

                            if (input.isPflegezuschlag()) {
                                beitArbeitseinkommen += MathUtilsJN.roundDefault(diff *
                                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                        }
                        else {
                            beitArbeitseinkommen = MathUtilsJN.roundDefault(input.getSVBrutto() * bsPflege);

                            if (input.isPflegezuschlag()) {
                                beitArbeitseinkommen += MathUtilsJN.roundDefault(input.getSVBrutto() *
                                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }

                            diff -= input.getSVBrutto();

                            if (input.getSonstige() > diff) {
                                beitSonstige = MathUtilsJN.roundDefault(diff * bsPflege);

                                if (input.isPflegezuschlag()) {
                                    beitSonstige += MathUtilsJN.roundDefault(diff *
                                                                             kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                            else {
                                beitSonstige = MathUtilsJN.roundDefault(input.getSonstige() * bsPflege);

                                if (input.isPflegezuschlag()) {
                                    beitSonstige += MathUtilsJN.roundDefault(input.getSonstige() *
                                                                             kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                        }
                    }
                }
            }
            else {
                // Without the flag the charge is BBGGKV times the rate, and pensions, VBEZ/LAK and
                // other incomes add nothing.
                beitragArbeitseinkommen = MathUtilsJN.roundDefault(input.getBBGGKV() * bsPflege);

                if (input.isPflegezuschlag()) {
                    beitragArbeitseinkommen += MathUtilsJN.roundDefault(input.getBBGGKV() *
                                                                        kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            // beitragArbeitseinkommen (clamped Arbeitseinkommen or the cap) and
            // beitArbeitseinkommen (SVBrutto) are distinct parts and both enter the total.
            decimal beitrag = beitragArbeitseinkommen + erg1.getBeitragRente() + erg1.getBeitragRenteAusland() +
                              erg3.getBeitragVBEZ() + erg3.getBeitragLAK() +
                              beitArbeitseinkommen + beitSonstige;
            output.setBeitragAN(beitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitrag);
            if (input.isPflegezuschlag()) {
                output.setBeitragssatzAN(bsPflege + kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else {
                output.setBeitragssatzAN(bsPflege);
            }
        }


        /// <summary>
        /// General FREIWILLIG rule: SVBrutto is clamped between the rounded MBG_GKVAllgemein and
        /// BBGGKV, and Sonstige is charged only on the room left under the cap. Only the AN rate is
        /// used; the two parts are reported separately and their sum becomes BeitragAN and
        /// BeitragGesamt.
        /// </summary>
        private void berechneFreiwilligAllgemein() {
            decimal MBG;
            decimal beitArbeitseinkommen;
            decimal beitSonstige;
            decimal bsPflege = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());

            MBG = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVAllgemein());

            decimal arbeitsentgelt;

            // Example with MBG 1000 and cap 4000: gross 800 is assessed as 1000, 3000 unchanged,
            // 5000 as 4000. Raising a low gross to the MBG also shrinks the room left for
            // Sonstige.
            if (input.getSVBrutto() < MBG) {
                arbeitsentgelt = MBG;
            }
            else if (input.getSVBrutto() <= input.getBBGGKV()) {
                arbeitsentgelt = input.getSVBrutto();
            }
            else {
                arbeitsentgelt = input.getBBGGKV();
            }

            beitArbeitseinkommen = MathUtilsJN.roundDefault(arbeitsentgelt * bsPflege);

            if (input.isPflegezuschlag()) {
                beitArbeitseinkommen += MathUtilsJN.roundDefault(arbeitsentgelt *
                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
            }

            decimal diff = input.getBBGGKV() - arbeitsentgelt;

            // Example: assessed 1000 under cap 4000 leaves room 3000, so Sonstige 3500 is charged
            // on 3000 and Sonstige 2000 in full; a capped gross leaves room 0 and Sonstige adds
            // nothing.
            if (input.getSonstige() > diff) {
                beitSonstige = MathUtilsJN.roundDefault(diff * bsPflege);

                if (input.isPflegezuschlag()) {
                    beitSonstige += MathUtilsJN.roundDefault(diff *
                                                             kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            else {
                beitSonstige = MathUtilsJN.roundDefault(input.getSonstige() * bsPflege);

                if (input.isPflegezuschlag()) {
                    beitSonstige += MathUtilsJN.roundDefault(input.getSonstige() *
                                                             kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            output.setBeitragSonstige(beitSonstige);
            output.setBeitragArbeitsentgelt(beitArbeitseinkommen);

            decimal beitrag = beitArbeitseinkommen + beitSonstige;
            output.setBeitragAN(beitrag);
            output.setBeitragGesamt(beitrag);
        }


        /// <summary>
        /// Pension contributions are always computed, while the wage, VBEZ/LAK and Arbeitseinkommen
        /// parts are only added when Rente plus RenteAusland fit under BBGGKV. The employer share
        /// comes only from erg1; every other part counts as employee share.
        /// </summary>
        private void berechneKVDR() {
            InternalOutput erg1 = new InternalOutput();
            decimal beitArbeitseinkommen = 0;
            decimal summeRente = input.getRente() + input.getRenteAusland();
            InternalOutput erg2 = berechneBeitraegeRente();
            InternalOutput erg3 = new InternalOutput();

            if (summeRente <= input.getBBGGKV()) {
                // With positive gross the inherited berechneArbeitnehmer supplies the wage part
                // and both rates; otherwise the AN rate reported is the combined AN plus AG rate,
                // plus the surcharge when isPflegezuschlag is set, and the AG rate is 0.
                if (input.getSVBrutto() > 0) {
                    erg1 = berechneArbeitnehmer(true, true);
                    output.setBeitragssatzAN(erg1.getBeitragssatzAN());
                    output.setBeitragssatzAG(erg1.getBeitragssatzAG());
                }
                else {
                    erg1.setBeitragAG(0);

                    if (input.isPflegezuschlag()) {
                        output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(),
                                                     input.getBundesland()) +
                                                 SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(),
                                                     input.getBundesland()) +
                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else {
                        output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(),
                            input.getBundesland()) +
                        SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                    }

                    output.setBeitragssatzAG(0);
                }

                // This can become negative if gross pay plus pensions exceed the cap. The VBEZ
                // helper then gets a room of zero.
                decimal diff = input.getBBGGKV() - input.getSVBrutto() - summeRente;
                decimal summeVBEZ = input.getVBEZ() + input.getLAK();
                // VBEZ, LAK and Arbeitseinkommen are charged only when their sum exceeds one
                // twentieth of Bezugsgroesse_GKVPV_West; example: a value of 3000 gives a limit of
                // 150, so a sum of exactly 150 adds nothing.
                decimal summeAEK_VBEZ_LAK = summeVBEZ + input.getArbeitseinkommen();

                //Prueft ob zweites Kriterium für Beitragsbemessung vorliegt...
                if (summeAEK_VBEZ_LAK > kernparameter.getBezugsgroesse_GKVPV_West() / 20) {
                    erg3 = berechneBeitraegeVBEZ(summeVBEZ, Math.Max(0m, diff));

                    // Arbeitseinkommen is only considered when VBEZ and LAK fit completely;
                    // berechneKVDRTeil3 recomputes the same room itself from the inputs.
                    if (summeVBEZ <= diff) {
                        beitArbeitseinkommen = berechneKVDRTeil3(summeRente, summeVBEZ);
                    }
                }
            }

            // Each part is written to output alongside the totals below.
            output.setBeitragRente(erg2.getBeitragRente());
            output.setBeitragRenteAusland(erg2.getBeitragRenteAusland());
            output.setBeitragVBEZ(erg3.getBeitragVBEZ());
            output.setBeitragLAK(erg3.getBeitragLAK());
            output.setBeitragArbeitseinkommen(beitArbeitseinkommen);

            // BeitragAN sums all employee parts, and BeitragGesamt adds erg1's employer share on
            // top.
            decimal beitrag = erg1.getBeitragAN() + erg2.getBeitragRente() + erg2.getBeitragRenteAusland() +
                              erg3.getBeitragVBEZ() + erg3.getBeitragLAK() +
                              beitArbeitseinkommen;
            output.setBeitragAN(beitrag);
            output.setBeitragAG(erg1.getBeitragAG());
            output.setBeitragGesamt(beitrag + erg1.getBeitragAG());
        }


        /// <summary>
        /// Returns the KVDR Arbeitseinkommen contribution at the combined rate, capped at the room
        /// left after pensions, VBEZ/LAK and SVBrutto; example: cap 4000, pensions 2000, VBEZ 500,
        /// gross 1000 leave 500, so Arbeitseinkommen 800 is charged on 500. Its caller only calls
        /// it when VBEZ/LAK fit, so this room is not negative.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ) {
            decimal beitArbeitseinkommen = 0;

            decimal diff = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();
            decimal bsPflege = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()) +
                               SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            if (input.getArbeitseinkommen() > diff) {
                beitArbeitseinkommen = MathUtilsJN.roundDefault(diff * bsPflege);

                if (input.isPflegezuschlag()) {
                    beitArbeitseinkommen += MathUtilsJN.roundDefault(diff *
                                                                     kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            else {
                beitArbeitseinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * bsPflege);

                if (input.isPflegezuschlag()) {
                    beitArbeitseinkommen += MathUtilsJN.roundDefault(input.getArbeitseinkommen() *
                                                                     kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            return beitArbeitseinkommen;
        }


        /// <summary>
        /// Charges Rente and RenteAusland at the AN and AG rates plus the optional surcharge,
        /// rounding each product on its own. Above BBGGKV the cap is split in proportion to the two
        /// pensions; otherwise both are charged in full.
        /// </summary>
        private InternalOutput berechneBeitraegeRente() {
            InternalOutput erg = new InternalOutput();
            decimal beitRente = 0;
            decimal beitRenteAusland = 0;
            decimal summeRente = input.getRente() + input.getRenteAusland();
            decimal bsPflege = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal bsPflege2 = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            // The combined rate is written as a side effect on every call, whatever the branch.
            output.setBeitragssatzRenteAusland(bsPflege + bsPflege2);//Kann bei Beitragsanteil-Berechnung anfallen

            if (summeRente > input.getBBGGKV()) {
                if (input.getRenteAusland() > 0) {
                    if (input.getRente() > 0) {
                        // Example: Rente 3000, RenteAusland 1000, cap 3600 give shares 0.75 and
                        // 0.25 and bases 2700 and 900. Because each rate part is rounded
                        // separately, the sum can differ by a cent from rounding the total.
                        decimal anteilRente = input.getRente() / summeRente;
                        decimal anteilRenteAusland = input.getRenteAusland() / summeRente;
                        beitRente = MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() * bsPflege);
                        beitRente += MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() * bsPflege2);
                        beitRenteAusland = MathUtilsJN.roundDefault(anteilRenteAusland * input.getBBGGKV() * bsPflege);
                        beitRenteAusland += MathUtilsJN.roundDefault(anteilRenteAusland * input.getBBGGKV() * bsPflege2);
                        if (input.isPflegezuschlag()) {
                            beitRente += MathUtilsJN.roundDefault(anteilRente * input.getBBGGKV() *
                                                                  kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitRenteAusland += MathUtilsJN.roundDefault(anteilRenteAusland * input.getBBGGKV() *
                                                                         kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                    else {
                        // Only a foreign pension above the cap: it alone is charged on BBGGKV and
                        // beitRente stays 0.
                        beitRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * bsPflege);
                        beitRenteAusland += MathUtilsJN.roundDefault(input.getBBGGKV() * bsPflege2);
                        if (input.isPflegezuschlag()) {
                            beitRenteAusland += MathUtilsJN.roundDefault(input.getBBGGKV() *
                                                                         kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                }
                else {
                    beitRente = MathUtilsJN.roundDefault(input.getBBGGKV() * bsPflege);
                    beitRente += MathUtilsJN.roundDefault(input.getBBGGKV() * bsPflege2);
                    if (input.isPflegezuschlag()) {
                        beitRente += MathUtilsJN.roundDefault(input.getBBGGKV() *
                                                              kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else {
                beitRente = MathUtilsJN.roundDefault(input.getRente() * bsPflege);
                beitRente += MathUtilsJN.roundDefault(input.getRente() * bsPflege2);
                beitRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * bsPflege);
                beitRenteAusland += MathUtilsJN.roundDefault(input.getRenteAusland() * bsPflege2);
                if (input.isPflegezuschlag()) {
                    beitRente += MathUtilsJN.roundDefault(input.getRente() *
                                                          kernparameter.getBeitragssatzPVZusatzkinderlos());
                    beitRenteAusland += MathUtilsJN.roundDefault(input.getRenteAusland() *
                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            erg.setBeitragRente(beitRente);
            erg.setBeitragRenteAusland(beitRenteAusland);

            return erg;
        }


        /// <summary>
        /// Charges VBEZ and LAK on at most diff, the room the caller has left under the cap, at AN
        /// plus AG rates plus the optional surcharge. If their sum exceeds diff the room is split
        /// in proportion to the two amounts; a diff of zero yields zero for both.
        /// </summary>
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff) {
            InternalOutput erg = new InternalOutput();
            decimal beitVBEZ = 0;
            decimal beitLAK = 0;
            decimal bsPflege = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            decimal bsPflege2 = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            output.setBeitragssatzLAK(bsPflege2 + bsPflege);//Kann bei Beitragsanteil-Berechnung anfallen

            if (summeVBEZ > diff) {
                if (input.getLAK() > 0) {
                    if (input.getVBEZ() > 0) {
                        // Example: VBEZ 600, LAK 200, room 400 give shares 0.75 and 0.25 and bases
                        // 300 and 100; a sole VBEZ or LAK takes the whole room.
                        decimal anteilVBEZ = input.getVBEZ() / summeVBEZ;
                        decimal anteilLAK = input.getLAK() / summeVBEZ;
                        beitVBEZ = MathUtilsJN.roundDefault(anteilVBEZ * diff * bsPflege);
                        beitVBEZ += MathUtilsJN.roundDefault(anteilVBEZ * diff * bsPflege2);
                        beitLAK = MathUtilsJN.roundDefault(anteilLAK * diff * bsPflege);
                        beitLAK += MathUtilsJN.roundDefault(anteilLAK * diff * bsPflege2);
                        if (input.isPflegezuschlag()) {
                            beitVBEZ += MathUtilsJN.roundDefault(anteilVBEZ * diff *
                                                                 kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitLAK += MathUtilsJN.roundDefault(anteilLAK * diff *
                                                                kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                    else {
                        beitLAK = MathUtilsJN.roundDefault(diff * bsPflege);
                        beitLAK += MathUtilsJN.roundDefault(diff * bsPflege2);
                        if (input.isPflegezuschlag()) {
                            beitLAK += MathUtilsJN.roundDefault(diff *
                                                                kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                }
                else {
                    beitVBEZ = MathUtilsJN.roundDefault(diff * bsPflege);
                    beitVBEZ += MathUtilsJN.roundDefault(diff * bsPflege2);
                    if (input.isPflegezuschlag()) {
                        beitVBEZ += MathUtilsJN.roundDefault(diff *
                                                             kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else {
                beitVBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * bsPflege);
                beitVBEZ += MathUtilsJN.roundDefault(input.getVBEZ() * bsPflege2);
                beitLAK = MathUtilsJN.roundDefault(input.getLAK() * bsPflege);
                beitLAK += MathUtilsJN.roundDefault(input.getLAK() * bsPflege2);
                if (input.isPflegezuschlag()) {
                    beitVBEZ += MathUtilsJN.roundDefault(input.getVBEZ() *
                                                         kernparameter.getBeitragssatzPVZusatzkinderlos());
                    beitLAK += MathUtilsJN.roundDefault(input.getLAK() *
                                                        kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            erg.setBeitragVBEZ(beitVBEZ);
            erg.setBeitragLAK(beitLAK);
            return erg;
        }


        /// <summary>
        /// A negative SVBrutto throws; otherwise the result is always true.
        /// </summary>
        private bool validateInput() {
            if (input.getSVBrutto() < 0) 
                throw new Exception("SVBrutto < 0");
            return true;
        }
    }
}
