/*
 * Computes health-insurance contribution amounts and rates for one input and writes them into the
 * output object. calculate() checks the gross and then dispatches on the insurance status to the
 * compulsory, voluntary or KVdR/private paths. The voluntary path splits again by occupational
 * group into self-employed, employee, pensioner and general branches. Most branches fill the room
 * under the BBGGKV limit one income after another in a fixed order, passing the remaining gap
 * (diff) from step to step. berechneBeitraegeRente and berechneBeitraegeVBEZ return InternalOutput
 * holders, and they also write rates and ZuschussRV straight into output.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    /// <summary>
    /// input, output and kernparameter are not declared here and come from the base class; the
    /// constructor only forwards to it.
    /// </summary>
    public class CalculatorGKV : BaseCalculatorGKVPV2014<IInputGKVPV>
    {
        public CalculatorGKV(IInputGKVPV input, IOutputGKVPV output) : base(input, output)
        {
        }

        /// <summary>
        /// Each branch writes only its own set of output fields, and this method leaves every other
        /// field as it was. A status value not listed in the switch writes nothing.
        /// </summary>
        public void calculate()
        {
            // validateInput either returns true or throws, so a negative gross surfaces as an
            // exception from calculate rather than as a skipped calculation.
            if (validateInput())
            {
                switch (input.getVersicherungsstatus())
                {
                    case VersicherungsstatusGKVPV.FREIWILLIG:
                        output.setBruttoAN(input.getSVBrutto());
                        // A gross above zero and up to the Minijob limit is handled as compulsory.
                        // Example: with a limit of 450, a gross of 300 goes to
                        // berechnePflichtversichert. A gross of 0 or one above the limit goes to
                        // berechneFreiwillig.
                        if ((input.getSVBrutto() > 0) && (input.getSVBrutto() <= kernparameter.getMinijobgrenze()))
                        {
                            berechnePflichtversichert(false);
                        }
                        else
                        {
                            berechneFreiwillig();
                        }
                        break;
                    case VersicherungsstatusGKVPV.Pflichtversichert:
                    case VersicherungsstatusGKVPV.PFLICHTVERSICHERTMITGLIEDSBEITRAGAGMINIJOB:
                        // A zero gross zeroes all amounts and rates and skips the
                        // BruttoAN/BruttoAG assignments, so those fields stay unwritten by this
                        // call.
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
                            // Trainees keep the full gross as the employee base, while others get
                            // it from SV_Tools.getGleitzonenEntgelt. The employer base BruttoAG is
                            // the raw gross in both cases.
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
                    case VersicherungsstatusGKVPV.KVdR:
                    case VersicherungsstatusGKVPV.PRIVATVERSICHERT:
                        // KVdR and privately insured share the same calculation, based on the raw
                        // gross.
                        output.setBruttoAN(input.getSVBrutto());
                        berechneKVDR();
                        break;
                }
            }
        }

        private void berechneFreiwillig()
        {
            // With a preset contribution, the preset becomes both the employee and the total
            // amount, and no employer share or rate is written.
            if (input.isIstBeitragsvorgabe())
            {
                // Output wird anhand der Vorgabe bestimmt
                output.setBeitragAN(input.getBeitragVorgegeben());
                output.setBeitragGesamt(input.getBeitragVorgegeben());
            }
            else
            {

                switch (input.getBerufsgruppe())
                {
                    case Berufsgruppe.GEWERBEBETRIEBSTREUANDE:
                    case Berufsgruppe.LANDWIRTSCHAFT:
                        berechneSelbstaendig();
                        break;
                    case Berufsgruppe.FREIBERUFLER:
                    case Berufsgruppe.ARBEITNEHMER:
                        {
                            // Employees and freelancers take all five results from the base
                            // class's berechneDefault(false, false) unchanged.
                            InternalOutput internalOutput = berechneDefault(false, false);
                            output.setBeitragAN(internalOutput.getBeitragAN());
                            output.setBeitragAG(internalOutput.getBeitragAG());
                            output.setBeitragGesamt(internalOutput.getBeitragGesamt());
                            output.setBeitragssatzAN(internalOutput.getBeitragssatzAN());
                            output.setBeitragssatzAG(internalOutput.getBeitragssatzAG());
                        }
                        break;
                    case Berufsgruppe.RENTNER:
                        berechneFreiwilligRentner();
                        break;
                    default:
                        // Any occupational group not listed above falls back to the general
                        // voluntary calculation.
                        berechneFreiwilligAllgemein();
                        break;
                }
            }
        }

        /// <summary>
        /// The employee contribution is the sum of three InternalOutput holders and two local
        /// amounts. It is also written as the total, because this path sets no employer share.
        /// </summary>
        private void berechneFreiwilligRentner()
        {
            InternalOutput iOBeitragRente = new InternalOutput();
            InternalOutput iOBeitragVBEZ = new InternalOutput();
            InternalOutput iOBeitragAN = new InternalOutput();

            // These stay zero unless the zero-gross path or the path under the ceiling reaches
            // them, so they add nothing to the final sum otherwise.
            decimal beitragArbeitseinkommen = 0, beitragSonstige = 0;

            if (input.getSVBrutto() > 0)
            {
                // All incomes are summed only to decide whether the BBGGKV limit is exceeded. The
                // charges themselves are taken income by income below.
                decimal summeRente = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen() + input.getSVBrutto() + +input.getSonstige();
                if (summeRente > input.getBBGGKV())
                {
                    // Above the limit, the whole BBGGKV is charged at the full rate and also
                    // becomes ZuschussRV. Example: BBGGKV 4000 at a rate of 0.155 gives 620.00.
                    // Foreign pension, gross and VBEZ/LAK are then charged on top of this amount.
                    decimal zuschussRV = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV());
                    iOBeitragRente.setBeitragRente(zuschussRV);
                    output.setZuschussRV(zuschussRV);
                    output.setBeitragssatzRenteAusland(0.082m);
                    // A foreign pension above BBGGKV is capped at BBGGKV, and in that case gross,
                    // VBEZ and LAK add nothing.
                    if (input.getRenteAusland() > input.getBBGGKV())
                    {
                        iOBeitragRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getBBGGKV() * 0.082m));
                    }
                    else
                    {
                        iOBeitragRente.setBeitragRenteAusland(MathUtilsJN.roundDefault(input.getRenteAusland() * 0.082m));
                        // diff is the room left after the foreign pension. Example: BBGGKV 4000,
                        // foreign pension 1000 and gross 500 give diff 3000. The gross is charged
                        // in full, and 2500 remains for VBEZ/LAK.
                        decimal diff = input.getBBGGKV() - input.getRenteAusland();
                        //Arbeitseinkommen
                        if (input.getSVBrutto() > diff)
                        {
                            iOBeitragAN.setBeitragAN(MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV()));
                        }
                        else
                        {
                            iOBeitragAN.setBeitragAN(MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV()));
                            diff -= input.getSVBrutto();

                            // VBEZ/LAK
                            decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                            // VBEZ/LAK are reached only when the whole gross fitted, and
                            // berechneBeitraegeVBEZ caps them at the remaining diff.
                            iOBeitragVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);
                        }
                    }

                }
                else
                {
                    // Within the ceiling the pension shares come from berechneBeitraegeRente, and
                    // every other income fits and is charged in full.
                    iOBeitragRente = berechneBeitraegeRente();
                    // Passing the full BBGGKV as room means the cap in berechneBeitraegeVBEZ
                    // cannot bite here, since the total of all incomes already fits.
                    iOBeitragVBEZ = berechneBeitraegeVBEZ(input.getLAK() + input.getVBEZ(), input.getBBGGKV());
                    beitragArbeitseinkommen = MathUtilsJN.roundDefault((input.getSVBrutto() + input.getArbeitseinkommen()) * kernparameter.getBeitragssatzGKV());
                    beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                }
            }
            else
            {
                // With a zero gross, pensions are charged through berechneBeitraegeRente, which
                // applies its own cap. Further incomes are charged only if the pensions stay
                // within BBGGKV.
                decimal summeRente = input.getRente() + input.getRenteAusland();
                iOBeitragRente = berechneBeitraegeRente();
                if (summeRente <= input.getBBGGKV())
                {
                    decimal diff = input.getBBGGKV() - summeRente;
                    // VBEZ/LAK
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    iOBeitragVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);
                    // Arbeitseinkommen and Sonstige are reached only when VBEZ/LAK fit entirely.
                    // Otherwise berechneBeitraegeVBEZ has already used all of diff.
                    if (summeVBEZ <= diff)
                    {
                        diff -= summeVBEZ;
                        // Arbeitseinkommen
                        if (input.getArbeitseinkommen() > diff)
                        {
                            beitragArbeitseinkommen = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
                        }
                        else
                        {
                            beitragArbeitseinkommen = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                            diff -= input.getArbeitseinkommen();

                            // Sonstige Einkuenfte
                            if (input.getSonstige() > diff)
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKVErmaessigt());
                            }
                            else
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
                            }
                        }
                    }
                }
            }

            // iOBeitragAN is filled only in the above-limit path. Any holder that no branch
            // replaced is the fresh InternalOutput created at the top.
            decimal beitragAN = beitragArbeitseinkommen + iOBeitragAN.getBeitragAN() + iOBeitragRente.getBeitragRente() + iOBeitragRente.getBeitragRenteAusland() + iOBeitragVBEZ.getBeitragVBEZ() + iOBeitragVBEZ.getBeitragLAK() + beitragSonstige;
            output.setBeitragAN(beitragAN);
            output.setBeitragGesamt(beitragAN);
        }

        /// <summary>
        /// Self-employed contributions use one rate for every income. The full rate applies when
        /// there is an entitlement to sick pay, the reduced rate otherwise. The lower base mbg
        /// depends on whether the person is an Existenzgruender.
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

            decimal beitragssatz;
            if (input.isIstAnspruchKrankengeld())
            {
                beitragssatz = kernparameter.getBeitragssatzGKV();
            }
            else
            {
                beitragssatz = kernparameter.getBeitragssatzGKVErmaessigt();
            }

            decimal beitragMitgliedschaft;

            InternalOutput beitragRente = new InternalOutput();
            InternalOutput beitragVBEZ = new InternalOutput();
            decimal beitragAE = 0, beitragSonstige = 0;

            // For the actual contribution, Arbeitseinkommen is clamped into [mbg, BBGGKV].
            // Example: mbg 2000 and BBGGKV 4000 give a base of 2000 for an income of 1500, and
            // 4000 with diff 0 for an income of 5000. Without this option, BBGGKV times the rate
            // is the only component.
            if (input.isIstBerechnungTatsaechlicherBeitrag())
            {
                decimal beitragsbezug;
                if (input.getArbeitseinkommen() < mbg)
                {
                    beitragsbezug = mbg;
                }
                else if (input.getArbeitseinkommen() > input.getBBGGKV())
                {
                    beitragsbezug = input.getBBGGKV();
                }
                else
                {
                    beitragsbezug = input.getArbeitseinkommen();
                }

                // Arbeitseinkommen
                beitragMitgliedschaft = MathUtilsJN.roundDefault(beitragsbezug * beitragssatz);

                decimal diff = input.getBBGGKV() - beitragsbezug;

                // Rente
                decimal summeRente = input.getRente() + input.getRenteAusland();
                beitragRente = berechneBeitraegeRente();
                // When the pensions do not fit into diff, nothing after them (VBEZ/LAK, gross,
                // Sonstige) is charged.
                if (summeRente <= diff)
                {
                    diff -= summeRente;
                    // VBEZ/LAK
                    decimal summeVBEZ = input.getLAK() + input.getVBEZ();
                    beitragVBEZ = berechneBeitraegeVBEZ(summeVBEZ, diff);
                    if (summeVBEZ <= diff)
                    {
                        diff -= summeVBEZ;
                        // Here the gross (SVBrutto) is what fills beitragAE, charged at the chosen
                        // rate up to the remaining diff.
                        if (input.getSVBrutto() > diff)
                        {
                            beitragAE = MathUtilsJN.roundDefault(diff * beitragssatz);
                        }
                        else
                        {
                            beitragAE = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragssatz);
                            diff -= input.getSVBrutto();

                            // Sonstige Einkuenfte
                            if (input.getSonstige() > diff)
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(diff * beitragssatz);
                            }
                            else
                            {
                                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * beitragssatz);
                            }
                        }
                    }
                }
            }
            else
            {
                beitragMitgliedschaft = MathUtilsJN.roundDefault(input.getBBGGKV() * beitragssatz);
            }


            decimal beitragAN, beitragGesamt;
            beitragAN = beitragAE + beitragMitgliedschaft + beitragRente.getBeitragRente() + beitragRente.getBeitragRenteAusland() + beitragVBEZ.getBeitragVBEZ() + beitragVBEZ.getBeitragLAK() + beitragSonstige;
            output.setBeitragAN(beitragAN);
            // This path always writes an employer share of 0 and sets only the employee rate.
            output.setBeitragAG(0);
            beitragGesamt = beitragAN;
            output.setBeitragGesamt(beitragGesamt);

            output.setBeitragssatzAN(beitragssatz);
        }

        /// <summary>
        /// The gross is clamped into [MBG_GKVAllgemein, BBGGKV] and charged at the reduced rate,
        /// and Sonstige fills the remaining room. Example: mbg 1000, BBGGKV 4000 and gross 600 give
        /// a base of 1000 and diff 3000, so Sonstige of 3500 is charged on 3000.
        /// </summary>
        private void berechneFreiwilligAllgemein()
        {
            decimal mbg = kernparameter.getMBG_GKVAllgemein();
            decimal beitragsbezug;

            if (input.getSVBrutto() < mbg)
            {
                beitragsbezug = mbg;
            }
            else if (input.getSVBrutto() <= input.getBBGGKV())
            {
                beitragsbezug = input.getSVBrutto();
            }
            else
            {
                beitragsbezug = input.getBBGGKV();
            }

            decimal beitragAE = MathUtilsJN.roundDefault(beitragsbezug * kernparameter.getBeitragssatzGKVErmaessigt());
            decimal diff = input.getBBGGKV() - beitragsbezug;

            decimal beitragSonstige;
            // A gross at or above BBGGKV leaves diff at 0, so Sonstige then adds nothing.
            if (input.getSonstige() > diff)
            {
                beitragSonstige = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKVErmaessigt());
            }
            else
            {
                beitragSonstige = MathUtilsJN.roundDefault(input.getSonstige() * kernparameter.getBeitragssatzGKVErmaessigt());
            }

            output.setBeitragSonstige(beitragSonstige);
            output.setBeitragArbeitsentgelt(beitragAE);

            decimal beitragAN = beitragAE + beitragSonstige;
            output.setBeitragAN(beitragAN);
            output.setBeitragGesamt(beitragAN);
        }

        /// <summary>
        /// The pension parts are always charged. Gross, VBEZ/LAK and Arbeitseinkommen are added
        /// only when the pensions stay within BBGGKV. The employer share written at the end comes
        /// solely from iOBeitragAN.
        /// </summary>
        private void berechneKVDR()
        {
            InternalOutput iOBeitragAN = new InternalOutput();        //arbeitnehmer
            decimal beitragKVDR = 0;                        //3. Teil der Formel: KVDR aus Arbeitsverhaeltinis und anderen Einnahmen                 [€ als decimal]

            decimal summeRente = input.getRente() + input.getRenteAusland();                             //Addiere die Einnahmesumme aus Rentenbezug                                                       [€ als decimal]
            InternalOutput iOBeitragRente = berechneBeitraegeRente();

            InternalOutput iOBeitragVBEZ = new InternalOutput();   //2. Teil der Formel: KVDR aus VBEZ und Arbeitseinkommen                 [€ als decimal]

            //if: ueberschreitet Rentenbezug BBG?
            if (summeRente <= input.getBBGGKV())
            {
                // Bereinigung der Zahlungspflicht für AN & AG im Falle SV-Brutto > 0
                if (input.getSVBrutto() > 0)
                {
                    iOBeitragAN = berechneArbeitnehmer(false, true);
                }
                else 	//if: wenn KVDR WITHOUT AG Anteil
                {
                    iOBeitragAN.setBeitragAG(0);
                }

                // Last-NettoPension sowie [brutto-]VBEZ Rechnung:
                decimal diff = input.getBBGGKV() - input.getSVBrutto() - summeRente;
                decimal summeVBEZ = input.getVBEZ() + input.getLAK();
                iOBeitragVBEZ = berechneBeitraegeVBEZ(summeVBEZ, Math.Max(0m, diff));

                // The third part is charged when VBEZ+LAK are at most a twentieth of
                // Bezugsgroesse_GKVPV_West, or when they fit into diff. Otherwise beitragKVDR
                // stays 0. A negative diff fails the second test for any non-negative sum.
                if (kernparameter.getBezugsgroesse_GKVPV_West() / 20 >= summeVBEZ)
                {
                    beitragKVDR = berechneKVDRTeil3(summeRente, summeVBEZ);
                }
                else if (summeVBEZ <= diff)
                {
                    // VBEZ ist immer in GKV - BBG enthalten. Es gelten daher immer die allgemeinen Regeln für Freiwillige. Korrektur Arbeitgeber / Arbeitnehmer über RV fällt unter 3.
                    beitragKVDR = berechneKVDRTeil3(summeRente, summeVBEZ);
                }
            }

            output.setBeitragRente(iOBeitragRente.getBeitragRente());
            output.setBeitragRenteAusland(iOBeitragRente.getBeitragRenteAusland());
            output.setBeitragVBEZ(iOBeitragVBEZ.getBeitragVBEZ());
            output.setBeitragLAK(iOBeitragVBEZ.getBeitragLAK());
            // The third part, based on Arbeitseinkommen, is written as BeitragArbeitseinkommen.
            output.setBeitragArbeitseinkommen(beitragKVDR);

            decimal beitragAN = iOBeitragAN.getBeitragAN() + iOBeitragRente.getBeitragRente() +
            				   	iOBeitragRente.getBeitragRenteAusland() + iOBeitragVBEZ.getBeitragVBEZ() +
                                iOBeitragVBEZ.getBeitragLAK() + beitragKVDR;

            output.setBeitragAN(beitragAN);
            output.setBeitragAG(iOBeitragAN.getBeitragAG());
            // The total adds the employer share from berechneArbeitnehmer to the employee sum.
            output.setBeitragGesamt(beitragAN + iOBeitragAN.getBeitragAG());
        }

        /// <summary>
        /// Arbeitseinkommen is charged at the full rate only when it exceeds a twentieth of
        /// Bezugsgroesse_GKVPV_West. It is capped at the room left after pensions, VBEZ/LAK and
        /// gross, floored at zero. Example: BBGGKV 4000, pensions 2000, VBEZ 500 and gross 1000
        /// give diff 500, so an eligible income of 800 is charged on 500.
        /// </summary>
        private decimal berechneKVDRTeil3(decimal summeRente, decimal summeVBEZ)
        {
            decimal beitragKVDR = 0;

            decimal diff = Math.Max(0, input.getBBGGKV() - summeRente - summeVBEZ - input.getSVBrutto());
            if (kernparameter.getBezugsgroesse_GKVPV_West() / 20 < input.getArbeitseinkommen())
            {
                // 	AE > BG/20 = volle KVDR
                if (input.getArbeitseinkommen() > diff)
                {
                    beitragKVDR = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
                }
                else
                {
                    beitragKVDR = MathUtilsJN.roundDefault(input.getArbeitseinkommen() * kernparameter.getBeitragssatzGKV());
                }
            }
            return beitragKVDR;
        }


        /// <summary>
        /// The domestic pension is charged at the _AN rate, with ZuschussRV at the _AG rate, and
        /// the foreign pension at 0.082. Above BBGGKV the limit is split by each pension's share.
        /// Example: domestic 3000, foreign 1000 and BBGGKV 3000 give 2250 and 750. With only a
        /// foreign pension above the limit, ZuschussRV is not written.
        /// </summary>
        private InternalOutput berechneBeitraegeRente()
        {
            InternalOutput internalOutput = new InternalOutput();

            decimal beitragRenteInland = 0;
            decimal beitragRenteAusland = 0;

            decimal summeRente = input.getRente() + input.getRenteAusland();
            output.setBeitragssatzRenteAusland(0.082m);
            if (summeRente > input.getBBGGKV())
            {
                if (input.getRenteAusland() > 0)
                {
                    if (input.getRente() > 0)
                    {
                        decimal anteilInland = input.getRente() / summeRente;
                        decimal anteilAusland = input.getRenteAusland() / summeRente;

                        output.setZuschussRV(MathUtilsJN.roundDefault(anteilInland * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
                        beitragRenteInland = MathUtilsJN.roundDefault(anteilInland * input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
                        beitragRenteAusland = MathUtilsJN.roundDefault(anteilAusland * input.getBBGGKV() * 0.082m);
                    }
                    else
                    {
                        beitragRenteAusland = MathUtilsJN.roundDefault(input.getBBGGKV() * 0.082m);
                    }
                }
                else
                {
                    output.setZuschussRV(MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG()));
                    beitragRenteInland = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AN());
                }
            }
            else
            {
                output.setZuschussRV(MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG()));
                beitragRenteInland = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AN());
                beitragRenteAusland = MathUtilsJN.roundDefault(input.getRenteAusland() * 0.082m);
            }

            internalOutput.setBeitragRente(beitragRenteInland);
            internalOutput.setBeitragRenteAusland(beitragRenteAusland);
            return internalOutput;
        }

        /// <summary>
        /// VBEZ is charged at the full rate and LAK at 0.082, in full when they fit into diff.
        /// Otherwise diff is split by their shares of summeVBEZ, which callers pass as VBEZ+LAK.
        /// Example: VBEZ 600, LAK 400 and diff 500 give bases of 300 and 200.
        /// </summary>
        private InternalOutput berechneBeitraegeVBEZ(decimal summeVBEZ, decimal diff)
        {
            InternalOutput internalOutput = new InternalOutput();

            decimal beitragVBEZ = 0;
            decimal beitragLAK = 0;


            output.setBeitragssatzLAK(0.082m);
            if (summeVBEZ > diff)
            {
                if (input.getLAK() > 0)
                {
                    if (input.getVBEZ() > 0)
                    {
                        decimal anteilVBEZ = input.getVBEZ() / summeVBEZ;
                        decimal anteilLAK = input.getLAK() / summeVBEZ;

                        beitragVBEZ = MathUtilsJN.roundDefault(anteilVBEZ * diff * kernparameter.getBeitragssatzGKV());
                        beitragLAK = MathUtilsJN.roundDefault(anteilLAK * diff * 0.082m);
                    }
                    else
                    {
                        beitragLAK = MathUtilsJN.roundDefault(diff * 0.082m);
                    }
                }
                else
                {
                    beitragVBEZ = MathUtilsJN.roundDefault(diff * kernparameter.getBeitragssatzGKV());
                }
            }
            else
            {
                // In the fitting case the amounts come from the input values directly, not from
                // summeVBEZ.
                beitragVBEZ = MathUtilsJN.roundDefault(input.getVBEZ() * kernparameter.getBeitragssatzGKV());
                beitragLAK = MathUtilsJN.roundDefault(input.getLAK() * 0.082m);
            }

            internalOutput.setBeitragVBEZ(beitragVBEZ);
            internalOutput.setBeitragLAK(beitragLAK);

            return internalOutput;
        }

        /// <summary>
        /// Only a negative gross is rejected, and every other input returns true.
        /// </summary>
        private bool validateInput()
        {
            // Check for invalid input
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
