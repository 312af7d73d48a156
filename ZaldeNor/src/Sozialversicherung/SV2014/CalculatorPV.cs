/*
 * Computes Pflegeversicherung contributions for one input and writes them into the output object.
 * calculate picks a path from the insurance status. Each path works out one combined rate from
 * SV_Tools: the employee part plus the employer part, derived from kernparameter, Bundesland and
 * the surcharge flag. It then applies that rate to incomes capped at the BBGGKV ceiling. The
 * Rentner, Selbstaendig and KVDR paths charge income kinds in a fixed order, each taking only the
 * room under the ceiling that earlier kinds leave. Two helpers, berechneBeitraegeRente and
 * berechneBeitraegeVBEZ, split a capped amount between two income kinds by share.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    /// <summary>
    /// input, output and kernparameter are not declared here and come from the base class, as do
    /// berechnePflichtversichert, berechneDefault and berechneArbeitnehmer.
    /// </summary>
    public class CalculatorPV : BaseCalculatorGKVPV2014<IInputGKVPV>
    {
        public CalculatorPV(IInputGKVPV input, IOutputGKVPV output) : base(input, output)
        {
        }

        /// <summary>
        /// Statuses not named in the switch leave the output untouched.
        /// </summary>
        public void calculate()
        {
            // validateInput either throws or returns true, so this body runs for every
            // non-negative SVBrutto.
            if (validateInput())
            {
                switch (input.getVersicherungsstatus())
                {
                    // This status zeroes both contributions, the total and both rates, and leaves
                    // the gross fields unset.
                    case VersicherungsstatusGKVPV.AUSLAENDER:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;

                    case VersicherungsstatusGKVPV.FREIWILLIG:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneFreiwillig();
                        break;

                    case VersicherungsstatusGKVPV.PFLICHT:
                        // Compulsory insurance with zero gross yields all-zero contributions and
                        // skips the gross fields; a negative gross never gets here because
                        // validateInput throws.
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
                            // Trainees keep their full gross on the employee side, others get the
                            // Gleitzone amount from SV_Tools, while the employer side always uses
                            // the full gross.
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

                    // Both statuses share the pension-based computation in berechneKVDR.
                    case VersicherungsstatusGKVPV.KVDR:
                    case VersicherungsstatusGKVPV.PFL_BEZIEHER:
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                }
            }
        }

        #region Berechnung

        /// <summary>
        /// A preset contribution overrides any calculation and is booked as both employee and total
        /// contribution, leaving the employer fields and the rates unset. Otherwise the
        /// Berufsgruppe picks the method, and a missing group falls back to the general voluntary
        /// calculation.
        /// </summary>
        private void berechneFreiwillig()
        {
            if (input.isIstBeitragsvorgabe())
            {
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
            }
            else if (input.getBerufsgruppe() != null)
            {
                switch (input.getBerufsgruppe())
                {
                    case Berufsgruppe.KUENSTLER:
                    case Berufsgruppe.HOCHSCHULLEHRER:
                        berechneSelbstaendig();
                        break;

                    case Berufsgruppe.RICHTER:
                    case Berufsgruppe.BAYERN:
                        // berechneDefault returns its result instead of writing it, so its five
                        // values are copied into output one by one.
                        var writableOutput = berechneDefault(true, false);

                        output.setBeitragAN(writableOutput.getBeitragAN());
                        output.setBeitragAG(writableOutput.getBeitragAG());
                        output.setBeitragGesamt(writableOutput.getBeitragGesamt());
                        output.setBeitragssatzAN(writableOutput.getBeitragssatzAN());
                        output.setBeitragssatzAG(writableOutput.getBeitragssatzAG());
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

        /// <summary>
        /// All income kinds are charged at the full combined rate against one shared ceiling. The
        /// sum goes to the employee, and the employer rate and contribution are set to zero.
        /// </summary>
        private void berechneFreiwilligRentner()
        {
            InternalOutput writableRente = new InternalOutput();
            InternalOutput writableVBEZ = new InternalOutput();
            InternalOutput writableArbeitsentgelt = new InternalOutput();

            // These stay zero unless a branch below finds room for Arbeitseinkommen or Sonstige
            // under the ceiling.
            decimal beitragArbeitseinkommen = 0;
            decimal beitragSonstige = 0;
            decimal beitragssatzPV = 0;

            //beitragssatz pflegeversicherung
            beitragssatzPV = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            // With a positive gross above the ceiling, only pensions, foreign pension, gross and
            // VBEZ/LAK are charged. Arbeitseinkommen and Sonstige count toward the total but
            // receive no contribution there.
            if (input.getSVBrutto() > 0)
            {
                // The test against the ceiling counts every income kind, including those that then
                // receive no contribution above it.
                var summeBeitragsparameter = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + input.getSonstige();
                if (summeBeitragsparameter > input.getBBGGKV())
                {
                    var beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPV);
                    writableRente.setBeitragRente(beitragRente);
                    // A foreign pension that alone exceeds the ceiling is capped at it, and
                    // nothing further is computed for the gross or VBEZ/LAK.
                    if (input.getRenteAusland() > input.getBBGGKV())
                    {
                        writableRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPV));
                    }
                    else
                    {
                        writableRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzPV));
                        // Room left under the ceiling after the foreign pension. For example, a
                        // ceiling of 4000 and a foreign pension of 500 give 3500, and the gross is
                        // capped at that.
                        var diff = input.getBBGGKV() - input.getRenteAusland();
                        // A gross larger than the room is charged only on the room; otherwise the
                        // gross is charged in full and what remains is offered to VBEZ and LAK.
                        if (input.getSVBrutto() > diff)
                        {
                            writableArbeitsentgelt.setBeitragAN(MathUtilsJN.roundDefault(diff * beitragssatzPV));
                        }
                        else
                        {
                            writableArbeitsentgelt.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzPV));
                            diff -= input.getSVBrutto();
                            var summeVBEZ = input.getLAK() + input.getVBEZ();
                            // berechneBeitraegeVBEZ caps VBEZ plus LAK at whatever room the gross
                            // left.
                            writableVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);
                        }
                    }
                }
                else
                {
                    // Under the ceiling every income fits and is charged in full.
                    writableRente = berechneBeitraegeRente();
                    // The whole ceiling is passed as the room, so VBEZ and LAK are capped only if
                    // they alone exceed it.
                    writableVBEZ = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
                    // Gross and Arbeitseinkommen are charged together and rounded once.
                    beitragArbeitseinkommen = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * beitragssatzPV);
                    beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPV);
                }
            }
            else
            {
                // Without gross, income is charged in the order pensions, VBEZ/LAK,
                // Arbeitseinkommen, Sonstige, each only within the room the earlier ones leave.
                // For example, a ceiling of 4000, pensions of 2500, VBEZ of 1000 and
                // Arbeitseinkommen of 800 leave 500 for the Arbeitseinkommen and nothing for
                // Sonstige.
                var summeRente = input.getRente() + input.getRenteAusland();
                writableRente = berechneBeitraegeRente();
                // If pensions exceed the ceiling, berechneBeitraegeRente has already capped them
                // and no other income is charged.
                if (summeRente <= input.getBBGGKV())
                {
                    var diff = input.getBBGGKV() - summeRente; //inklusive Renten
                    var summeVBEZ = input.getLAK() + input.getVBEZ();
                    writableVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);
                    // When VBEZ and LAK overflow the room they use all of it, so Arbeitseinkommen
                    // and Sonstige stay zero.
                    if (summeVBEZ <= diff)
                    {
                        diff -= summeVBEZ;
                        if (input.getArbeitseinkommen() > diff)
                        {
                            beitragArbeitseinkommen = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                        }
                        else
                        {
                            beitragArbeitseinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatzPV);
                            diff -= input.getArbeitseinkommen();
                            if (input.getSonstige() > diff)
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                            }
                            else
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPV);
                            }
                        }
                    }
                }
            }

            //-- Outputerzeugung
            var beitragGesamt = beitragArbeitseinkommen + writableRente.getBeitragRente() + writableRente.getBeitragRenteAusland() + writableVBEZ.getBeitragVBEZ() + writableVBEZ.getBeitragLAK() + beitragSonstige;
            // The full combined rate is reported as the employee rate because the employer share
            // is zero on this path.
            output.setBeitragssatzAN(beitragssatzPV);
            output.setBeitragssatzAG(0);
            output.setBeitragAN(beitragGesamt);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitragGesamt);
        }

        /// <summary>
        /// Used for the KUENSTLER and HOCHSCHULLEHRER groups. The minimum basis comes from
        /// kernparameter, chosen by the Existenzgruender flag, and is rounded before use.
        /// </summary>
        private void berechneSelbstaendig()
        {
            decimal beitragsbemessungsgrundlage;

            // -- Ermittlung Beitragsbemessungsgrundlage
            if (input.isIstExistenzgruender())
            {
                beitragsbemessungsgrundlage = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVExistenzgruender());
            }
            else
            {
                beitragsbemessungsgrundlage = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVSelbstaendig());
            }

            //beitragssatz pflegeversicherung
            decimal beitragssatzPV = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            decimal beitragArbeitseinkommen, diff;
            InternalOutput writableRente = new InternalOutput();
            InternalOutput writableVBEZ = new InternalOutput();
            decimal beitragArbeitsentgelt = 0;
            decimal beitragUnterhalt = 0;

            // With the actual-contribution flag, Arbeitseinkommen is clamped between the minimum
            // basis and the ceiling, and the rest of the ceiling is shared by the other incomes.
            // Without the flag, the contribution is the full ceiling times the rate.
            if (input.isIstBerechnungTatsaechlicherBeitrag())
            {
                decimal bemessungArbeitseinkommen;

                //Ermittlung der tatsaechlichen Beitragsbemessungsgrundlage
                if (input.getArbeitseinkommen() < beitragsbemessungsgrundlage)
                {
                    bemessungArbeitseinkommen = beitragsbemessungsgrundlage;
                }
                else if (input.getArbeitseinkommen() > input.getBBGGKV())
                {
                    bemessungArbeitseinkommen = input.getBBGGKV();
                }
                else
                {
                    bemessungArbeitseinkommen = input.getArbeitseinkommen();
                }

                //-- wieviel BBG fuer andere Kuerzung uebrig
                beitragArbeitseinkommen = MathUtilsJN.roundDefault(bemessungArbeitseinkommen * beitragssatzPV);

                // This room is what the ceiling leaves after the Arbeitseinkommen basis, and every
                // later income kind draws on it.
                diff = input.getBBGGKV() - bemessungArbeitseinkommen;
                var summeRente = input.getRente() + input.getRenteAusland();

                //-- Summe Rente <= BBG und Abzug Regelbeitrag
                writableRente = berechneBeitraegeRente();
                // Pension contributions come from berechneBeitraegeRente, which caps at the whole
                // ceiling rather than at this room. VBEZ/LAK, then gross, then Sonstige (booked as
                // beitragUnterhalt) are charged only while the pensions fit in the room.
                if (summeRente <= diff)
                {
                    diff -= summeRente;
                    var summeVBEZ = input.getLAK() + input.getVBEZ();
                    writableVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);
                    if (summeVBEZ <= diff)
                    {
                        diff -= summeVBEZ;
                        if (input.getSVBrutto() > diff)
                        {
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                        }
                        else
                        {
                            beitragArbeitsentgelt = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatzPV);
                            diff -= input.getSVBrutto();
                            if (input.getSonstige() > diff)
                            {
                                beitragUnterhalt = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                            }
                            else
                            {
                                beitragUnterhalt = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPV);
                            }
                        }
                    }
                }
            }
            else
            {
                // Here only the ceiling-based amount is charged; the pension, VBEZ, gross and
                // Sonstige parts keep their initial values.
                beitragArbeitseinkommen = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPV);
            }

            //-- outputerzeugung
            var beitragGesamt = beitragArbeitseinkommen + writableRente.getBeitragRente() + writableRente.getBeitragRenteAusland() + writableVBEZ.getBeitragVBEZ() + writableVBEZ.getBeitragLAK() + beitragArbeitsentgelt + beitragUnterhalt;
            output.setBeitragAN(beitragGesamt);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitragGesamt);
            output.setBeitragssatzAN(beitragssatzPV);
        }

        /// <summary>
        /// Gross is clamped between the rounded minimum basis and the ceiling, and Sonstige is
        /// charged only on the room left above that basis. For example, minimum 1000, ceiling 4000,
        /// gross 3500 and Sonstige 800 give a basis of 3500, with Sonstige charged on 500. Only the
        /// employee and total contributions are written, along with the two parts stored
        /// separately.
        /// </summary>
        private void berechneFreiwilligAllgemein()
        {
            var mindestbeitragsbemessungsgrundlage = MathUtilsJN.roundDefault(kernparameter.getMBG_GKVAllgemein());

            //beitragssatz pflegeversicherung
            var beitragssatzPV = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            decimal beitragsbemessungsgrundlage;
            decimal beitragSonstige;

            // A zero gross falls into this branch, so the contribution is based on at least the
            // minimum basis.
            if (input.getSVBrutto() < mindestbeitragsbemessungsgrundlage)
            {
                beitragsbemessungsgrundlage = mindestbeitragsbemessungsgrundlage;
            }
            else if (input.getSVBrutto() <= input.getBBGGKV())
            {
                beitragsbemessungsgrundlage = input.getSVBrutto();
            }
            else
            {
                beitragsbemessungsgrundlage = input.getBBGGKV();
            }

            var beitragArbeitsentgelt = MathUtilsJN.roundDefault(beitragsbemessungsgrundlage * beitragssatzPV);
            var diff = input.getBBGGKV() - beitragsbemessungsgrundlage;
            if (input.getSonstige() > diff)
            {
                beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatzPV);
            }
            else
            {
                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatzPV);
            }

            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(beitragArbeitsentgelt);

            //-- Outputerzeugung
            var beitragAN = beitragArbeitsentgelt + beitragSonstige;

            output.setBeitragAN(beitragAN);
            output.setBeitragGesamt(beitragAN);
        }

        /// <summary>
        /// Pensions are charged first via berechneBeitraegeRente. If they exceed the ceiling, no
        /// other income is computed and no employee or employer rate is written here.
        /// </summary>
        private void berechneKVDR()
        {
            InternalOutput tempAN = new InternalOutput();
            InternalOutput writableVBEZ = new InternalOutput();

            //Freiwillige Beitraege aus Arbeitseinkommen
            decimal beitragFreiwilligArbeit = 0;
            //addiere alle Renten
            var summeRente = input.getRente() + input.getRenteAusland();

            //berechnung der RenteBeitraege
            InternalOutput writableRente = berechneBeitraegeRente();

            //pruefe ob Rente > BBGGKV
            if (summeRente <= input.getBBGGKV())
            {
                //berechne Arbeitnehmerbeitrag
                if (input.getSVBrutto() > 0)
                {
                    // berechneArbeitnehmer from the base class supplies the employee and employer
                    // contributions and rates on the gross.
                    tempAN = berechneArbeitnehmer(true, true);
                    output.setBeitragssatzAN(tempAN.getBeitragssatzAN());
                    output.setBeitragssatzAG(tempAN.getBeitragssatzAG());
                }
                else
                {
                    // Without gross, the employer part is zero and the full combined rate is
                    // reported as the employee rate.
                    tempAN.setBeitragAG(0);
                    output.setBeitragssatzAN(SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                    output.setBeitragssatzAG(0);
                }

                // Berechne verbleibende BBGGKV nach Arbeitsentgelt und Renten
                var diff = input.getBBGGKV() - input.getSVBrutto() - summeRente;

                //Addiere VBEZ und LAK
                var summeVBEZ = input.getVBEZ() + input.getLAK();
                //Berechne Beitraege aus VBEZ und LAK
                writableVBEZ = berechneBeitraegeVBEZ(summeVBEZ, Math.Max(0m, diff));
                // The room passed to berechneBeitraegeVBEZ is clamped at zero, because gross plus
                // pensions can exceed the ceiling. Arbeitseinkommen is then charged via
                // berechneKVDRTeil3 when VBEZ plus LAK are at most one twentieth of
                // Bezugsgroesse_GKVPV_West, or when they fit in the room. For example, a
                // Bezugsgroesse of 3000 gives a limit of 150.
                if (kernparameter.getBezugsgroesse_GKVPV_West() / 20 >= summeVBEZ)
                {
                    //berechne Beitrag freiwillige Beitraege
                    beitragFreiwilligArbeit = berechneKVDRTeil3(summeRente, summeVBEZ);
                }
                else if (summeVBEZ <= diff)
                {
                    //berechne Beitrag freiwillige Beitraege
                    beitragFreiwilligArbeit = berechneKVDRTeil3(summeRente, summeVBEZ);
                }
            }

            //-- Outputerzeugung
            output.setBeitragRente(writableRente.getBeitragRente());
            output.setBeitragRenteAusland(writableRente.getBeitragRenteAusland());
            output.setBeitragVBEZ(writableVBEZ.getBeitragVBEZ());
            output.setBeitragLAK(writableVBEZ.getBeitragLAK());
            output.setBeitragArbeitseinkommen(beitragFreiwilligArbeit);
            // The employee total adds the base employee part to every pension, VBEZ, LAK and
            // Arbeitseinkommen part; the employer part comes only from berechneArbeitnehmer.
            var beitragAN = tempAN.getBeitragAN() + writableRente.getBeitragRente() + writableRente.getBeitragRenteAusland() + writableVBEZ.getBeitragVBEZ() + writableVBEZ.getBeitragLAK() + beitragFreiwilligArbeit;
            output.setBeitragAN(beitragAN);
            output.setBeitragAG(tempAN.getBeitragAG());
            output.setBeitragGesamt(beitragAN + tempAN.getBeitragAG());
        }

        /// <summary>
        /// Charges Arbeitseinkommen only if it exceeds one twentieth of Bezugsgroesse_GKVPV_West,
        /// and then only up to the room left after pensions, VBEZ/LAK and gross; otherwise it
        /// returns 0. For example, ceiling 4000, pensions 2000, VBEZ 500 and gross 1000 leave 500,
        /// so an Arbeitseinkommen of 800 is charged on 500.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            //Beitrag aus Arbeitseinkommen
            decimal beitragFreiwilligArbeit = 0;

            //diff = BBG - Renten - VBEZ - Arbeit
            var diff = input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto();

            //Pflegesatz
            var beitragssatzPV = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            if (kernparameter.getBezugsgroesse_GKVPV_West() / 20 < input.getArbeitseinkommen())
            {
                //Berechnung des Beitrags am Arbeitseinkommen
                if (input.getArbeitseinkommen() > diff)
                {
                    beitragFreiwilligArbeit = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                }
                else
                {
                    beitragFreiwilligArbeit = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * beitragssatzPV);
                }
            }
            return beitragFreiwilligArbeit;
        }

        #endregion Berechnung

        #region HilfsMethoden

        /// <summary>
        /// Returns the domestic and foreign pension contributions, capped together at the BBGGKV
        /// ceiling, and writes the combined rate to output as the foreign-pension rate. Above the
        /// ceiling, the ceiling is split by each pension's share: pensions of 3000 and 1000 with a
        /// ceiling of 3200 are charged on 2400 and 800. Each part is rounded separately.
        /// </summary>
        private InternalOutput berechneBeitraegeRente()
        {
            InternalOutput writable = new InternalOutput();

            decimal beitragRente = 0;
            decimal beitragRenteAusland = 0;

            var summeRente = input.getRente() + input.getRenteAusland();

            //beitragsatzpv
            var beitragssatzPV = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());

            output.setBeitragssatzRenteAusland(beitragssatzPV);

            if (summeRente > input.getBBGGKV())
            {
                if (input.getRenteAusland() > 0)
                {
                    // Both pensions are positive here, so summeRente is nonzero for the divisions.
                    if (input.getRente() > 0)
                    {
                        //aufteilung Beitrag
                        var anteilInland = input.getRente() / summeRente;
                        var anteilAusland = input.getRenteAusland() / summeRente;

                        beitragRente = MathUtilsJN.roundDefault(anteilInland * input.getBBGGKV() * beitragssatzPV);
                        beitragRenteAusland = MathUtilsJN.roundDefault(anteilAusland * input.getBBGGKV() * beitragssatzPV);
                    }
                    else
                    {
                        //nur Renteausland
                        beitragRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPV);
                    }
                }
                else
                {
                    //nur Rente
                    beitragRente = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatzPV);
                }
            }
            else
            {
                // At or under the ceiling, each pension is charged in full.
                beitragRente = MathUtilsJN.roundDefault(input.getRente() * beitragssatzPV);
                beitragRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * beitragssatzPV);
            }

            writable.setBeitragRente(beitragRente);
            writable.setBeitragRenteAusland(beitragRenteAusland);

            return writable;
        }

        /// <summary>
        /// Works like berechneBeitraegeRente, but for VBEZ and LAK, and caps them at the room diff
        /// given by the caller instead of the ceiling; it writes the combined rate as the LAK rate.
        /// When the sum exceeds the room, the room is split by share: VBEZ 600 and LAK 200 with a
        /// room of 400 are charged on 300 and 100.
        /// </summary>
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff)
        {
            InternalOutput writable = new InternalOutput();

            decimal beitragVBEZ = 0;
            decimal beitragLAK = 0;

            //beitragsatzpv
            var beitragssatzPV = SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland());
            output.setBeitragssatzLAK(beitragssatzPV);

            if (summeVBEZ > diff)
            {
                if (input.getLAK() > 0)//Summe > BBG , LAK > 0
                {
                    // Both values are positive here, so summeVBEZ is nonzero for the divisions.
                    if (input.getVBEZ() > 0)
                    {
                        //aufteilen
                        var anteilVBEZ = input.getVBEZ() / summeVBEZ;
                        var anteilLAK = input.getLAK() / summeVBEZ;

                        beitragVBEZ = MathUtilsJN.roundDefault(anteilVBEZ * diff * beitragssatzPV);
                        beitragLAK = MathUtilsJN.roundDefault(anteilLAK * diff * beitragssatzPV);
                    }
                    else
                    {
                        //nur LAK
                        beitragLAK = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                    }
                }
                else //Summe > BBG, LAK == 0
                {
                    //nur Vbez
                    beitragVBEZ = MathUtilsJN.roundDefault(diff * beitragssatzPV);
                }
            }
            else
            {
                beitragVBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * beitragssatzPV);
                beitragLAK = MathUtilsJN.roundDefault(input.getLAK() * beitragssatzPV);
            }

            writable.setBeitragVBEZ(beitragVBEZ);
            writable.setBeitragLAK(beitragLAK);

            return writable;
        }

        /// <summary>
        /// Throws for a negative SVBrutto and otherwise returns true; it never returns false.
        /// </summary>
        private bool validateInput()
        {
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }

            return true;
        }

        #endregion HilfsMethoden
    }
}
