/*
 * Serves as the base for pension and unemployment insurance calculators on 2015 parameters,
 * sharing the input, output and kernparameter fields with subclasses. A subclass picks one of
 * three routines by the employee's band and passes in the full rate. Each routine writes bases,
 * amounts and rates to the shared output, splitting the rate in halves except for low-earning
 * trainees, whose employer pays all of it. Pensioners keep the employer share but owe no employee
 * share.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;

using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
    public abstract class BaseCalculatorAVRV2015<T>
        where T : IInputAVRV
    {
        protected readonly T input;
        protected readonly IOutputSV output;

        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorAVRV2015(T input, IOutputSV output)
        {
            this.input = input;
            this.output = output;
            // The year is fixed at construction, so every routine uses the 2015 limits and the
            // 2015 transition factor.
            this.kernparameter = KernparameterSV.getKernparameter(2015);
        }

        /**
         * Berechnet den Arbeitnehmer- und Arbeitgeberbeitrag fuer RV bzw. AV.
         * 
         * @param beitragsatz
         */
        protected void berechneDefault(decimal beitragsatz)
        {
            decimal svBeitragAnteilAN;
            decimal svBeitragAnteilAG;
            // Above the pension ceiling both sides use the ceiling. At or below it, the employee
            // base goes through the transition-zone reduction while the employer base stays the
            // full gross.
            if (input.getSVBrutto() > input.getBBGGRV())
            {
                svBeitragAnteilAN = input.getBBGGRV();
                svBeitragAnteilAG = input.getBBGGRV();
            }
            else
            {
                svBeitragAnteilAN = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
                svBeitragAnteilAG = input.getSVBrutto();
            }
            output.setBruttoAN(svBeitragAnteilAN);
            output.setBruttoAG(svBeitragAnteilAG);

            var beitragssatzAN = getHalberBeitragsatz(beitragsatz);
            // Each share is its own base times half the rate, rounded separately; with equal bases
            // both amounts match.
            decimal beitragAN = MathUtilsJN.roundDefault(MathUtilsJN.multiply(svBeitragAnteilAN, getHalberBeitragsatz(beitragsatz)));
            decimal beitragAG = MathUtilsJN.roundDefault(MathUtilsJN.multiply(svBeitragAnteilAG, getHalberBeitragsatz(beitragsatz)));

            // Check if Rentner
            if (input.isIstRentner())
            {
                // Only the employee side is cleared, so the employer amount and rate stay and the
                // total becomes the employer share alone.
                beitragAN = 0m;
                beitragssatzAN = 0m;
            }

            output.setBeitragAN(beitragAN);
            output.setBeitragAG(beitragAG);
            output.setBeitragGesamt(beitragAG + beitragAN);
            output.setBeitragssatzAN(beitragssatzAN);
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /**
         * Berechnet den Arbeitnehmer- und Arbeitgeberbeitrag fuer RV bzw. AV für Gleitzone innerhalb MiJob.
         * 
         * @param beitragsatz
         * 
         */
        protected void berechneGleitzone(decimal beitragsatz)
        {
            var gleitzonenEntgelt = SV_Tools.getGleitzonenEntgelt(input, kernparameter);
            // Beitrag AN- und AG-Anteil muessen identisch sein
            decimal beitragAnHalbProzent = MathUtilsJN.roundDefault(gleitzonenEntgelt * getHalberBeitragsatz(beitragsatz));
            // The total is twice one rounded half share on the reduced base; it is set before the
            // employer share is known and replaced at the end.
            decimal beitragGesamt = beitragAnHalbProzent*2m;
            output.setBeitragGesamt(beitragGesamt);

            //AG-Anteil ist Abzuege bei einem normalen Brutto - Beitrag AN- und AG-Anteil muessen identisch sein
            decimal beitragAG = MathUtilsJN.roundDefault(input.getSVBrutto()*getHalberBeitragsatz(beitragsatz));
            output.setBeitragAG(beitragAG);
            // Gesamtbeitrag - AG-Anteil = AN-Anteil
            decimal beitragAN = beitragGesamt - beitragAG;
            if (input.isIstRentner())
            // Arbeitnehmeranteil bei Rentner ist immer Null in der Gleitzone
            {
                beitragAN = 0m;
                output.setBeitragssatzAN(0m);
            }
            else
            {
                // The employee rate is the effective one, the employee amount over the full gross,
                // for example 40 over 600.
                output.setBeitragssatzAN(beitragAN/input.getSVBrutto());
            }


            output.setBeitragAN(beitragAN);
            // Recomputes the total from the final shares, so for a pensioner it is the employer
            // share alone rather than the doubled half.
            output.setBeitragGesamt(beitragAG + beitragAN);

            // Beitragssaetze
            output.setBeitragssatzAN(beitragAN/input.getSVBrutto());
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /**
         * Berechnet den Beitrag innerhalb der Ausbildungsverhaeltnisse
         * 
         * @param beitragsatz
         * 
         */

        protected void berechneAzubi(decimal beitragsatz)
        {
            // At or below the trainee low-earner limit the employer pays the whole rate on the
            // uncapped gross, and this branch sets no brutto fields.
            if (input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                // Alles AG, kein AN
                output.setBeitragAN(0m);
                var beitragsGesamt = MathUtilsJN.roundDefault(input.getSVBrutto() * beitragsatz);
                output.setBeitragAG(beitragsGesamt);
                output.setBeitragGesamt(beitragsGesamt);
                // Beitragssaetze
                output.setBeitragssatzAN(0m);
                output.setBeitragssatzAG(beitragsatz);
                return;
            }

            decimal svBeitragAnteilAN;
            decimal svBeitragAnteilAG;
            // Above that limit trainees get no transition-zone reduction; both bases are the gross
            // capped at the pension ceiling.
            if (input.getSVBrutto() > input.getBBGGRV())
            {
                svBeitragAnteilAN = input.getBBGGRV();
                svBeitragAnteilAG = input.getBBGGRV();
            }
            else
            {
                svBeitragAnteilAN = input.getSVBrutto();
                svBeitragAnteilAG = input.getSVBrutto();
            }
            output.setBruttoAN(svBeitragAnteilAN);
            output.setBruttoAG(svBeitragAnteilAG);

            var beitragsatzAN = getHalberBeitragsatz(beitragsatz);
            // One rounded amount serves as both the AN and the AG share; pensioners pay no AN
            // share.
            decimal beitrag = MathUtilsJN.roundDefault(svBeitragAnteilAN * getHalberBeitragsatz(beitragsatz));
            decimal beitragAN = beitrag;

            // Check if Rentner
            if (input.isIstRentner())
            {
                beitragAN = 0m;
                beitragsatzAN = 0m;
            }

            output.setBeitragAN(beitragAN);
            output.setBeitragAG(beitrag);
            output.setBeitragGesamt(beitrag + beitragAN);
            output.setBeitragssatzAN(beitragsatzAN);
            output.setBeitragssatzAG(getHalberBeitragsatz(beitragsatz));
        }

        /**
         * Aktueller Beitrag ist immer halber Beitragsatz (Arbeitgeber / Arbeitnehmer teilen sich den Beitrag)
         */

        private decimal getHalberBeitragsatz(decimal beitragsatz)
        {
            return beitragsatz/2m;
        }
    }
}
