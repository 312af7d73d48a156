/*
 * Computes 2019 statutory health-insurance contributions from an IInputGKVPV and writes them to an
 * IOutputGKVPV, using the input, output and kernparameter fields of the generic base class.
 * calculate rejects a negative SVBrutto and then picks a path by Versicherungsstatus: voluntary
 * members are charged by preset amount or by Berufsgruppe, compulsory and Gleitzone members go
 * through the inherited berechnePflichtversichert, and both pension statuses go through
 * berechneKVDR. Most paths charge one income kind after another against the ceiling from getBBGGKV
 * and shrink the remaining room as each kind is charged. The shared helpers berechneBeitraegeRente
 * and berechneBeitraegeVBEZ split a capped amount between two income kinds by their shares, and
 * they also write rate fields to output as a side effect.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    /// <summary>
    /// The base class supplies berechnePflichtversichert, berechneDefault and berechneArbeitnehmer,
    /// which are called below but not defined in this class.
    /// </summary>
    public class CalculatorGKV : BaseCalculatorGKVPV2019<IInputGKVPV> {
        public CalculatorGKV(IInputGKVPV input, IOutputGKVPV output)
            : base(input, output) {
        }

        /// <summary>
        /// validateInput throws on a negative SVBrutto rather than returning false, so the switch
        /// runs only for SVBrutto &gt;= 0. Any status not listed falls to default and leaves output
        /// untouched.
        /// </summary>
        public void calculate() {
            if (validateInput()) {
                switch (input.getVersicherungsstatus()) {
                    // A voluntary member carries the whole contribution.
                    case VersicherungsstatusGKVPV.FREIWILLIG:
                        // BruttoAN is the full SVBrutto here, with no Gleitzone reduction.
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;

                    case VersicherungsstatusGKVPV.Pflichtmitglied:
                    case VersicherungsstatusGKVPV.Gleitzone:
                        // An SVBrutto of exactly zero sets every amount and rate to zero and skips
                        // the compulsory calculation; BruttoAN and BruttoAG are not written on
                        // this path.
                        if (input.getSVBrutto() == 0m) {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                        }
                        else {
                            // Azubis are charged on their actual SVBrutto, and everyone else on
                            // the reduced base from SV_Tools.getGleitzonenEntgelt. BruttoAG stays
                            // the unreduced SVBrutto in both cases.
                            if (input.isIstAzubi()) {
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else {
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }

                            output.setBruttoAG(input.getSVBrutto());
                            berechnePflichtversichert(false);
                        }

                        break;

                    // Both pension statuses use the same calculation on the full SVBrutto.
                    case VersicherungsstatusGKVPV.Femdrente:
                    case VersicherungsstatusGKVPV.Rentner:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                    default:
                        break;
                }
            }
        }

        private void berechneFreiwillig() {
            // A preset contribution from getBeitragVorgegeben replaces any calculation and is
            // booked wholly as the employee contribution; BeitragAG and the rates are not written.
            if (input.isIstBeitragsvorgabe()) {
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
            }
            else {
                // Studierende and Selbstaendige share berechneSelbstaendig, RentnerGKV uses the
                // pension-aware method, and every other group uses the general voluntary method.
                switch (input.getBerufsgruppe()) {
                    case Berufsgruppe.Studierende:
                    case Berufsgruppe.Selbstaendige:
                        berechneSelbstaendig();
                        break;

                    case Berufsgruppe.Praktikanten:
                    case Berufsgruppe.RehaTrainees:
                        // Praktikanten and RehaTrainees use the inherited default calculation, and
                        // its five values are copied to output one by one.
                        InternalOutput d = berechneDefault(false, false);
                        output.setBeitragAN(d.getBeitragAN());
                        output.setBeitragAG(d.getBeitragAG());
                        output.setBeitragGesamt(d.getBeitragGesamt());
                        output.setBeitragssatzAN(d.getBeitragssatzAN());
                        output.setBeitragssatzAG(d.getBeitragssatzAG());
                        break;

                    case Berufsgruppe.RentnerGKV:
                        berechneFreiwilligRentner();
                        break;
                    default:
                        berechneFreiwilligAllgemein();
                        break;
                }
            }
        }

        /// <summary>
        /// Charges a voluntary pensioner on pension, foreign pension, VBEZ, LAK, Arbeitseinkommen,
        /// SVBrutto and Sonstige, then adds an MBG-based amount and books the total wholly as the
        /// employee contribution. The three InternalOutput objects start empty, so any part that a
        /// branch does not fill adds zero to the final sum.
        /// </summary>
        private void berechneFreiwilligRentner() {
            var bRente = new InternalOutput();
            var bLAK = new InternalOutput();
            var bAN = new InternalOutput();
            decimal PVMBGBeitragAG = 0;
            decimal PVMBGBeitragAN = 0;
            decimal beitragssatzPVMBG;

            // When SVBrutto > 0, the sum of all seven incomes is compared with the ceiling. When
            // SVBrutto is zero, the pensions are charged first and the rest gets whatever room
            // they leave.
            if (input.getSVBrutto() > 0) {
                decimal SUMME = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();
                // Above the ceiling, the pension part is charged on the full ceiling at the
                // general rate plus Zusatzbeitrag, and the same amount is also reported as
                // ZuschussRV.
                if (SUMME > input.getBBGGKV()) {
                    decimal kVBeitragZuschussRente = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV()) + MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
                    bRente.setBeitragRente(kVBeitragZuschussRente);
                    output.setZuschussRV(kVBeitragZuschussRente);

                    // The foreign pension rate is half of the general rate plus Zusatzbeitrag.
                    // Example: 14.6% and 0.9% give 7.75%.
                    var beitragssatzGKVAuslandsrente = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2.0m;
                    output.setBeitragssatzRenteAusland(beitragssatzGKVAuslandsrente);

                    // A foreign pension above the ceiling is charged on the ceiling alone, and bAN
                    // and bLAK stay empty.
                    if (input.getRenteAusland() > input.getBBGGKV()) {
                        bRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzGKVAuslandsrente));
                    }
                    else {
                        bRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzGKVAuslandsrente));

                        // Room left under the ceiling after the foreign pension. Example: ceiling
                        // 4537.50 and foreign pension 500 give 4037.50.
                        decimal bemessungsgrenzeDifferenz2 = input.getBBGGKV() - input.getRenteAusland();

                        // SVBrutto is charged only up to the room that is left. If it fits, the
                        // rest of the room goes to LAK plus VBEZ.
                        if (input.getSVBrutto() > bemessungsgrenzeDifferenz2) {
                            bAN.setBeitragAN(MathUtilsJN.roundDefault(bemessungsgrenzeDifferenz2 * kernparameter.getBeitragssatzGKV()));
                            bAN.setBeitragAN(bAN.getBeitragAN() + MathUtilsJN.roundDefault(bemessungsgrenzeDifferenz2 * input.getZusatzBeitrag()));
                        }
                        else {
                            bAN.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV()));
                            bAN.setBeitragAN(bAN.getBeitragAN() + MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag()));

                            // Example: 4037.50 of room minus an SVBrutto of 2000 leaves 2037.50
                            // for LAK plus VBEZ.
                            bemessungsgrenzeDifferenz2 -= input.getSVBrutto();
                            decimal summeVBEZLAK = input.getLAK() + input.getVBEZ();

                            bLAK = berechneBeitraegeVBEZ(summeVBEZLAK, bemessungsgrenzeDifferenz2);
                        }
                    }
                }
                else {
                    // Under the ceiling every income fits and is charged in full.
                    bRente = berechneBeitraegeRente();
                    // berechneBeitraegeVBEZ gets the whole ceiling as room here. SVBrutto and
                    // Arbeitseinkommen are charged at the general rate and Sonstige at the reduced
                    // rate, each plus Zusatzbeitrag.
                    bLAK = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
                    PVMBGBeitragAN = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzGKV());
                    PVMBGBeitragAN += MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * input.getZusatzBeitrag());
                    PVMBGBeitragAG = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                    PVMBGBeitragAG += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                }
            }
            else {
                // berechneBeitraegeRente caps the pensions itself. If the pensions exceed the
                // ceiling, no other income is charged on this path.
                decimal summeRenteAusland = input.getRente() + input.getRenteAusland();
                bRente = berechneBeitraegeRente();

                if (summeRenteAusland <= input.getBBGGKV()) {
                    decimal bemessungsgrenzeDifferenz = input.getBBGGKV() - summeRenteAusland;
                    decimal summeVBEZLAK = input.getLAK() + input.getVBEZ();

                    // LAK and VBEZ are charged within the room left after pensions. Only if they
                    // fit completely is the rest offered to Arbeitseinkommen and then to Sonstige.
                    bLAK = berechneBeitraegeVBEZ(summeVBEZLAK, bemessungsgrenzeDifferenz);

                    if (summeVBEZLAK <= bemessungsgrenzeDifferenz) {
                        bemessungsgrenzeDifferenz = bemessungsgrenzeDifferenz - summeVBEZLAK;

                        // Arbeitseinkommen above the room is charged on the room alone. Example:
                        // with 1000 of room, an income of 1500 is charged on 1000 and Sonstige
                        // gets nothing.
                        if (input.getArbeitseinkommen() > bemessungsgrenzeDifferenz) {
                            PVMBGBeitragAN = MathUtilsJN.roundDefault(bemessungsgrenzeDifferenz * kernparameter.getBeitragssatzGKV());
                            PVMBGBeitragAN += MathUtilsJN.roundDefault(bemessungsgrenzeDifferenz * input.getZusatzBeitrag());
                        }
                        else {
                            PVMBGBeitragAN = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                            PVMBGBeitragAN += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag());

                            bemessungsgrenzeDifferenz -= input.getArbeitseinkommen();

                            // Sonstige is charged at the reduced rate, capped at the room left
                            // after Arbeitseinkommen.
                            if (input.getSonstige() > bemessungsgrenzeDifferenz) {
                                PVMBGBeitragAG = MathUtilsJN.roundDefault(bemessungsgrenzeDifferenz * kernparameter.getBeitragssatzGKVErmaessigt());
                                PVMBGBeitragAG += MathUtilsJN.roundDefault(bemessungsgrenzeDifferenz * input.getZusatzBeitrag());
                            }
                            else {
                                PVMBGBeitragAG = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                                PVMBGBeitragAG += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                            }
                        }
                    }
                }
            }
            // The MBG part is computed on every path at the reduced rate plus Zusatzbeitrag, and
            // the result of SV_Tools.getBeitragMBG is added to the total as it is.
            beitragssatzPVMBG = kernparameter.getBeitragssatzGKVErmaessigt() + input.getZusatzBeitrag();
            var PVMBGGesamtbeitrag = SV_Tools.getBeitragMBG(beitragssatzPVMBG, kernparameter.getMBG_GKVAllgemein(), input);

            var kVMBGBeitrag = PVMBGBeitragAN + bAN.getBeitragAN() + bRente.getBeitragRente() + bRente.getBeitragRenteAusland() + bLAK.getBeitragVBEZ() + bLAK.getBeitragLAK() + PVMBGBeitragAG + PVMBGGesamtbeitrag;

            // The whole amount is booked as the employee contribution, with BeitragAG set to zero.
            output.setBeitragAN(kVMBGBeitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(kVMBGBeitrag);
        }

        /// <summary>
        /// Charges Studierende and Selbstaendige, with no employer share. Existenzgruender get
        /// their own MBG floor, and the full general rate applies only with a Krankengeld claim;
        /// otherwise the reduced rate applies.
        /// </summary>
        private void berechneSelbstaendig() {
            decimal MBG_mtl;

            if (input.isIstExistenzgruender())
                MBG_mtl = kernparameter.getMBG_GKVExistenzgruender();
            else
                MBG_mtl = kernparameter.getMBG_GKVSelbstaendig();

            decimal beitragssatzGKV;
            if (input.isIstAnspruchKrankengeld())
                beitragssatzGKV = kernparameter.getBeitragssatzGKV();
            else
                beitragssatzGKV = kernparameter.getBeitragssatzGKVErmaessigt();

            var bRente = new InternalOutput();
            var bLAK = new InternalOutput();
            decimal bArbeitsentgelt;
            decimal bEntgelt = 0;
            decimal bSonstige = 0;

            // With an actual-contribution calculation, incomes are charged in the order
            // Arbeitseinkommen, pensions, LAK plus VBEZ, SVBrutto, Sonstige, each within the room
            // the previous ones left. Otherwise the full ceiling is charged as Arbeitseinkommen.
            if (input.isIstBerechnungTatsaechlicherBeitrag()) {
                decimal arbeitseinkommen;
                // Arbeitseinkommen is clamped between MBG_mtl and the ceiling. Example: with MBG
                // 1000 and ceiling 4537.50, an income of 600 gives 1000 and an income of 5000
                // gives 4537.50.
                if (input.getArbeitseinkommen() < MBG_mtl)
                    arbeitseinkommen = MBG_mtl;
                else if (input.getArbeitseinkommen() > input.getBBGGKV())
                    arbeitseinkommen = input.getBBGGKV();
                else
                    arbeitseinkommen = input.getArbeitseinkommen();

                bArbeitsentgelt = MathUtilsJN.roundDefault(arbeitseinkommen * beitragssatzGKV);
                bArbeitsentgelt += MathUtilsJN.roundDefault(arbeitseinkommen * input.getZusatzBeitrag());

                decimal bemessungsgrenzeGesamtRente = input.getBBGGKV() - arbeitseinkommen;

                decimal summeRente = input.getRente() + input.getRenteAusland();
                // Pension contributions are always computed and added here; the room check below
                // only decides whether the later incomes are charged.
                bRente = berechneBeitraegeRente();

                if (summeRente <= bemessungsgrenzeGesamtRente) {
                    bemessungsgrenzeGesamtRente -= summeRente;
                    decimal summeLAK = input.getLAK() + input.getVBEZ();

                    bLAK = berechneBeitraegeVBEZ(summeLAK, bemessungsgrenzeGesamtRente);

                    if (summeLAK <= bemessungsgrenzeGesamtRente) {
                        bemessungsgrenzeGesamtRente -= summeLAK;
                        // SVBrutto above the remaining room is charged on the room alone, and
                        // Sonstige then gets nothing.
                        if (input.getSVBrutto() > bemessungsgrenzeGesamtRente) {
                            bEntgelt = MathUtilsJN.roundDefault(bemessungsgrenzeGesamtRente * beitragssatzGKV);
                            bEntgelt += MathUtilsJN.roundDefault(bemessungsgrenzeGesamtRente * input.getZusatzBeitrag());
                        }
                        else {
                            bEntgelt = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzGKV);
                            bEntgelt += MathUtilsJN.roundDefault(input.getSVBrutto() * input.getZusatzBeitrag());

                            bemessungsgrenzeGesamtRente -= input.getSVBrutto();

                            // Sonstige is charged at the same chosen rate as Arbeitseinkommen,
                            // capped at the last remaining room.
                            if (input.getSonstige() > bemessungsgrenzeGesamtRente) {
                                bSonstige = MathUtilsJN.roundDefault(bemessungsgrenzeGesamtRente * beitragssatzGKV);
                                bSonstige += MathUtilsJN.roundDefault(bemessungsgrenzeGesamtRente * input.getZusatzBeitrag());
                            }
                            else {
                                bSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzGKV);
                                bSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
                            }
                        }
                    }
                }
            }
            else {
                // Without an actual-contribution calculation, the contribution is the rate applied
                // to the full ceiling, and bRente, bLAK, bEntgelt and bSonstige stay zero.
                bArbeitsentgelt = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzGKV);
                bArbeitsentgelt += MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag());
            }

            decimal gesamtbeitrag = bArbeitsentgelt + bRente.getBeitragRente() + bRente.getBeitragRenteAusland() + bLAK.getBeitragVBEZ() + bLAK.getBeitragLAK() + bEntgelt + bSonstige;

            output.setBeitragAN(gesamtbeitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(gesamtbeitrag);
            // Only the employee rate is written, as the chosen rate plus Zusatzbeitrag.
            output.setBeitragssatzAN(beitragssatzGKV + input.getZusatzBeitrag());
        }

        /// <summary>
        /// Charges a general voluntary member. SVBrutto, clamped between getMBG_GKVAllgemein and
        /// the ceiling, forms the base at the reduced rate plus Zusatzbeitrag, and Sonstige fills
        /// the room that is left. Both parts are written separately, and their sum becomes the
        /// employee and total contribution; BeitragAG is not set.
        /// </summary>
        private void berechneFreiwilligAllgemein() {
            decimal MBG_mtl = kernparameter.getMBG_GKVAllgemein();
            decimal beitragssatzGKV = kernparameter.getBeitragssatzGKVErmaessigt();

            decimal bemessungsgrundlageSonstige;
            // Example: with MBG 1000, an SVBrutto of 800 gives a base of 1000, and an SVBrutto of
            // 3000 gives 3000.
            if (input.getSVBrutto() < MBG_mtl)
                bemessungsgrundlageSonstige = MBG_mtl;
            else if (input.getSVBrutto() <= input.getBBGGKV())
                bemessungsgrundlageSonstige = input.getSVBrutto();
            else
                bemessungsgrundlageSonstige = input.getBBGGKV();

            var beitragArbeitsentgelt = MathUtilsJN.roundDefault(bemessungsgrundlageSonstige * beitragssatzGKV);
            beitragArbeitsentgelt += MathUtilsJN.roundDefault(bemessungsgrundlageSonstige * input.getZusatzBeitrag());

            // Example: a ceiling of 4537.50 and a base of 3000 leave 1537.50, so Sonstige of 2000
            // is charged on 1537.50 only. A base at the ceiling leaves zero room.
            decimal bemessungsgrenzeJetzt = input.getBBGGKV() - bemessungsgrundlageSonstige;

            decimal beitragSonstige;

            if (input.getSonstige() > bemessungsgrenzeJetzt) {
                beitragSonstige = MathUtilsJN.roundDefault(bemessungsgrenzeJetzt * beitragssatzGKV);
                beitragSonstige += MathUtilsJN.roundDefault(bemessungsgrenzeJetzt * input.getZusatzBeitrag());
            }
            else {
                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzGKV);
                beitragSonstige += MathUtilsJN.roundDefault(input.getSonstige() * input.getZusatzBeitrag());
            }

            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(beitragArbeitsentgelt);

            var beitragGesamt = beitragArbeitsentgelt + beitragSonstige;

            output.setBeitragAN(beitragGesamt);
            output.setBeitragGesamt(beitragGesamt);
        }

        /// <summary>
        /// Pensions are always charged. Only when they stay within the ceiling are SVBrutto
        /// (through the inherited berechneArbeitnehmer), then LAK plus VBEZ, then Arbeitseinkommen
        /// added. The employer share comes only from the SVBrutto part.
        /// </summary>
        private void berechneKVDR() {
            InternalOutput bAN = new InternalOutput();
            decimal BAEinkommen = 0;
            decimal summeRente = input.getRente() + input.getRenteAusland();
            InternalOutput bRente = berechneBeitraegeRente();

            InternalOutput bLAK = new InternalOutput();
            if (summeRente <= input.getBBGGKV()) {
                // When SVBrutto is zero, bAN stays empty, so its employee and employer parts count
                // as zero.
                if (input.getSVBrutto() > 0)
                    bAN = berechneArbeitnehmer(false, true);
                else
                    bAN.setBeitragAG(0);

                // This is the room after SVBrutto and pensions. It can be negative, which is why
                // it is clamped to zero before berechneBeitraegeVBEZ.
                decimal bemessungsgrenzeDifferenz = input.getBBGGKV() - input.getSVBrutto() - summeRente;
                decimal summeVBEZ = input.getVBEZ() + input.getLAK();
                decimal summeVBEZAE = summeVBEZ + input.getArbeitseinkommen();

                // LAK, VBEZ and Arbeitseinkommen are charged only when together they exceed a
                // twentieth of getBezugsgroesse_GKVPV_West. Example: 3000 / 20 = 150.
                if (summeVBEZAE > kernparameter.getBezugsgroesse_GKVPV_West() / 20.0m) {
                    bLAK = berechneBeitraegeVBEZ(summeVBEZ, Math.Max(0.0m, bemessungsgrenzeDifferenz));

                    // Arbeitseinkommen is charged only if LAK plus VBEZ fit fully within the room.
                    if (summeVBEZ <= bemessungsgrenzeDifferenz) {
                        BAEinkommen = berechneKVDRTeil3(summeRente, summeVBEZ);
                    }
                }
            }
            output.setBeitragRente(bRente.getBeitragRente());
            output.setBeitragRenteAusland(bRente.getBeitragRenteAusland());
            output.setBeitragVBEZ(bLAK.getBeitragVBEZ());
            output.setBeitragLAK(bLAK.getBeitragLAK());
            output.setBeitragArbeitseinkommen(BAEinkommen);

            // BeitragGesamt adds the employer share from berechneArbeitnehmer on top of the
            // employee total.
            decimal kvdrGesamtbeitrag = bAN.getBeitragAN() + bRente.getBeitragRente() + bRente.getBeitragRenteAusland() + bLAK.getBeitragVBEZ() + bLAK.getBeitragLAK() + BAEinkommen;
            output.setBeitragAN(kvdrGesamtbeitrag);
            output.setBeitragAG(bAN.getBeitragAG());
            output.setBeitragGesamt(kvdrGesamtbeitrag + bAN.getBeitragAG());
        }

        /// <summary>
        /// Charges Arbeitseinkommen at the general rate plus half the Zusatzbeitrag, within the
        /// room left after pensions, LAK plus VBEZ and SVBrutto. Example: ceiling 4537.50, pensions
        /// 2000, LAK plus VBEZ 500 and SVBrutto 1000 leave 1037.50, so an income of 1500 is charged
        /// on 1037.50.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ) {
            decimal BAEinkommen = 0;
            decimal bemessungsgrenzeDifferenz = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();

            if (input.getArbeitseinkommen() > bemessungsgrenzeDifferenz) {
                BAEinkommen = MathUtilsJN.roundDefault(bemessungsgrenzeDifferenz * kernparameter.getBeitragssatzGKV());
                BAEinkommen += MathUtilsJN.roundDefault(bemessungsgrenzeDifferenz * input.getZusatzBeitrag() / 2.0m);
            }
            else {
                BAEinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                BAEinkommen += MathUtilsJN.roundDefault(input.getArbeitseinkommen() * input.getZusatzBeitrag() / 2.0m);
            }
            return BAEinkommen;
        }

        /// <summary>
        /// Charges pensions against the full ceiling: the domestic pension at the AN rate plus half
        /// the Zusatzbeitrag, and the foreign pension at half of the general rate plus
        /// Zusatzbeitrag. As a side effect it writes the foreign-pension rate and sets ZuschussRV
        /// at the AG rate, except when only a foreign pension exceeds the ceiling.
        /// </summary>
        private InternalOutput berechneBeitraegeRente() {
            var bRente = new InternalOutput();
            decimal bAN = 0;
            decimal bAusland = 0;
            decimal summeRente = input.getRente() + input.getRenteAusland();

            var beitragssatzGKVAuslandsrente = (kernparameter.getBeitragssatzGKV() + input.getZusatzBeitrag()) / 2.0m;
            output.setBeitragssatzRenteAusland(beitragssatzGKVAuslandsrente);

            if (summeRente > input.getBBGGKV()) {
                if (input.getRenteAusland() > 0) {
                    if (input.getRente() > 0) {
                        // Over the ceiling with both pensions, the ceiling is split by each
                        // pension's share. Example: 3000 and 2000 give shares of 0.6 and 0.4, so a
                        // ceiling of 4537.50 yields bases of 2722.50 and 1815.
                        decimal quotiertRente = input.getRente() / summeRente;
                        decimal quotiertRenteAusland = input.getRenteAusland() / summeRente;

                        output.setZuschussRV(MathUtilsJN.roundDefault(quotiertRente * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
                        bAN = MathUtilsJN.roundDefault(quotiertRente * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
                        bAN += MathUtilsJN.roundDefault(quotiertRente * input.getBBGGKV() * input.getZusatzBeitrag() / 2.0m);

                        bAusland = MathUtilsJN.roundDefault(quotiertRenteAusland * input.getBBGGKV() * beitragssatzGKVAuslandsrente);
                    }
                    else {
                        // When only a foreign pension exceeds the ceiling, it is charged on the
                        // ceiling.
                        bAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzGKVAuslandsrente);
                    }
                }
                else {
                    output.setZuschussRV(MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
                    bAN = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
                    bAN += MathUtilsJN.roundDefault(input.getBBGGKV() * input.getZusatzBeitrag() / 2.0m);
                }
            }
            else {
                // Within the ceiling, each pension is charged in full.
                output.setZuschussRV(MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG()));
                bAN = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AN());
                bAN += MathUtilsJN.roundDefault(input.getRente() * input.getZusatzBeitrag() / 2.0m);

                bAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzGKVAuslandsrente);
            }

            bRente.setBeitragRente(bAN);
            bRente.setBeitragRenteAusland(bAusland);
            return bRente;
        }

        /// <summary>
        /// Charges VBEZ at the general rate plus Zusatzbeitrag and LAK at half of each, within the
        /// room diff given by the caller. summeVBEZ is the caller's LAK plus VBEZ and is the
        /// denominator of the shares. Every call also writes the combined LAK rate to output.
        /// </summary>
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff) {
            var bVBEZLAK = new InternalOutput();
            decimal bVBEZ = 0;
            decimal bLAK = 0;
            decimal beitragssatzLAK = kernparameter.getBeitragssatzGKV() / 2.0m;

            output.setBeitragssatzLAK(beitragssatzLAK + input.getZusatzBeitrag() / 2.0m);

            // When the sum exceeds diff, diff is split by share if both incomes exist, or goes
            // wholly to the one that is nonzero. Example: VBEZ 600 and LAK 400 with a diff of 500
            // give bases of 300 and 200.
            if (summeVBEZ > diff) {
                if (input.getLAK() > 0) {
                    if (input.getVBEZ() > 0) {
                        decimal quotiertVBEZ = input.getVBEZ() / summeVBEZ;
                        decimal quotiertLAK = input.getLAK() / summeVBEZ;

                        bVBEZ = MathUtilsJN.roundDefault(quotiertVBEZ * diff * kernparameter.getBeitragssatzGKV());
                        bVBEZ += MathUtilsJN.roundDefault(quotiertVBEZ * diff * input.getZusatzBeitrag());

                        bLAK = MathUtilsJN.roundDefault(quotiertLAK * diff * beitragssatzLAK);
                        bLAK += MathUtilsJN.roundDefault(quotiertLAK * diff * input.getZusatzBeitrag() / 2.0m);
                    }
                    else {
                        bLAK = MathUtilsJN.roundDefault(diff * beitragssatzLAK);
                        bLAK += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag() / 2.0m);
                    }
                }
                else {
                    bVBEZ = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
                    bVBEZ += MathUtilsJN.roundDefault(diff * input.getZusatzBeitrag());
                }
            }
            else {
                bVBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter.getBeitragssatzGKV());
                bVBEZ += MathUtilsJN.roundDefault(input.getVBEZ() * input.getZusatzBeitrag());

                bLAK = MathUtilsJN.roundDefault(input.getLAK() * beitragssatzLAK);
                bLAK += MathUtilsJN.roundDefault(input.getLAK() * input.getZusatzBeitrag() / 2.0m);
            }

            bVBEZLAK.setBeitragVBEZ(bVBEZ);
            bVBEZLAK.setBeitragLAK(bLAK);
            return bVBEZLAK;
        }

        /// <summary>
        /// Only a negative SVBrutto is rejected, and it is rejected by throwing; the method never
        /// returns false.
        /// </summary>
        private bool validateInput() {
            if (input.getSVBrutto() < 0) {
                throw new System.Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
