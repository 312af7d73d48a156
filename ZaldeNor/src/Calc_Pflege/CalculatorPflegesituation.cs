namespace ZaldeNor.Calc_Pflege
{
    using System;

    using ZaldeNor.Calc_Pflege.Input;
    using ZaldeNor.Calc_Pflege.Input.KernParameter.Types;

    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Personendaten.Interfaces;

    public class CalculatorPflegesituation
    {
        private readonly IInputPflegesituation input;

        public CalculatorPflegesituation(IInputPflegesituation input)
        {
            this.input = input;
        }

        public void calculatePflegesituation()
        {
            // Each level reads and writes only its own situation object, so the three calls do not
            // affect one another.
            calculatePflegesituation(Pflegestufe.PflegestufeI);
            calculatePflegesituation(Pflegestufe.PflegestufeII);
            calculatePflegesituation(Pflegestufe.PflegestufeIII);
        }

        private void calculatePflegesituation(Pflegestufe pflegestufe)
        {
            IPflegesituation pflegesituation = this.input.getPflegesituationGesamt().getSituationPflegestufe(pflegestufe);

            if (this.input.getPflegesituationGesamt().getVorgabePflegesituation() == VorgabePflegesituation.STATISTIK)
            {
                // Care costs depend on both state and level, while board and lodging and
                // investment costs depend on the state alone.
                pflegesituation.setPflegekosten(this.getPflegeStatistiken().getPflegekosten(this.input.getBundesland(), pflegestufe));
                pflegesituation.setKostenVerpflegungUnterkunft(this.getPflegeStatistiken().getKostenVerpflegungUnterkunft(this.input.getBundesland()));
                pflegesituation.setInvestitionskosten(this.getPflegeStatistiken().getInvestitionskosten(this.input.getBundesland()));

                // The total is only recalculated here, so outside STATISTIK mode any total already
                // stored on the situation is used unchanged.
                this.calculateGesamtkostenPflege(pflegesituation);
            }

            // The benefit is looked up for the input year; the table supplies the nearest fallback
            // when that year is missing.
            pflegesituation.setLeistungenGesetzlichePflegeversicherung(this.getPflegeLeistungen().getLeistungVollstationaer(this.input.getYear(), pflegestufe));

            this.calculateEinnahmenGesamtBestand(pflegesituation);
            // The implementation total is built on top of the current-state total, so this must
            // follow the previous call.
            this.calculateEinnahmenGesamtUmsetzung(pflegesituation);
            this.calculatePflegelueckeBestand(pflegesituation);
            this.calculatePflegelueckeUmsetzung(pflegesituation);
            this.calculatePflegelueckeUeberPflegedauer(pflegesituation);
        }

        private void calculateGesamtkostenPflege(IPflegesituation pflegesituation)
        {
            pflegesituation.setGesamtkostenPflege(pflegesituation.getPflegekosten() + pflegesituation.getKostenVerpflegungUnterkunft() + pflegesituation.getInvestitionskosten());
        }

        private void calculateEinnahmenGesamtBestand(IPflegesituation pflegesituation)
        {
            pflegesituation.setEinnahmenGesamtBestand(pflegesituation.getLeistungenGesetzlichePflegeversicherung() + pflegesituation.getLeistungenPrivatePflegeversicherungBestand() + pflegesituation.getSonstigeEinnahmen());
        }

        private void calculateEinnahmenGesamtUmsetzung(IPflegesituation pflegesituation)
        {
            pflegesituation.setEinnahmenGesamtUmsetzung(pflegesituation.getEinnahmenGesamtBestand() + pflegesituation.getLeistungenPrivatePflegeversicherungUmsetzung());
        }

        private void calculatePflegelueckeBestand(IPflegesituation pflegesituation)
        {
            // A negative difference means income covers the costs, so the gap is floored at zero,
            // e.g. costs 3000 and income 1800 give 1200, while income 3500 gives 0.
            pflegesituation.setPflegelueckeBestand(Math.Max(pflegesituation.getGesamtkostenPflege() - pflegesituation.getEinnahmenGesamtBestand(), 0));
        }

        private void calculatePflegelueckeUmsetzung(IPflegesituation pflegesituation)
        {
            pflegesituation.setPflegelueckeUmsetzung(Math.Max(pflegesituation.getGesamtkostenPflege() - pflegesituation.getEinnahmenGesamtUmsetzung(), 0));
        }

        private void calculatePflegelueckeUeberPflegedauer(IPflegesituation pflegesituation)
        {
            // Scales the monthly current-state gap to the whole care period, e.g. 1200 * 12 * 2
            // years = 28800.
            pflegesituation.setPflegelueckeUeberPflegedauer(pflegesituation.getPflegelueckeBestand() * 12 * this.input.getPflegesituationGesamt().getPflegedauerJahre());
        }

        private PflegeStatistiken getPflegeStatistiken()
        {
            return this.input.getKernParameterPflege().getPflegeStatistiken();
        }

        private PflegeLeistungen getPflegeLeistungen()
        {
            return this.input.getKernParameterPflege().getPflegeLeistungen();
        }
    }
}
