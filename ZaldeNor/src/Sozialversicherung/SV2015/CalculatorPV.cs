/*
 * Computes long-term care insurance (Pflegeversicherung) contributions for one person from the
 * input object and writes amounts, rates and breakdowns into the output object inherited from the
 * base calculator. calculate validates the gross and then branches on insurance status. Exempt
 * members get zeros. Mandatory members go to the base class's employee routine. Voluntary members
 * are split by occupational group, and KVDR members are charged on pensions, Versorgungsbezüge/LAK
 * and earnings. The voluntary and KVDR helpers fill income slices one after another, each capped
 * by the room left below the ceiling BBGGKV. Each partial amount is rounded on its own via
 * roundDefault before summing, and when isPflegezuschlag is set the childless surcharge rate is
 * added as a separately rounded term.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
    /**
     * ==========================================
     * === BerechnungsLogik Pflegeversicherung
     * ==========================================
     */
    public class CalculatorPV : BaseCalculatorGKVPV2015<IInputGKVPV>
    {
        public CalculatorPV(IInputGKVPV input, IOutputGKVPV output)
            : base(input, output)
        {
        }

        /// <summary>
        /// validateInput throws on bad input instead of returning false, so the switch runs only
        /// for a non-negative gross. A status not named in the switch leaves the output untouched.
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                switch (input.getVersicherungsstatus())
                {
                    // Exempt members get zero contributions and rates, and no gross field is
                    // written.
                    case VersicherungsstatusGKVPV.FREI:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;

                    case VersicherungsstatusGKVPV.FREIWILLIG:
                        // Only the employee-side gross is set, because the voluntary paths charge
                        // the member alone.
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;

                    case VersicherungsstatusGKVPV.PFLICHT:
                        // A mandatory member with zero gross is zeroed directly, without calling
                        // the base class calculation.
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
                            // Trainees are assessed on the full gross. Everyone else gets the base
                            // that SV_Tools.getGleitzonenEntgelt derives from input and
                            // kernparameter, while the employer side always keeps the full gross.
                            if (input.isIstAzubi())
                                output.setBruttoAN(input.getSVBrutto());
                            else
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            output.setBruttoAG(input.getSVBrutto());
                            // The base class performs the mandatory-member calculation and fills
                            // the output from the bruttos set just above.
                            berechnePflichtversichert(true);
                        }
                        break;

                    // Both KVDR statuses share one path.
                    case VersicherungsstatusGKVPV.KV_DR_KURZ_DR_FREI:
                    case VersicherungsstatusGKVPV.KV_DR:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                }
            }
        }

        private void berechneFreiwillig()
        {
            // A preset contribution skips all calculation and is booked entirely as the member's
            // amount. BeitragAG and the rates are not written on this path.
            if (input.isIstBeitragsvorgabe())
            {
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
            }
            else
            {
                // A missing occupational group falls back to the general voluntary calculation,
                // the same as the default case.
                if (input.getBerufsgruppe() != null)
                {
                    switch (input.getBerufsgruppe())
                    {
                        case Berufsgruppe.SELBSTSTAENDIG:
                        case Berufsgruppe.EXISTENZGRUENDER:
                            berechneSelbstaendig();
                            break;

                        case Berufsgruppe.ARBEITNEHMER:
                        case Berufsgruppe.ALTERTEILZEIT:
                            // The base class computes employees and partial retirees into a
                            // separate result object, and its five fields are copied into the
                            // shared output.
                            var outputdata = berechneDefault(true, false);
                            output.setBeitragAN(outputdata.getBeitragAN());
                            output.setBeitragAG(outputdata.getBeitragAG());
                            output.setBeitragGesamt(outputdata.getBeitragGesamt());
                            output.setBeitragssatzAN(outputdata.getBeitragssatzAN());
                            output.setBeitragssatzAG(outputdata.getBeitragssatzAG());
                            break;

                        case Berufsgruppe.RENTNER:
                            berechneFreiwilligRentner();
                            break;

                        default:
                            berechneFreiwilligAllgemein();
                            break;
                    }
                }
                else
                {
                    berechneFreiwilligAllgemein();
                }
            }
        }

        /**
         * Beitragsberechnung freiwilliges Mitglied, Berufsgruppe Rentner
         */
        private void berechneFreiwilligRentner()
        {
            // rOutput and vOutput start as fresh objects and are replaced only on some branches.
            // Both are read in the final sum, so a branch that skips them contributes whatever a
            // fresh InternalOutput reports.
            var rOutput = new InternalOutput();
            var vOutput = new InternalOutput();
            var freiOutput = new InternalOutput();
            decimal beitragArbeitseinkommen = 0;
            decimal beitragSonstige = 0;

            // PV-Satz = Beitragssatz_PV + ggf. Zusatzbetrag
            decimal beitragssatzPV = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland())
                    + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            // With earnings present, total income is first compared with the ceiling. Without
            // earnings, the else branch fills the ceiling slice by slice, pensions first.
            if (input.getSVBrutto() > 0)
            {
                // The total includes every income type read by this method, including SVBrutto and
                // Arbeitseinkommen.
                var kvEinkommen = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK()
                        + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();

                // Above the ceiling, the domestic pension slot is charged on the whole ceiling.
                // For example, a ceiling of 4000 at combined rate r gives round(4000·r), plus
                // round(4000·surcharge) when flagged.
                if (kvEinkommen > input.getBBGGKV())
                {
                    // Rente
                    var rente = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPV);
                    if (input.isPflegezuschlag())
                    {
                        rente = rente
                                + MathUtilsJN.roundDefault(input.getBBGGKV()
                                        * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    rOutput.setBeitragRente(rente);

                    // RenteAusland
                    if (input.getRenteAusland() > input.getBBGGKV())
                    {
                        // A foreign pension above the ceiling is charged on the ceiling alone.
                        var renteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPV);
                        if (input.isPflegezuschlag())
                        {
                            renteAusland = renteAusland
                                    + MathUtilsJN.roundDefault(input.getBBGGKV()
                                            * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                        rOutput.setBeitragRenteAusland(renteAusland);
                    }
                    else
                    {
                        // A foreign pension within the ceiling is charged in full. What remains
                        // below the ceiling then caps the employment gross.
                        var renteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzPV);
                        if (input.isPflegezuschlag())
                        {
                            renteAusland = renteAusland
                                    + MathUtilsJN.roundDefault(input.getRenteAusland()
                                            * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                        rOutput.setBeitragRenteAusland(renteAusland);

                        // Example: a ceiling of 4000 and a foreign pension of 1500 leave a diff of
                        // 2500.
                        var diff = input.getBBGGKV() - input.getRenteAusland();

                        /** ArbeitsentgeltAN **/
                        if (input.getSVBrutto() > diff)
                        {
                            // With gross above the remaining room, only the room (2500 in the
                            // example) is charged. The result goes into freiOutput.
                            var beitrag = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                            if (input.isPflegezuschlag())
                            {
                                beitrag = beitrag
                                        + MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                            freiOutput.setBeitragAN(beitrag);
                        }
                        else
                        {
                            // With gross within the room, the full gross is charged and diff
                            // shrinks by it. For example, a gross of 1000 leaves 1500 for
                            // Versorgungsbezüge.
                            var beitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzPV);
                            if (input.isPflegezuschlag())
                            {
                                beitrag = beitrag
                                        + MathUtilsJN.roundDefault(input.getSVBrutto()
                                                * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                            freiOutput.setBeitragAN(beitrag);
                            diff = diff - input.getSVBrutto();

                            // LAK and VBEZ share the remaining room as one sum.
                            // berechneBeitraegeVBEZ splits the capped amount between them in
                            // proportion when they exceed it.
                            var summeVBEZ = input.getLAK() + input.getVBEZ();

                            /** VBEZ **/
                            vOutput = berechneBeitraegeVBEZ(summeVBEZ, diff);
                        }
                    }
                }
                else
                {
                    // Under the ceiling every income fits and is charged in full.
                    rOutput = berechneBeitraegeRente();
                    // The cap passed here is the whole ceiling. Since total income is within the
                    // ceiling, it does not bind when all amounts are non-negative.
                    vOutput = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
                    // Gross and Arbeitseinkommen are added first and rounded once as a sum. For
                    // example, 800 + 200 at rate r gives round(1000·r), not two separately rounded
                    // terms.
                    beitragArbeitseinkommen = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * beitragssatzPV);
                    beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPV);
                    if (input.isPflegezuschlag())
                    {
                        beitragArbeitseinkommen = beitragArbeitseinkommen
                                + MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen())
                                        * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        beitragSonstige = beitragSonstige
                                + MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else
            {
                // Rentenversicherungsentgelt
                decimal renteSumme = input.getRente() + input.getRenteAusland();
                // Pensions are charged through the shared helper, which caps them at the ceiling
                // and splits domestic and foreign pensions by share.
                rOutput = berechneBeitraegeRente();

                // Further slices exist only if pensions fit under the ceiling. Otherwise vOutput
                // stays fresh and the earnings and other-income amounts stay 0.
                if (renteSumme <= input.getBBGGKV())
                {
                    // Versorgungsbezüge
                    var diff = input.getBBGGKV() - renteSumme;
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    // VBEZ/LAK are charged up to the room left after pensions.
                    vOutput = berechneBeitraegeVBEZ(summeVBEZ, diff);

                    // Earnings are considered only when VBEZ/LAK fit entirely. If they don't, no
                    // room is left for earnings or other income.
                    if (summeVBEZ <= diff)
                    {
                        // Arbeitsentgelt
                        diff = diff - summeVBEZ;
                        // Example: a room of 500 with Arbeitseinkommen 700 charges 500. With
                        // Arbeitseinkommen 300, it charges 300 and passes the remaining 200 on to
                        // other income.
                        if (input.getArbeitseinkommen() > diff)
                        {
                            var beitrag = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                            if (input.isPflegezuschlag())
                            {
                                beitrag = beitrag
                                        + MathUtilsJN.roundDefault((diff * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                            }
                            beitragArbeitseinkommen = beitrag;
                        }
                        else
                        {
                            diff = diff - input.getArbeitseinkommen();
                            var beitrag = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatzPV);
                            if (input.isPflegezuschlag())
                            {
                                beitrag = beitrag
                                        + MathUtilsJN.roundDefault(input.getArbeitseinkommen()
                                                * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                            beitragArbeitseinkommen = beitrag;

                            // Sonstige Einkuenfte
                            if (input.getSonstige() > diff)
                            {
                                // Other income is capped by the room left after earnings.
                                beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                                if (input.isPflegezuschlag())
                                {
                                    beitragSonstige = beitragSonstige
                                            + MathUtilsJN.roundDefault((diff
                                                    * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                                }
                            }
                            else
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPV);
                                if (input.isPflegezuschlag())
                                {
                                    beitragSonstige = beitragSonstige
                                            + MathUtilsJN.roundDefault((input.getSonstige()
                                                    * kernparameter.getBeitragssatzPVZusatzkinderlos()));
                                }
                            }
                        }
                    }
                }
            }

            // The member's total is the sum of the earnings, pension, VBEZ, LAK and other-income
            // slices.
            var data = beitragArbeitseinkommen + rOutput.getBeitragRente() + rOutput.getBeitragRenteAusland()
                    + vOutput.getBeitragVBEZ() + vOutput.getBeitragLAK() + beitragSonstige;

            // setBeitragssatzAN
            if (input.isPflegezuschlag())
            {
                // The reported member rate is the combined rate, plus the surcharge rate when
                // flagged. The employer rate and amount are zero because the pensioner pays alone.
                output.setBeitragssatzAN(beitragssatzPV + kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else
            {
                output.setBeitragssatzAN(beitragssatzPV);
            }
            output.setBeitragssatzAG(0);
            output.setBeitragAN(data);
            output.setBeitragAG(0);
            output.setBeitragGesamt(data);
        }

        /**
         * Beitragsberechnung freiwilliges Mitglied:
         * Berufsgruppen Existenzgruender und Selbstaendige
         */
        private void berechneSelbstaendig()
        {
            // Mindestbemessungsgrenze
            decimal mindestbemessungsgrenze;
            // Founders and other self-employed members use different minimum assessment bases from
            // kernparameter. Either one is rounded via roundDefault before use.
            if (input.isIstExistenzgruender())
            {
                mindestbemessungsgrenze = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVExistenzgruender());
            }
            else
            {
                mindestbemessungsgrenze = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVSelbstaendig());
            }

            // This path uses only the employee share of the state-dependent rate, whereas
            // berechneFreiwilligRentner adds the employer share.
            decimal beitragssatz = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());

            decimal bakBeitrag;
            var tOutput = new InternalOutput();
            var vOutput = new InternalOutput();

            decimal beitragSonstige = 0;
            decimal beitragArbeitsentgelt = 0;

            decimal summeEinkommenAN;
            // For the actual contribution, earnings are clamped between the minimum base and the
            // ceiling, and the other income types are charged in the remaining room. Otherwise the
            // else branch charges the whole ceiling flat.
            if (input.isIstBerechnungTatsaechlicherBeitrag())
            {
                // Example with a minimum base of 2000 and a ceiling of 4000: earnings of 1500 are
                // raised to 2000, earnings of 5000 are cut to 4000, and 3000 stays 3000.
                if (input.getArbeitseinkommen() < mindestbemessungsgrenze)
                {
                    summeEinkommenAN = mindestbemessungsgrenze;
                }
                else
                {
                    if (input.getArbeitseinkommen() > input.getBBGGKV())
                    {
                        summeEinkommenAN = input.getBBGGKV();
                    }
                    else
                    {
                        summeEinkommenAN = input.getArbeitseinkommen();
                    }
                }

                bakBeitrag = MathUtilsJN.roundDefault(summeEinkommenAN * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    bakBeitrag = bakBeitrag
                            + MathUtilsJN.roundDefault(summeEinkommenAN
                                    * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }

                // The room left below the ceiling after the clamped earnings is held in
                // summeEinkommenAG. The remaining income types consume it in order: pensions,
                // VBEZ/LAK, SVBrutto, Sonstige.
                var summeEinkommenAG = input.getBBGGKV() - summeEinkommenAN;
                // The pension contribution comes from berechneBeitraegeRente, which caps pensions
                // at the whole ceiling rather than at this remaining room.
                var summeEinkommenRente = input.getRente() + input.getRenteAusland();

                // Beitraege Rente
                tOutput = berechneBeitraegeRente();

                // Later slices are charged only when pensions fit into the remaining room.
                // Otherwise VBEZ, gross and other income contribute nothing.
                if (summeEinkommenRente <= summeEinkommenAG)
                {
                    // Beitraege Versorgungsbezuege
                    summeEinkommenAG = summeEinkommenAG - summeEinkommenRente;
                    var summeVBEZ = input.getLAK() + input.getVBEZ();
                    vOutput = berechneBeitraegeVBEZ(summeVBEZ, summeEinkommenAG);

                    if (summeVBEZ <= summeEinkommenAG)
                    {
                        // Arbeitseinkommen
                        summeEinkommenAG = summeEinkommenAG - summeVBEZ;
                        // Example: a room of 600 with SVBrutto 900 charges 600 and leaves nothing
                        // for other income. With SVBrutto 400, it charges 400 and leaves 200 for
                        // Sonstige.
                        if (input.getSVBrutto() > summeEinkommenAG)
                        {
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(summeEinkommenAG * beitragssatz);
                            if (input.isPflegezuschlag())
                            {
                                beitragArbeitsentgelt = beitragArbeitsentgelt
                                        + MathUtilsJN.roundDefault(summeEinkommenAG
                                                * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                        }
                        else
                        {
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatz);
                            if (input.isPflegezuschlag())
                            {
                                beitragArbeitsentgelt = beitragArbeitsentgelt
                                        + MathUtilsJN.roundDefault(input.getSVBrutto()
                                                * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            }
                            summeEinkommenAG = summeEinkommenAG - input.getSVBrutto();

                            // Sonstige Einnahmen
                            if (input.getSonstige() > summeEinkommenAG)
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(summeEinkommenAG * beitragssatz);
                                if (input.isPflegezuschlag())
                                {
                                    beitragSonstige = beitragSonstige
                                            + MathUtilsJN.roundDefault(summeEinkommenAG
                                                    * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                            else
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                                if (input.isPflegezuschlag())
                                {
                                    beitragSonstige = beitragSonstige
                                            + MathUtilsJN.roundDefault(input.getSonstige()
                                                    * kernparameter.getBeitragssatzPVZusatzkinderlos());
                                }
                            }
                        }
                    }
                }
            }
            else
            {
                // The flat path charges the whole ceiling. tOutput and vOutput stay fresh, and the
                // gross and other-income amounts stay 0.
                bakBeitrag = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    bakBeitrag = bakBeitrag
                            + MathUtilsJN.roundDefault(input.getBBGGKV()
                                    * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            // All slices are summed into one member amount.
            var beitragGesamt = bakBeitrag + tOutput.getBeitragRente() + tOutput.getBeitragRenteAusland()
                    + vOutput.getBeitragVBEZ() + vOutput.getBeitragLAK() + beitragArbeitsentgelt + beitragSonstige;

            // There is no employer share on this path. BeitragssatzAG is not written here.
            output.setBeitragAN(beitragGesamt);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitragGesamt);
            // setBeitragssatzAN
            if (input.isPflegezuschlag())
            {
                output.setBeitragssatzAN(beitragssatz + kernparameter.getBeitragssatzPVZusatzkinderlos());
            }
            else
            {
                output.setBeitragssatzAN(beitragssatz);
            }
        }

        /**
         * Standard Beitragsberechnung freiwilliges Mitglied.
         */
        private void berechneFreiwilligAllgemein()
        {
            // The general minimum base is rounded via roundDefault and acts as the lower bound for
            // the assessed gross.
            var mindestbemessungsgrenze = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVAllgemein());
            var beitragssatz = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());

            decimal arbeitsentgelt;
            // The gross is clamped into the range from the minimum base to the ceiling. For
            // example, with a minimum of 1000 and a ceiling of 4000, a gross of 500 becomes 1000
            // and a gross of 5000 becomes 4000.
            if (input.getSVBrutto() < mindestbemessungsgrenze)
            {
                arbeitsentgelt = mindestbemessungsgrenze;
            }
            else if (input.getSVBrutto() <= input.getBBGGKV())
            {
                arbeitsentgelt = input.getSVBrutto();
            }
            else
            {
                arbeitsentgelt = input.getBBGGKV();
            }

            var beitragArbeit = MathUtilsJN.roundDefault(beitragssatz * arbeitsentgelt);
            if (input.isPflegezuschlag())
            {
                beitragArbeit = beitragArbeit
                        + MathUtilsJN.roundDefault(arbeitsentgelt * kernparameter.getBeitragssatzPVZusatzkinderlos());
            }

            // Other income may use only the room the assessed gross leaves below the ceiling.
            // Example: 4000 − 3000 = 1000, so Sonstige of 1500 is charged on 1000.
            var diff = input.getBBGGKV() - arbeitsentgelt;
            decimal beitragSonstige;
            if (input.getSonstige() <= diff)
            {
                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    beitragSonstige = beitragSonstige
                            + MathUtilsJN.roundDefault(input.getSonstige()
                                    * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            else
            {
                beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatz);
                if (input.isPflegezuschlag())
                {
                    beitragSonstige = beitragSonstige
                            + MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }

            // Both slices are also exposed separately in the output breakdown.
            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(beitragArbeit);

            var data = beitragArbeit + beitragSonstige;
            // Only the member amount and the total are written on this path. The employer amount
            // and the rates keep whatever the output already holds.
            output.setBeitragAN(data);
            output.setBeitragGesamt(data);

        }

        /**
         * Beitragsberechnung KVDR
         */
        private void berechneKVDR()
        {
            // rOutput carries the employee/employer result of the base class's
            // berechneArbeitnehmer when there is a gross. Otherwise it stays fresh, with only
            // BeitragAG set to 0.
            var rOutput = new InternalOutput();
            decimal teil3Output = 0;
            var rentenSumme = input.getRente() + input.getRenteAusland();
            // Pension contributions are computed unconditionally and always enter the total. The
            // helper itself caps them at the ceiling.
            var rBeitrag = berechneBeitraegeRente();
            var vOutput = new InternalOutput();

            // When pensions exceed the ceiling, the total consists of the pension contributions
            // plus a fresh rOutput, with no VBEZ or earnings slice.
            if (rentenSumme <= input.getBBGGKV())
            {
                if (input.getSVBrutto() > 0)
                {
                    rOutput = berechneArbeitnehmer(true, true);
                    output.setBeitragssatzAN(rOutput.getBeitragssatzAN());
                    output.setBeitragssatzAG(rOutput.getBeitragssatzAG());
                }
                else
                {
                    // Without a gross, the member rate is reported as the combined employee and
                    // employer rate, plus the surcharge when flagged, and the employer rate is
                    // zero.
                    rOutput.setBeitragAG(0);
                    if (input.isPflegezuschlag())
                    {
                        output.setBeitragssatzAN(
                                SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland())
                                        + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(),
                                                input.getBundesland()) + kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    else
                    {
                        output.setBeitragssatzAN(
                                SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland())
                                        + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(),
                                                input.getBundesland()));
                    }
                    output.setBeitragssatzAG(0);
                }

                // This is the room left after gross and pensions, and it can be negative. It is
                // clamped to zero only for the VBEZ cap. Example: a ceiling of 4000, a gross of
                // 1500 and pensions of 3000 give −500, so the cap is 0.
                var diff = input.getBBGGKV() - input.getSVBrutto() - rentenSumme;
                var vbezSumme = input.getVBEZ() + input.getLAK();
                vOutput = berechneBeitraegeVBEZ(vbezSumme, Math.Max(0m, diff));

                // The earnings slice is computed when VBEZ/LAK stay at or below one twentieth of
                // Bezugsgroesse_GKVPV_West, or when they fit into the remaining room. Otherwise it
                // stays 0.
                if (kernparameter.getBezugsgroesse_GKVPV_West() / 20 >= vbezSumme)
                {
                    teil3Output = berechneKVDRTeil3(rentenSumme, vbezSumme);
                }
                else if (vbezSumme <= diff)
                {
                    teil3Output = berechneKVDRTeil3(rentenSumme, vbezSumme);
                }
            }

            // The individual slices go into the breakdown fields. The earnings slice is stored as
            // BeitragArbeitseinkommen.
            output.setBeitragRente(rBeitrag.getBeitragRente());
            output.setBeitragRenteAusland(rBeitrag.getBeitragRenteAusland());
            output.setBeitragVBEZ(vOutput.getBeitragVBEZ());
            output.setBeitragLAK(vOutput.getBeitragLAK());
            output.setBeitragArbeitseinkommen(teil3Output);
            // The member amount adds the base class's employee share to every pension, VBEZ, LAK
            // and earnings slice. The total then adds the employer share.
            var beitragAN = rOutput.getBeitragAN() + rBeitrag.getBeitragRente() + rBeitrag.getBeitragRenteAusland()
                    + vOutput.getBeitragVBEZ() + vOutput.getBeitragLAK() + teil3Output;

            output.setBeitragAN(beitragAN);
            output.setBeitragAG(rOutput.getBeitragAG());
            output.setBeitragGesamt(beitragAN + rOutput.getBeitragAG());
        }

        /**
         * Berechnung von Arbeitsentgelt für KVDR
         */
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            decimal teil3Output = 0;
            // Room left after pensions, VBEZ/LAK and the employment gross. Arbeitseinkommen is
            // capped by it.
            decimal diff = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();
            // Only the employee share of the rate is used for this slice.
            var beitragssatz = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());

            // Arbeitseinkommen is charged only above one twentieth of Bezugsgroesse_GKVPV_West,
            // otherwise the result is 0. Example: a value of 3000 makes 150 the threshold, so
            // earnings of 150 are not charged.
            if (kernparameter.getBezugsgroesse_GKVPV_West() / 20 < input.getArbeitseinkommen())
            {
                // Earnings above the room are charged on the room alone. Otherwise they are
                // charged in full.
                if (input.getArbeitseinkommen() > diff)
                {
                    teil3Output = MathUtilsJN.roundDefault(diff * beitragssatz);
                    if (input.isPflegezuschlag())
                    {
                        teil3Output = teil3Output
                                + MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
                else
                {
                    teil3Output = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatz);
                    if (input.isPflegezuschlag())
                    {
                        teil3Output = teil3Output
                                + MathUtilsJN.roundDefault(input.getArbeitseinkommen()
                                        * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            return teil3Output;
        }

        /**
         * Berechnet den Beitrag resp. den ArbeitgeberAnteil auf die Rentenzahlung (inkl. Auslandsrente).
         */
        private InternalOutput berechneBeitraegeRente()
        {
            // This local result object shadows the inherited output field. The shared output is
            // reached explicitly through this.output.
            var output = new InternalOutput();
            decimal beitragRente = 0;
            decimal beitragRenteAusland = 0;

            var summeRente = input.getRente() + input.getRenteAusland();

            var beitragPflegeAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            var beitragPflegeAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            // As a side effect, every call writes the combined rate into the shared output as
            // BeitragssatzRenteAusland.
            this.output.setBeitragssatzRenteAusland(beitragPflegeAN + beitragPflegeAG);

            // berechne Beitragsanteile
            if (summeRente > input.getBBGGKV())
            {
                // Above the ceiling, the ceiling is divided between domestic and foreign pensions
                // in proportion to their size.
                if (input.getRenteAusland() > 0)
                {
                    if (input.getRente() > 0)
                    {
                        // summeRente exceeds the ceiling here, so the divisions have a non-zero
                        // divisor whenever the ceiling is non-negative. Example: pensions of 3000
                        // and 2000 with a ceiling of 4000 give shares of 0.6 and 0.4, so the bases
                        // are 2400 and 1600.
                        var prozentualRente = input.getRente() / summeRente;
                        var prozentualRenteAusland = input.getRenteAusland() / summeRente;

                        // The employee and employer shares are rounded separately and then added,
                        // so the sum can differ by a cent from rounding the combined rate once.
                        beitragRente = MathUtilsJN.roundDefault(prozentualRente * input.getBBGGKV() * beitragPflegeAN);
                        beitragRente = beitragRente
                                + MathUtilsJN.roundDefault(prozentualRente * input.getBBGGKV() * beitragPflegeAG);

                        beitragRenteAusland = MathUtilsJN.roundDefault(prozentualRenteAusland * input.getBBGGKV()
                                * beitragPflegeAN);
                        beitragRenteAusland = beitragRenteAusland
                                + MathUtilsJN.roundDefault(prozentualRenteAusland * input.getBBGGKV()
                                        * beitragPflegeAG);

                        if (input.isPflegezuschlag())
                        {
                            beitragRente = beitragRente
                                    + MathUtilsJN.roundDefault(prozentualRente * input.getBBGGKV()
                                            * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitragRenteAusland = beitragRenteAusland
                                    + MathUtilsJN.roundDefault(prozentualRenteAusland * input.getBBGGKV()
                                            * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                    else
                    {
                        // vollstaendige Rente ist im Ausland (Fall 1)
                        beitragRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragPflegeAN);
                        beitragRenteAusland = beitragRenteAusland
                                + MathUtilsJN.roundDefault(input.getBBGGKV() * beitragPflegeAG);
                        if (input.isPflegezuschlag())
                        {
                            beitragRenteAusland = beitragRenteAusland
                                    + MathUtilsJN.roundDefault(input.getBBGGKV()
                                            * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                }
                else
                {
                    // nur inlaendische Rente
                    beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragPflegeAN);
                    // With only a domestic pension above the ceiling, the domestic pension is
                    // charged on the whole ceiling.
                    beitragRente = beitragRente + MathUtilsJN.roundDefault(input.getBBGGKV() * beitragPflegeAG);
                    if (input.isPflegezuschlag())
                    {
                        beitragRente = beitragRente
                                + MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else
            {
                // Within the ceiling, both pensions are charged in full, each share rounded
                // separately.
                beitragRente = MathUtilsJN.roundDefault(input.getRente() * beitragPflegeAN);
                beitragRente = beitragRente + MathUtilsJN.roundDefault(input.getRente() * beitragPflegeAG);
                beitragRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragPflegeAN);
                beitragRenteAusland = beitragRenteAusland + MathUtilsJN.roundDefault(input.getRenteAusland() * beitragPflegeAG);
                if (input.isPflegezuschlag())
                {
                    beitragRente = beitragRente
                            + MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    beitragRenteAusland = beitragRenteAusland
                            + MathUtilsJN.roundDefault(input.getRenteAusland() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            output.setBeitragRente(beitragRente);
            output.setBeitragRenteAusland(beitragRenteAusland);
            return output;
        }

        /**
         * Berechnet den Beitrag resp. den ArbeitgeberAnteil für Beitraege Versorgungsbezuege.
         */
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff)
        {
            // diff is the cap available to VBEZ and LAK together, as computed by the caller.
            var output = new InternalOutput();
            decimal beitragVBEZ = 0;
            decimal beitragLAK = 0;

            var beitragPflegeAN = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland());
            var beitragPflegeAG = SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            // As a side effect, every call writes the combined rate into the shared output as
            // BeitragssatzLAK.
            this.output.setBeitragssatzLAK(beitragPflegeAG + beitragPflegeAN);

            // berechne Beitragsanteile
            if (summeVBEZ > diff)
            {
                // Over the cap with both types present, the cap is split by share. Example: VBEZ
                // 600 and LAK 400 with a cap of 500 give bases of 300 and 200.
                if (input.getLAK() > 0)
                {
                    if (input.getVBEZ() > 0)
                    {
                        var prozentualVBEZ = input.getVBEZ() / summeVBEZ;
                        var prozentualLAK = input.getLAK() / summeVBEZ;

                        beitragVBEZ = MathUtilsJN.roundDefault(prozentualVBEZ * diff * beitragPflegeAN);
                        beitragVBEZ = beitragVBEZ + MathUtilsJN.roundDefault(prozentualVBEZ * diff * beitragPflegeAG);

                        beitragLAK = MathUtilsJN.roundDefault(prozentualLAK * diff * beitragPflegeAN);
                        beitragLAK = beitragLAK + MathUtilsJN.roundDefault(prozentualLAK * diff * beitragPflegeAG);

                        if (input.isPflegezuschlag())
                        {
                            beitragVBEZ = beitragVBEZ
                                    + MathUtilsJN.roundDefault(prozentualVBEZ * diff
                                            * kernparameter.getBeitragssatzPVZusatzkinderlos());
                            beitragLAK = beitragLAK
                                    + MathUtilsJN.roundDefault(prozentualLAK * diff
                                            * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                    else
                    {
                        // With only LAK present, LAK takes the whole cap.
                        beitragLAK = MathUtilsJN.roundDefault(diff * beitragPflegeAN);
                        beitragLAK = beitragLAK + MathUtilsJN.roundDefault(diff * beitragPflegeAG);
                        if (input.isPflegezuschlag())
                        {
                            beitragLAK = beitragLAK
                                    + MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                    }
                }
                else
                {
                    // With no LAK, VBEZ alone exceeds the cap and is charged on the cap.
                    beitragVBEZ = MathUtilsJN.roundDefault(diff * beitragPflegeAN);
                    beitragVBEZ = beitragVBEZ + MathUtilsJN.roundDefault(diff * beitragPflegeAG);
                    if (input.isPflegezuschlag())
                    {
                        beitragVBEZ = beitragVBEZ
                                + MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                }
            }
            else
            {
                // Within the cap, both amounts are charged in full.
                beitragVBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * beitragPflegeAN);
                beitragVBEZ = beitragVBEZ + MathUtilsJN.roundDefault(input.getVBEZ() * beitragPflegeAG);
                beitragLAK = MathUtilsJN.roundDefault(input.getLAK() * beitragPflegeAN);
                beitragLAK = beitragLAK + MathUtilsJN.roundDefault(input.getLAK() * beitragPflegeAG);
                if (input.isPflegezuschlag())
                {
                    beitragVBEZ = beitragVBEZ
                            + MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    beitragLAK = beitragLAK
                            + MathUtilsJN.roundDefault(input.getLAK() * kernparameter.getBeitragssatzPVZusatzkinderlos());
                }
            }
            output.setBeitragVBEZ(beitragVBEZ);
            output.setBeitragLAK(beitragLAK);
            return output;
        }

        /**
         * Ueberpruefung Eingabe-Parameter
         */
        private bool validateInput()
        {
            // Only a negative gross is rejected. The method throws a plain Exception rather than
            // returning false, so callers never see false.
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
