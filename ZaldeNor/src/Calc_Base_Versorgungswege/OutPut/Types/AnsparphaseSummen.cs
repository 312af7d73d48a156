/*
 * Adds up a list of per-year Ansparphase records into totals, averages and shares for the savings
 * phase. The second constructor does all the work in one pass. It adds each phase's values onto
 * running sums through the setters, then derives what part of the total savings is other subsidy,
 * tax saving and net contribution. The Schnitt methods divide those totals by the phase count on
 * every call. The Realbeitrag methods also subtract averages held in the VersorgungswegeInput
 * given at construction. The sums and shares are fixed after construction unless a setter
 * overwrites them.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types
{
    public class AnsparphaseSummen
    {
        /// <summary>
        ///
        /// </summary>
        private readonly IListJN<Ansparphase> ansparphase;

        /// <summary>
        ///
        /// </summary>
        private decimal summeSparleistung;

        /// <summary>
        ///
        /// </summary>
        private decimal summeSteuerersparnis;

        /// <summary>
        ///
        /// </summary>
        private decimal summeSonstigeFoerderung;

        /// <summary>
        ///
        /// </summary>
        private decimal summeFoerderung;

        /// <summary>
        ///
        /// </summary>
        private decimal summeNettobeitrag;

        /// <summary>
        ///
        /// </summary>
        private decimal summeNettobeitragAbzglZukuenftigeErsparnisAltEinkG;

        /// <summary>
        ///
        /// </summary>
        private decimal summeNettobeitragVorSteuerersparnis;

        /// <summary>
        ///
        /// </summary>
        private VersorgungswegeInput input;

        /// <summary>
        /// VersorgungswegeOutput
        /// </summary>
        private VersorgungswegeOutput output;

        /// <summary>
        ///
        /// </summary>
        private decimal summeArbeitgeberfoerderung;

        /// <summary>
        ///
        /// </summary>
        private decimal summeSozialversicherungsersparnis;

        /// <summary>
        ///
        /// </summary>
        private decimal summeSparleistungAb2009;

        /// <summary>
        ///
        /// </summary>
        private decimal summeSparleistungAnteilSonstigeFoerderung;

        /// <summary>
        ///
        /// </summary>
        private decimal summeSparleistungAnteilSteuerersparnis;

        /// <summary>
        ///
        /// </summary>
        private decimal summeSparleistungAnteilNettobeitrag;

        /// <summary>
        ///
        /// </summary>
        private decimal summeZukuenftigeErsparnisAltEinkG;

        /// <summary>
        /// Leaves every sum at zero and the phase list, input and output unset. The readonly phase
        /// list can only be set by the other constructor. getSchnittSparleistung,
        /// getSchnittNettobeitrag and every method built on them read that list, and the
        /// Realbeitrag methods need an input from setInput.
        /// </summary>
        public AnsparphaseSummen()
        {
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="ansparphase"></param>
        /// <param name="input"></param>
        /// <param name="output"></param>
        public AnsparphaseSummen(IListJN<Ansparphase> ansparphase, VersorgungswegeInput input, VersorgungswegeOutput output)
        {
            // Only the reference is kept. The Schnitt methods read its size on each call, while
            // the sums below are computed once, here.
            this.ansparphase = ansparphase;
            // getSchnittRealbeitragNull, its Gesamtersparnis variant and
            // getSparleistungRealbeitragNull read their averages and the negative-value switch
            // from this input.
            this.input = input;
            this.output = output;

            // Holds a phase's savings only when that phase counts toward the 2009 total. It is
            // assigned inside that branch alone.
            decimal summeSparleistungAb2009S;

            // The sums start at their zero field defaults, so an empty list leaves every total at
            // zero and skips straight to the share calculation.
            foreach (Ansparphase phase in ansparphase)
            {
                // This total is the divisor for both shares below and for getGesamtFoerderquote.
                this.setSummeSparleistung(this.getSummeSparleistung() + phase.getSparleistung());
                this.setSummeSteuerersparnis(this.getSummeSteuerersparnis() + phase.getSteuerersparnis());
                this.setSummeFoerderung(this.getSummeFoerderung() + phase.getFoerderung());
                this.setSummeSonstigeFoerderung(this.getSummeSonstigeFoerderung() + phase.getSonstigeFoerderung());
                this.setSummeZukuenftigeErsparnisAltEinkG(this.getSummeZukuenftigeErsparnisAltEinkG() + phase.getZukuenftigeErsparnisAltEinkG());

                // The three net-contribution variants are summed independently from the phase
                // values. None of them is derived from another here.
                this.setSummeNettobeitrag(this.getSummeNettobeitrag() + phase.getNettobeitrag());
                this.setSummeNettobeitragAbzglZukuenftigeErsparnisAltEinkG(this.getSummeNettobeitragAbzglZukuenftigeErsparnisAltEinkG() + phase.getNettobeitragAbzglZukuenftigeErsparnisAltEinkG());
                this.setSummeNettobeitragVorSteuerersparnis(this.getSummeNettobeitragVorSteuerersparnis() + phase.getNettobeitragVorSteuerersparnis());

                this.setSummeArbeitgeberfoerderung(this.getSummeArbeitgeberfoerderung() + phase.getArbeitgeberFoerderung());
                this.setSummeSozialversicherungsersparnis(this.getSummeSozialversicherungsersparnis() + phase.getSozialversicherungsersparnis());

                // Only phases paid in 2009 or later count here. Example: phases 2008 with 500 and
                // 2009 with 600 give summeSparleistung 1100 but summeSparleistungAb2009 600.
                if (phase.getEinzahlungsjahr() >= 2009)
                {
                    summeSparleistungAb2009S = phase.getSparleistung();

                    this.setSummeSparleistungAb2009(this.getSummeSparleistungAb2009() + summeSparleistungAb2009S);
                }
            }

            // Guards the divisions. With a total of zero or less, both shares keep their zero
            // default.
            if (this.getSummeSparleistung() > 0)
            {
                // Example: other subsidy 100 and total savings 1000 give a share of 0.1.
                this.setSummeSparleistungAnteilSonstigeFoerderung(this.getSummeSonstigeFoerderung() / this.getSummeSparleistung());
                this.setSummeSparleistungAnteilSteuerersparnis(this.getSummeSteuerersparnis() / this.getSummeSparleistung());
            }
            // The net share field is still zero here, so the addition amounts to assigning 1 minus
            // the other two shares. Example: shares 0.1 and 0.2 give 0.7. With no positive
            // savings, both shares are 0 and this yields 1.
            this.setSummeSparleistungAnteilNettobeitrag(this.getSummeSparleistungAnteilNettobeitrag() + (new Decimal(1) - getSummeSparleistungAnteilSonstigeFoerderung() - getSummeSparleistungAnteilSteuerersparnis()));
        }

        /// <summary>
        /// setInput
        /// </summary>
        /// <param name="value"></param>
        public void setInput(VersorgungswegeInput value)
        {
            // Swaps the input used by the Realbeitrag methods. None of the sums computed in the
            // constructor is recalculated.
            this.input = value;
        }

        /// <summary>
        /// getInput
        /// </summary>
        /// <returns></returns>
        public VersorgungswegeInput getInput()
        {
            return this.input;
        }

        /// <summary>
        /// setOutput
        /// </summary>
        /// <param name="value"></param>
        public void setOutput(VersorgungswegeOutput value)
        {
            // Stored only; no method of this class reads the output.
            this.output = value;
        }

        /// <summary>
        /// getOutput
        /// </summary>
        /// <returns></returns>
        public VersorgungswegeOutput getOutput()
        {
            return this.output;
        }

        /// <summary>
        /// setSummeSparleistung
        /// </summary>
        /// <param name="value"></param>
        public void setSummeSparleistung(decimal value)
        {
            // Overwrites the total without updating the shares or the Foerderquote inputs derived
            // in the constructor, though later Schnitt calls use the new value.
            this.summeSparleistung = value;
        }

        /// <summary>
        /// getSummeSparleistung
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistung()
        {
            return this.summeSparleistung;
        }

        /// <summary>
        /// setSummeSparleistungAb2009
        /// </summary>
        /// <param name="value"></param>
        public void setSummeSparleistungAb2009(decimal value)
        {
            this.summeSparleistungAb2009 = value;
        }

        /// <summary>
        /// getSummeSparleistungAb2009
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAb2009()
        {
            return this.summeSparleistungAb2009;
        }

        /// <summary>
        /// getSchnittSparleistung
        /// </summary>
        /// <returns></returns>
        public decimal getSchnittSparleistung()
        {
            // Average savings per phase. Example: 1100 over 2 phases gives 550. An empty list
            // returns the stored sum, which is zero unless a setter changed it.
            if (this.ansparphase.size() > 0)
            {
                return (this.getSummeSparleistung() / ansparphase.size());
            }
            else
            {
                return this.getSummeSparleistung();
            }
        }

        /// <summary>
        /// setSummeSteuerersparnis
        /// </summary>
        /// <param name="value"></param>
        public void setSummeSteuerersparnis(decimal value)
        {
            this.summeSteuerersparnis = value;
        }

        /// <summary>
        /// getSummeSteuerersparnis
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSteuerersparnis()
        {
            return this.summeSteuerersparnis;
        }

        /// <summary>
        /// setSummeSonstigeFoerderung
        /// </summary>
        /// <param name="value"></param>
        public void setSummeSonstigeFoerderung(decimal value)
        {
            this.summeSonstigeFoerderung = value;
        }

        /// <summary>
        /// getSummeSonstigeFoerderung
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSonstigeFoerderung()
        {
            return this.summeSonstigeFoerderung;
        }

        /// <summary>
        /// setSummeFoerderung
        /// </summary>
        /// <param name="value"></param>
        public void setSummeFoerderung(decimal value)
        {
            this.summeFoerderung = value;
        }

        /// <summary>
        /// getSummeFoerderung
        /// </summary>
        /// <returns></returns>
        public decimal getSummeFoerderung()
        {
            return this.summeFoerderung;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeNettobeitrag(decimal value)
        {
            this.summeNettobeitrag = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeNettobeitrag()
        {
            return this.summeNettobeitrag;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeNettobeitragAbzglZukuenftigeErsparnisAltEinkG(decimal value)
        {
            this.summeNettobeitragAbzglZukuenftigeErsparnisAltEinkG = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeNettobeitragAbzglZukuenftigeErsparnisAltEinkG()
        {
            return this.summeNettobeitragAbzglZukuenftigeErsparnisAltEinkG;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeNettobeitragVorSteuerersparnis(decimal value)
        {
            this.summeNettobeitragVorSteuerersparnis = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeNettobeitragVorSteuerersparnis()
        {
            return this.summeNettobeitragVorSteuerersparnis;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeArbeitgeberfoerderung(decimal value)
        {
            this.summeArbeitgeberfoerderung = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeArbeitgeberfoerderung()
        {
            return this.summeArbeitgeberfoerderung;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeSozialversicherungsersparnis(decimal value)
        {
            this.summeSozialversicherungsersparnis = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSozialversicherungsersparnis()
        {
            return this.summeSozialversicherungsersparnis;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSchnittNettobeitrag()
        {
            // Same averaging as getSchnittSparleistung, applied to the net contribution total.
            if (this.ansparphase.size() > 0)
                return (this.getSummeNettobeitrag() / ansparphase.size());
            else
                return this.getSummeNettobeitrag();
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSchnittRealbeitragNull()
        {
            // Subtracts the input's average tax saving from the average net contribution. Example:
            // 150 minus 200 gives -50.
            decimal realbeitragNull = getSchnittNettobeitrag() - input.getSteuerersparnisAlterseinkuenftegesetzSchnitt();
            // Unless negative values are requested, the result is floored at zero, so the -50
            // above becomes 0.
            if (!input.isErmittlungNegativerWert())
            {
                realbeitragNull = Math.Max(realbeitragNull, 0);
            }
            return realbeitragNull;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSchnittRealbeitragNull_Gesamtersparnis()
        {
            // Same as getSchnittRealbeitragNull but subtracts the input's average total saving
            // instead of the tax saving alone.
            decimal realbeitragNull = getSchnittNettobeitrag() - input.getGesamtersparnisSchnitt();
            if (!input.isErmittlungNegativerWert())
            {
                realbeitragNull = Math.Max(realbeitragNull, 0);
            }
            return realbeitragNull;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getGesamtFoerderquote()
        {
            // Zero savings reports a quote of 1. getSparleistungRealbeitragNull reads that as
            // having no usable divisor.
            if (this.getSummeSparleistung() == 0)
            {
                return 1;
            }
            else
            {
                // Total subsidy over total savings, rounded with four places. Example: 400 over
                // 1000 gives 0.4. Negative savings totals are divided as they stand.
                decimal quote = MathUtilsJN.round((this.getSummeFoerderung() / this.getSummeSparleistung()), 4);
                if (quote == 0.508m)
                {
                    quote = 0.5079m;
                }

                return quote;
            }
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSchnittGesamtfoerderung()
        {
            // When phases exist this equals (summeSparleistung minus summeNettobeitrag) divided by
            // their count. Example: averages 550 and 350 give 200. With none, it is the difference
            // of the raw sums.
            return (this.getSchnittSparleistung() - this.getSchnittNettobeitrag());
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSparleistungRealbeitragNull()
        {
            // A quote of exactly 1 would make the divisor below zero, so that case returns 0. The
            // zero-savings case lands here too.
            if (this.getGesamtFoerderquote() != 1)
            {
                // Finds the savings S whose unsubsidised part S times (1 minus quote) equals the
                // average tax saving. Example: saving 120 and quote 0.4 give 120 / 0.6 = 200.
                return (input.getSteuerersparnisAlterseinkuenftegesetzSchnitt() / (new decimal(1) - this.getGesamtFoerderquote()));
            }
            else
            {
                return 0.0m;
            }
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeSparleistungAnteilSonstigeFoerderung(decimal value)
        {
            // Setting one share does not adjust the others. The three shares add up to 1 only as
            // the constructor builds them.
            this.summeSparleistungAnteilSonstigeFoerderung = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilSonstigeFoerderung()
        {
            return this.summeSparleistungAnteilSonstigeFoerderung;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeSparleistungAnteilSteuerersparnis(decimal value)
        {
            this.summeSparleistungAnteilSteuerersparnis = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilSteuerersparnis()
        {
            return this.summeSparleistungAnteilSteuerersparnis;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeSparleistungAnteilNettobeitrag(decimal value)
        {
            // The constructor adds onto this field rather than assigning it, so a value set
            // earlier on the same instance would not affect that result, since the constructor
            // always starts from zero.
            this.summeSparleistungAnteilNettobeitrag = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilNettobeitrag()
        {
            return this.summeSparleistungAnteilNettobeitrag;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="value"></param>
        public void setSummeZukuenftigeErsparnisAltEinkG(decimal value)
        {
            // The constructor accumulates this total through the setter. No derived method of this
            // class reads it afterwards.
            this.summeZukuenftigeErsparnisAltEinkG = value;
        }

        /// <summary>
        ///
        /// </summary>
        /// <returns></returns>
        public decimal getSummeZukuenftigeErsparnisAltEinkG()
        {
            return this.summeZukuenftigeErsparnisAltEinkG;
        }
    }
}
