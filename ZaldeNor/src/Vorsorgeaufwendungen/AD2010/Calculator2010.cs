/*
 * Computes the deductible provision expenses for 2010 and writes each intermediate value to the
 * output as soon as it is computed. Retirement contributions, scaled by the deductibility
 * percentage, are capped at the scaled remaining maximum and then reduced by the employer pension
 * share. The other-expenses part is the larger of the KV/PV amount and the capped sum of other
 * expenses, and the total is both parts added.
 */
using System;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Vorsorgeaufwendungen.AD2010 {
    /// <summary>
    /// Klasse um die abzugsfähigen Vorsorgeaufwendungen für das Jahr 2010 zu berechnen.
    /// </summary>
    public class Calculator2010 : AbstractBaseCalculator<IInputVorsorgeaufwendungen2010> {
        private readonly IOutputVorsorgeaufwendungen2010 output;

        /// <summary>
        /// Konstruktor für den Kalkulator. 
        /// </summary>
        /// <param name="input">der Input für die Vorsorgeaufwendungen.</param>
        /// <param name="output">der Output für die Vorsorgeaufwendungen.</param>
        public Calculator2010(IInputVorsorgeaufwendungen2010 input, IOutputVorsorgeaufwendungen2010 output) : base(input) {
            this.output = output;
        }


        /// <summary>
        /// Berechnet die abzugsfähigen Vorsorgeaufwendungen das Jahr 2010.
        /// </summary>
        public void calculate() {
            // Berechne AnrechenbareSummeAltersvorsorgeBeitraege2010

            Decimal möglicheSummeAltersvorsorgeBeitraege = Math.Ceiling(input.getSummeAltersvorsorgeBeitraege() * input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent());
            // The base class takes the maximum contribution, doubles it for married input and
            // subtracts the maximum sum; for example, 20000 married minus 5000 gives 35000. The
            // result is not floored at zero.
            Decimal verbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010 = calculateVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen(input.getMaximalSummeAltersvorsorgeaufwendungen());
            output.setVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010(verbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010);
            // The Basisrente limit and its remainder on the next lines are output only and do not
            // enter the total.
            Decimal hoechstBeitragBasisrente2010 = Math.Max(verbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010 - input.getSummePflichtBeitraege(), 0);
            output.setHoechstBeitragBasisrente2010(hoechstBeitragBasisrente2010);
            output.setVerbleibenderhoechstBeitragBasisrente2010(Math.Max(hoechstBeitragBasisrente2010 - input.getBeitragBasisrente(), 0));

            // Example: 35000 * 0.7 = 24500; a product of 24500.4 would round up to 24501.
            Decimal maximalAnrechenbareSummeAltersvorsorgeBeitraege2010 = Math.Ceiling(verbleibenderHoechstbeitragAltersvorsorgeaufwendungen2010 * input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent());
            output.setMaximalAnrechenbareSummeAltersvorsorgeBeitraege2010(maximalAnrechenbareSummeAltersvorsorgeBeitraege2010);
            Decimal anrechenbareSummeAltersvorsorgeBeitraege2010 = Math.Min(möglicheSummeAltersvorsorgeBeitraege, maximalAnrechenbareSummeAltersvorsorgeBeitraege2010);
            output.setAnrechenbareSummeAltersvorsorgeBeitraege2010(anrechenbareSummeAltersvorsorgeBeitraege2010);

            // Berechne abzugsfaehige Altersvorsorgeaufwendungen2010
            // Die bei der BfA empfangenen Beträge müssen von den abzugsfähigen Altersvorsorgeaufwendungen
            // dieser Maximalgrenze in der endgültigen Sonderausgabenabzugssumme abgezogen werden.
            Decimal abzugsfaehigeAltersvorsorgeAufwendungen2010 = anrechenbareSummeAltersvorsorgeBeitraege2010 - input.getSummeBeitragRentenversicherungArbeitgeber();
            output.setAbzugsfaehigeAltersvorsorgeAufwendungen2010(abzugsfaehigeAltersvorsorgeAufwendungen2010);

            // Berechne abzugsfaehige Krankenversicherung & Pflegeversicherung
            Decimal abzugsfaehigeKrankenPflegeversicherung2010 = input.getBeitragKrankenPflegeVersicherungGerundet() - input.getNichtAbzugsfaehigeKrankenPflegeVersicherung();
            // This amount has no floor, so it can be negative if the non-deductible part exceeds
            // the rounded contribution.
            output.setAbzugsfaehigeKrankenPflegeversicherung2010(abzugsfaehigeKrankenPflegeversicherung2010);
            
            // Berechne abzugsfaehige Sonstige Vorsorgeaufwendungen
            var maximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010 = Math.Min(input.getBeitraegeAllerSonstigenVorsorgeaufwendungen(), input.getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen());
            output.setMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010(maximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010);
            // The larger value is taken rather than the sum; for example, KV/PV 3000 and capped
            // other expenses 1900 give 3000.
            var abzugsfaehigeSonstigeVorsorgeaufwendungen2010 = Math.Max(abzugsfaehigeKrankenPflegeversicherung2010, maximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2010);
            output.setAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010(abzugsfaehigeSonstigeVorsorgeaufwendungen2010);

            // Gesamtabzugsfähig
            output.setIngesamtAbzugsfaehig2010(abzugsfaehigeSonstigeVorsorgeaufwendungen2010 + abzugsfaehigeAltersvorsorgeAufwendungen2010);
        }
    }
}
