/*
 * Computes RV contributions from the SV gross and writes amounts, rates and assessed gross values
 * into the output object. calculate validates the input and branches on the status; PFLICHT splits
 * into Azubi, Arbeitnehmer and self-employed cases, and the latter without isIstRegelbeitrag fall
 * back to the FREIWILLIG rule. Rates and thresholds come from the inherited kernparameter.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016 {
    public class CalculatorRV : BaseCalculatorAVRV2016<IInputRV> {
        public CalculatorRV(IInputRV input, IOutputSV output) : base(input, output) {}

        
        /// <summary>
        /// FREI and PFLICHT with zero gross zero all amounts and rates; FREIWILLIG reports the SV
        /// gross as both AN and AG gross before berechneFreiwillig may overwrite BruttoAN.
        /// </summary>
        public void calculate() {
            if (validateInput()) {
                VersicherungsstatusAVRV versicherungsstatus = input.getVersicherungsstatus();

                switch (versicherungsstatus) {
                    case VersicherungsstatusAVRV.FREI:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;

                    case VersicherungsstatusAVRV.FREIWILLIG:
                        output.setBruttoAN(input.getSVBrutto());
                        output.setBruttoAG(input.getSVBrutto());
                        berechneFreiwillig();
                        break;

                    case VersicherungsstatusAVRV.PFLICHT:
                        if (input.getSVBrutto() == 0) {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                        }
                        else {
                            if (input.isIstAzubi()) {
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else {
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }

                            output.setBruttoAG(input.getSVBrutto());
                            berechnePflichtversichert();
                        }
                        break;
                }

                // After the switch, WERKSTATT resets BruttoAN to 0 whatever the status, overriding
                // any value set above.
                Pflichtversorgung? pflichtversorgung = input.getPflichtversorgung();
                if (pflichtversorgung == Pflichtversorgung.WERKSTATT && pflichtversorgung != null) {
                    output.setBruttoAN(0);
                }
            }
        }


        /// <summary>
        /// Azubi is checked before isIstArbeitnehmer, so it wins when both are set; anyone with
        /// neither flag goes to berechneSelbstaendigPflicht.
        /// </summary>
        private void berechnePflichtversichert() {
            if (input.isIstAzubi()) {
                berechneAzubi(kernparameter.getBeitragssatzRV());
            }
            else if (input.isIstArbeitnehmer()) {
                berechneArbeitnehmer();
            }
            else {
                berechneSelbstaendigPflicht();
            }
        }


        private void berechneSelbstaendigPflicht() {
            decimal beitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzRV());

            if (input.isIstRegelbeitrag()) {
                output.setBeitragAN(beitrag);
                output.setBeitragAG(0);
                output.setBeitragGesamt(beitrag);
                output.setBeitragssatzAG(0);
                output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
                return;
            }

            berechneFreiwillig();
        }


        /// <summary>
        /// A preset contribution wins; otherwise SVBrutto is clamped between Minijobgrenze and
        /// BBGGRV and BruttoAN is overwritten with the bound used. Example: floor 500, cap 6000:
        /// gross 300 is assessed as 500, 7000 as 6000.
        /// </summary>
        private void berechneFreiwillig() {
            decimal beitrag;

            if (input.isIstBeitragsvorgabe()) {
                beitrag = input.getBeitragVorgegeben();
            }
            else if (input.getSVBrutto() < kernparameter.getMinijobgrenze()) {
                output.setBruttoAN(kernparameter.getMinijobgrenze());
                beitrag = MathUtilsJN.roundDefault(kernparameter.getMinijobgrenze() * kernparameter.getBeitragssatzRV());
            }
            else if (input.getSVBrutto() > input.getBBGGRV()) {
                output.setBruttoAN(input.getBBGGRV());
                beitrag = MathUtilsJN.roundDefault(input.getBBGGRV() * kernparameter.getBeitragssatzRV());
            }
            else {
                beitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzRV());
            }

            output.setBeitragAN(beitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitrag);
            output.setBeitragssatzAG(0);
            output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
        }


        private void berechneArbeitnehmer() {
            // Up to the Minijobgrenze the employer pays its minijob rate on the gross, unrounded;
            // the employee pays only with isIstAufstockung.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze()) {
                output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobRV());
                decimal beitragAG = input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobRV();
                output.setBeitragAG(beitragAG);

                decimal bsN;
                decimal beitragN;

                if (input.isIstAufstockung()) {
                    // The employee tops up to the full rate on the minimum: MBG 200, rate 0.2, AG
                    // rate 0.15, gross 100 give AG 15, full 40, AN 25, derived rate 0.25. Gross is
                    // positive here, as zero-gross PFLICHT never arrives.
                    if (input.getSVBrutto() < kernparameter.getMBGMinijobRV()) {
                        decimal diff = MathUtilsJN.round(kernparameter.getMBGMinijobRV() * kernparameter.getBeitragssatzRV(), 2) - beitragAG;
                        beitragN = diff;
                        bsN = beitragN / input.getSVBrutto();
                    }
                    else {
                        bsN = kernparameter.getBeitragssatzRV() - kernparameter.getBeitragssatzAGMinijobRV();
                        beitragN = MathUtilsJN.round(input.getSVBrutto() * bsN, 2);
                    }
                }
                else {
                    bsN = 0;
                    beitragN = 0;
                }

                output.setBeitragssatzAN(bsN);
                output.setBeitragAN(beitragN);
                output.setBeitragGesamt(beitragAG + beitragN);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze()) {
                berechneGleitzone(kernparameter.getBeitragssatzRV());
            }
            else {
                berechneDefault(kernparameter.getBeitragssatzRV());
            }
        }


        /// <summary>
        /// Negative SVBrutto or BeitragVorgegeben throws; otherwise always true.
        /// </summary>
        private bool validateInput() {
            if (input.getSVBrutto() < 0)
                throw new Exception("SVBrutto < 0");
            if (input.getBeitragVorgegeben() < 0)
                throw new Exception("BeitragVorgegeben < 0");
            return true;
        }
    }
}
