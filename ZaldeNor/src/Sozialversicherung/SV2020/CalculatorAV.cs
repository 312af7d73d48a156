/*
 * Calculates 2020 unemployment-insurance contributions using the shared base routines. calculate
 * dispatches on the insurance status. Exempt cover yields zeros, and voluntary cover charges the
 * reference value at the AV rate to the employee alone. Compulsory cover writes the assessment
 * bases, then picks a routine by trainee status and earnings band; any other status leaves the
 * output untouched.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.SV2019;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2020
{
    public class CalculatorAV : BaseCalculatorAVRV2020<IInputAV>
    {
        public CalculatorAV(IInputAV input, IOutputSV output) : base(input, output)
        {
        }

        public void calculate()
        {
            if (this.validateInput())
            {
                switch (this.input.getVersicherungsstatus())
                {
                    case VersicherungsstatusAVRV.FREI:
                        this.output.setBeitragAN(0);
                        this.output.setBeitragAG(0);
                        this.output.setBeitragGesamt(0);
                        this.output.setBeitragssatzAN(0);
                        this.output.setBeitragssatzAG(0);
                        return;
                    case VersicherungsstatusAVRV.FREIWILLIG:
                        // Voluntary cover ignores the gross. For example, a reference value of
                        // 3000 at a rate of 0.02 gives 60.00, all charged to the employee.
                        Decimal beitragsatzAV = MathUtilsJN.roundDefault(this.input.getBezugsgroesseAVRV() * this.kernparameter.getBeitragssatzAV());
                        this.output.setBeitragAN(beitragsatzAV);
                        this.output.setBeitragAG(0);
                        this.output.setBeitragGesamt(beitragsatzAV);
                        this.output.setBeitragssatzAN(this.kernparameter.getBeitragssatzAV());
                        this.output.setBeitragssatzAG(0);
                        return;
                    case VersicherungsstatusAVRV.PFLICHT:
                        // A zero gross returns before any base is written, so BruttoAN and
                        // BruttoAG stay unset.
                        if (this.input.getSVBrutto() == 0)
                        {
                            this.output.setBeitragAN(0);
                            this.output.setBeitragAG(0);
                            this.output.setBeitragGesamt(0);
                            this.output.setBeitragssatzAN(0);
                            this.output.setBeitragssatzAG(0);
                            return;
                        }
                        else
                        {
                            // These bases are written before the routine runs. berechneDefault and
                            // the above-low-earner path of berechneAzubi overwrite them, while
                            // berechneGleitzone and the mini-job path keep them.
                            if (this.input.isIstAzubi())
                            {
                                output.setBruttoAN(this.input.getSVBrutto());
                            }
                            else
                            {
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input,this.kernparameter));
                            }
                            output.setBruttoAG(this.input.getSVBrutto());
                            this.berechnePflichtversichert();
                        }
                        break;
                    default:
                        return;
                }
            }
        }

        private void berechnePflichtversichert()
        {
            // The trainee check comes first, so a trainee earning below the mini-job limit is
            // still charged through berechneAzubi instead of getting zeros.
            if (this.input.isIstAzubi())
            {
                this.berechneAzubi(this.kernparameter.getBeitragssatzAV());
                return;
            }

            // Earnings bands: up to the mini-job limit nothing is due; above it, up to and
            // including the midi-job limit, the transition-zone routine applies; above that, the
            // default split applies.
            if (this.input.getSVBrutto() <= this.kernparameter.getMinijobgrenze())
            {
                this.output.setBeitragAN(0);
                this.output.setBeitragAG(0);
                this.output.setBeitragGesamt(0);
                this.output.setBeitragssatzAN(0);
                this.output.setBeitragssatzAG(0);
                return;
            }
            else
            {
                if (this.input.getSVBrutto() <= this.kernparameter.getMidijobgrenze())
                {
                    this.berechneGleitzone(this.kernparameter.getBeitragssatzAV());
                    return;
                }
            }
            this.berechneDefault(this.kernparameter.getBeitragssatzAV());
        }

        private bool validateInput()
        {
            // Only a negative gross throws; a zero gross is handled in calculate.
            if (this.input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }

            return true;
        }
    }
}
