/*
 * Computes the capital-investment provision path by filling in the year-by-year steps of the base
 * provision calculator it extends. The constructor hands the input to setInput, and
 * berechneKapitalanlage returns the result of the inherited berechneVersorgungsweg, which calls
 * the overrides below. The saving phase becomes one record per calendar year that holds that
 * year's contribution, its present value and its month count, with most other slots zero. Taxable
 * annuity is a share of the gross annuity minus social insurance, and capital values come from
 * building a KapitalwerteInvestmentfonds over the shared input and output objects.
 */
namespace ZaldeNor.Calc_Kapitalanlagen
{
    using System;
    using ZaldeNor.Calc_Base_Versorgungswege.Input;
    using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
    using ZaldeNor.Calc_Base_Versorgungswege.Rechner;
    using ZaldeNor.Calc_Kapitalanlagen.OutPut.Types;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Finance;
    using EvraRia.Util;
    
    public class RechnerVersorgungsWegKapital : AbstractRechnerVersorgungsweg
    {
        public RechnerVersorgungsWegKapital(VersorgungswegeInput kapitalInput)
        {
            this.setInput(kapitalInput);
        }

        public VersorgungswegeOutput berechneKapitalanlage()
        {
            return this.berechneVersorgungsweg();
        }

        protected override decimal getSteuerpflichtigeRenteJahrI(
            int jahr, 
            decimal bruttoRenteJahrI, 
            decimal gefoerderterAnteilKapitalwertRentenBeginnjahr, 
            DateTimeJN unisexEndDatum, 
            decimal sozialVersicherung)
        {
            // The annuity is taxed only at the share given by this personal-data factor, e.g.
            // 10000 * 0.18 - 500 = 1300 after rounding.
            decimal faktorErtragsanteilBesteuerung = this.getMyPersonendaten().getFaktorErtragsanteilBesteuerung();
            // Floors at zero, so social insurance above the taxed share gives 0 rather than a
            // negative amount, e.g. 10000 * 0.18 - 2000 = -200 becomes 0.
            return Math.Max(
                MathUtilsJN.roundDefault(
                    (bruttoRenteJahrI * faktorErtragsanteilBesteuerung) - sozialVersicherung), 
                new decimal(0));
        }

        protected override void berechneAnsparphase()
        {
            // Emptied first so a repeated calculation rebuilds the list instead of appending a
            // second set of years.
            this.getMyOutputVersorgung().getAnsparphase().clear();
            // The contribution's end year is set to the saving phase's last year before the loop
            // reads contributions for each year.
            this.getMyPersonendaten().getSparleistung().setEndeJahr(
                this.getInput().getPersonendaten(this.getVipa()).getStartdatumAnsparphaseEndjahr().getYear());
            // Runs from the contribution start year through the end year, both included; if the
            // start year is later than the end year, no records are made.
            for (int i = this.getInput().getPersonendaten(this.getVipa()).getBeitragsbeginn().getYear();
                 i <= this.getInput().getPersonendaten(this.getVipa()).getStartdatumAnsparphaseEndjahr().getYear(); 
                 i++)
            {
                int anzahlMonateMitSparleistung = this.getAnzahlMonateMitSparleistungJahrI(i);
                decimal sparleistungJahrI;
                if (this.getMyPersonendaten().isSparleistungFuerAlleJahreGegeben())
                {
                    sparleistungJahrI = this.getSparleistungJahrI(
                        i, 
                        this.getMyPersonendaten().getSparleistung(), 
                        new decimal(0));
                }
                else
                {
                    // A partly paid year gets a pro-rata share, e.g. 1200 with 4 paying months
                    // gives 1200 * 4 / 12 = 400.
                    sparleistungJahrI = (this.getSparleistungJahrI(i, this.getMyPersonendaten().getSparleistung(), new decimal(0)) * anzahlMonateMitSparleistung) / new decimal(12);
                }

                decimal barWertNettobeitrag = this.getBarWertNettobeitrag(i, sparleistungJahrI);
                Ansparphase vAnsparphase = new Ansparphase(
                    i, 
                    sparleistungJahrI, 
                    sparleistungJahrI, 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    sparleistungJahrI, 
                    sparleistungJahrI, 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    barWertNettobeitrag, 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(1), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    anzahlMonateMitSparleistung, 
                    this.getInput().getRententyp(), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0), 
                    new decimal(0));
                // Savings are worked out on the record before it is added, so the list only ever
                // holds completed years.
                this.berechneErsparnis(vAnsparphase);
                this.getMyOutputVersorgung().getAnsparphase().add(vAnsparphase);
            }
        }

        protected override void berechneKapitalWert(VIPA vipa)
        {
            // The new instance is not kept, so any effect on the output comes from its
            // construction.
            new KapitalwerteInvestmentfonds(
                this.getInput(), 
                this.getOutput(), 
                this.getMyOutputVersorgung(), 
                this.getVipa());
        }
    }
}
