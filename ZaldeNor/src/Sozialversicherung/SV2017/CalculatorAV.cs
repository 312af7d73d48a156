using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    /// Die Klasse kapselt die Berechnung der Beiträge
    /// zur Arbeitslosenversicherung (AV).
    public class CalculatorAV : BaseCalculatorAVRV2017<IInputAV>
    {
        /// <summary>
        /// Input and output are handed to the base class. The parameter set for this year and the
        /// shared rate helpers come from there, since kernparameter is used here but never assigned
        /// in this file.
        /// </summary>
        public CalculatorAV(IInputAV input, IOutputSV output) : base(input, output)
        {
        }

        /// Methode zum Starten der Berechnung.
        public void calculate()
        {
            // validateInput either throws or returns true, so a negative SV gross aborts with an
            // exception before any output field is written.
            if (validateInput())
            {
                //Je nach Versicherungsstatus verschiedene Berechnungen starten
                switch (input.getVersicherungsstatus())
                {
                    // Exempt persons get every amount and both rates set to zero, so no stale
                    // value from an earlier run is left on the output.
                    case VersicherungsstatusAVRV.FREI: //Befreiung von der Versichertenpflicht
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;
                    // The voluntary contribution is based on the reference amount from the input,
                    // not on the gross pay. Example: a base of 2975 at a 3.0 % rate gives 89.25,
                    // all of it on the employee side.
                    case VersicherungsstatusAVRV.FREIWILLIG: //freiwillige Versicherung
                        //Freiwillig Versicherte zahlen den vollen Beitrag allein
                        decimal beitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzAV());
                        output.setBeitragAN(beitrag);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(beitrag);
                        output.setBeitragssatzAN(kernparameter.getBeitragssatzAV());
                        output.setBeitragssatzAG(0);
                        break;
                    // Only compulsory insurance splits the gross into an employee base and an
                    // employer base before the rules for trainees, mini-jobs and the sliding zone
                    // are applied.
                    case VersicherungsstatusAVRV.PFLICHT: //Pflichtversicherung
                        //Bei 0 Euro brutto gibt es keine Beiträge und das Aufteilen erübrigt sich damit.
                        if(input.getSVBrutto() == 0)
                        {
                            // A zero gross returns before the split, so BruttoAN and BruttoAG stay
                            // unset for this case.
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
                            // Trainees are never put through the sliding-zone reduction; their
                            // full gross is the employee base.
                            output.setBruttoAN(input.getSVBrutto());
                        } else
                        {
                            // Everyone else gets the reduced sliding-zone pay as the employee
                            // base. It is computed even when the gross lies outside the zone, so
                            // SV_Tools must return a sensible value there too.
                            output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                        }
                        // The employer base is always the full gross, in or out of the sliding
                        // zone.
                        output.setBruttoAG(input.getSVBrutto());
                        // Must run after both gross bases are set, because the shared calculation
                        // routines read them from the output.
                        berechnePflichtversichert();
                        break;
                    default:
                        break;
                }
            }
        }

        /// Berechnung für pflichtversicherte AV.
        private void berechnePflichtversichert()
        {
            //bei Azubis gibt es keine Sonderregeln
            if (input.isIstAzubi())
            {
                // The trainee check comes before the mini-job limit, so a trainee with a gross at
                // or below that limit still pays the normal rate.
                berechneAzubi(kernparameter.getBeitragssatzAV());
                return;
            }
            //bei einem Entgelt bis zur Minijobgrenze ist die AV befreit
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                // A gross equal to the mini-job limit counts as exempt because the comparison is
                // <=.
                output.setBeitragAN(0);
                output.setBeitragAG(0);
                output.setBeitragGesamt(0);
                output.setBeitragssatzAN(0);
                output.setBeitragssatzAG(0);
                return;
            }
            //Gleitzone Midijob
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                // Reached only for a gross above the mini-job limit and up to and including the
                // midi-job limit.
                berechneGleitzone(kernparameter.getBeitragssatzAV());
                return;
            }
            //A) Berechnung des vollen AV-Beitrags
            berechneDefault(kernparameter.getBeitragssatzAV());
        }

        /// Input validieren.
        private Boolean validateInput()
        {
            // Zero is allowed and is handled as "no contributions" in calculate.
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }

    }

}
