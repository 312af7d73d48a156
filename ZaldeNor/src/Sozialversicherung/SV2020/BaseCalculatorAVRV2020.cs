/*
 * Holds the contribution logic shared by the 2020 calculators whose inputs implement IInputAVRV. A
 * subclass picks berechneDefault, berechneGleitzone or berechneAzubi and passes the full
 * contribution rate. Each routine halves the rate between employee and employer, then writes the
 * amounts, the total and both rates to the shared output. The 2020 core parameters are loaded once
 * in the constructor.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.SV2019;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2020
{
    public abstract class BaseCalculatorAVRV2020<T> where T : IInputAVRV
    {
        protected readonly T input;
        protected readonly IOutputSV output;
        protected readonly IKernparameterSV kernparameter;

        protected BaseCalculatorAVRV2020(T input, IOutputSV output)
        {
            this.input = input;
            this.output = output;
            this.kernparameter = KernparameterSV.getKernparameter(2020);
        }

        protected void berechneDefault(Decimal beitragsatz)
        {
            Decimal brutto_AN;
            Decimal brutto_AG;

            // Above the pension ceiling both bases are capped at it. Below the ceiling the
            // employee base goes through getGleitzonenEntgelt, which keeps the gross outside the
            // transition zone, while the employer base is the plain gross.
            if (this.input.getSVBrutto() > this.input.getBBGGRV())
            {
                brutto_AN = input.getBBGGRV();
                brutto_AG = input.getBBGGRV();
            }
            else
            {
                brutto_AN = SV_Tools.getGleitzonenEntgelt(input,kernparameter);
                brutto_AG = this.input.getSVBrutto();
            }

            this.output.setBruttoAN(brutto_AN);
            this.output.setBruttoAG(brutto_AG);

            Decimal beitragsatzAN = this.getHalberBeitragsatz(beitragsatz);
            // Each side is rounded on its own before the total is formed, so the total is the sum
            // of two rounded halves, not one rounded full amount.
            Decimal beitragAN = MathUtilsJN.roundDefault(MathUtilsJN.multiply(brutto_AN,this.getHalberBeitragsatz(beitragsatz)));
            Decimal beitragAG = MathUtilsJN.roundDefault(MathUtilsJN.multiply(brutto_AG, this.getHalberBeitragsatz(beitragsatz)));

            // Pensioners owe no employee share, but the employer amount and employer rate remain,
            // so the total equals the employer amount.
            if (this.input.isIstRentner())
            {
                beitragAN = 0;
                beitragsatzAN = 0;
            }

            this.output.setBeitragAN(beitragAN);
            this.output.setBeitragAG(beitragAG);
            this.output.setBeitragGesamt(beitragAG + beitragAN);
            this.output.setBeitragssatzAN(beitragsatzAN);
            this.output.setBeitragssatzAG(this.getHalberBeitragsatz(beitragsatz));
        }

        /// <summary>
        /// Writes no BruttoAN or BruttoAG itself, so the caller sets them beforehand.
        /// </summary>
        protected void berechneGleitzone(Decimal beitragsatz)
        {
            Decimal gleitzonenBrutto = SV_Tools.getGleitzonenEntgelt(this.input, this.kernparameter);

            // The total is twice the rounded half-contribution on the reduced base; the employer
            // pays half of the actual gross and the employee pays the rest. For example, with
            // gross 800, reduced base 700 and rate 0.1: total 2*35=70, employer 40, employee 30,
            // employee rate 30/800=0.0375.
            Decimal beitrag = MathUtilsJN.roundDefault(gleitzonenBrutto * this.getHalberBeitragsatz(beitragsatz));
            Decimal gesamtBeitrag = beitrag * 2;

            this.output.setBeitragGesamt(gesamtBeitrag);

            Decimal beitragAG = MathUtilsJN.roundDefault(this.input.getSVBrutto() * this.getHalberBeitragsatz(beitragsatz));
            this.output.setBeitragAG(beitragAG);

            Decimal beitragAN = gesamtBeitrag - beitragAG;
            // For pensioners the employee share drops to zero and the total shrinks to the
            // employer amount.
            if (this.input.isIstRentner())
            {
                beitragAN = 0;
                this.output.setBeitragGesamt(beitragAG);
                this.output.setBeitragssatzAN(0);
            }
            else
            {
                this.output.setBeitragssatzAN(beitragAN / this.input.getSVBrutto());
            }
            this.output.setBeitragAN(beitragAN);

            this.output.setBeitragssatzAN(beitragAN / this.input.getSVBrutto());
            this.output.setBeitragssatzAG(this.getHalberBeitragsatz(beitragsatz));
        }

        protected void berechneAzubi(Decimal beitragsatz)
        {
            Decimal brutto_AN;
            Decimal brutto_AG;

            // At or below the low-earner limit the employer carries the whole contribution at the
            // full rate, and no bases are written.
            if (this.input.getSVBrutto() <= kernparameter.getGeringverdienergrenze())
            {
                this.output.setBeitragAN(0);
                Decimal beitrag = MathUtilsJN.roundDefault(this.input.getSVBrutto() * beitragsatz);
                this.output.setBeitragAG(beitrag);
                this.output.setBeitragGesamt(beitrag);
                this.output.setBeitragssatzAN(0);
                this.output.setBeitragssatzAG(beitragsatz);
                return;
            }

            // Above that limit trainees are split half and half like regular earners, but without
            // any transition-zone reduction: both bases are the gross, capped at the pension
            // ceiling.
            if (this.input.getSVBrutto() > input.getBBGGRV())
            {
                brutto_AN = input.getBBGGRV();
                brutto_AG = input.getBBGGRV();
            }
            else
            {
                brutto_AN = this.input.getSVBrutto();
                brutto_AG = this.input.getSVBrutto();
            }

            this.output.setBruttoAN(brutto_AN);
            this.output.setBruttoAG(brutto_AG);

            Decimal beitragsatzAN = this.getHalberBeitragsatz(beitragsatz);
            Decimal beitragAN = MathUtilsJN.roundDefault(brutto_AN * this.getHalberBeitragsatz(beitragsatz));
            Decimal beitragAG = MathUtilsJN.roundDefault(brutto_AG * this.getHalberBeitragsatz(beitragsatz));

            if (this.input.isIstRentner())
            {
                beitragAN = 0;
                beitragsatzAN = 0;
            }

            this.output.setBeitragAN(beitragAN);
            this.output.setBeitragAG(beitragAG);
            this.output.setBeitragGesamt(beitragAG + beitragAN);
            this.output.setBeitragssatzAN(beitragsatzAN);
            this.output.setBeitragssatzAG(this.getHalberBeitragsatz(beitragsatz));
        }

        private Decimal getHalberBeitragsatz(Decimal beitragsatz)
        {
            return beitragsatz / 2;
        }
    }
}
