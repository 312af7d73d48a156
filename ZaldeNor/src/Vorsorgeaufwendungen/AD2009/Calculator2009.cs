using System;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Vorsorgeaufwendungen.AD2009 {
    /// <summary>
    /// Klasse um die abzugsfähigen Vorsorgeaufwendungen für das Jahr 2009 zu berechnen.
    /// Diese Klasse bedient alle Kunden, die vor 2010 in Rente gegangen sind. Der Inhalt sind dabei die Bestimmungen die in §10 1.2b zu Sonderausgabenabzug für Altersvorsorgeaufwendungen aufgeführt sind.
    /// Die Klasse übernimmt aber auch die Übernahme weiterer Sonderausgaben Berechnungen.
    /// </summary>
    public class Calculator2009 : AbstractBaseCalculator<IInputVorsorgeaufwendungen2009> {
        private readonly IOutputVorsorgeaufwendungen2009 output;

        /// <summary>
        /// Konstruktor für den Kalkulator. 
        /// </summary>
        /// <param name="input">der Input für die Vorsorgeaufwendungen.</param>
        /// <param name="output">der Output für die Vorsorgeaufwendungen.</param>
        public Calculator2009(IInputVorsorgeaufwendungen2009 input, IOutputVorsorgeaufwendungen2009 output)
            : base(input) {
            this.output = output;
        }

        /// <summary>
        /// Berechnet die abzugsfähigen Vorsorgeaufwendungen für das Jahr 2009.
        /// </summary>
        public void calculate() {
            // Berechne AnrechenbareSummeAltersvorsorgeBeitraege2009

            Decimal möglicheSummeAltersvorsorgeBeitraege   = Math.Ceiling(input.getSummeAltersvorsorgeBeitraege() * input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent());
            // Not rounded up here, unlike the possible sum, so the minimum may carry fractional
            // cents.
            Decimal maximalAnrechenbareSummeAltersvorsorgeBeitraege2009 = calculateVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen(input.getMaximalSummeAltersvorsorgeaufwendungen()) * input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent();
            output.setMaximalAnrechenbareSummeAltersvorsorgeBeitraege2009(maximalAnrechenbareSummeAltersvorsorgeBeitraege2009);
            Decimal anrechenbareSummeAltersvorsorgeBeitraege2009 = Math.Min(möglicheSummeAltersvorsorgeBeitraege, maximalAnrechenbareSummeAltersvorsorgeBeitraege2009);
            output.setAnrechenbareSummeAltersvorsorgeBeitraege2009(anrechenbareSummeAltersvorsorgeBeitraege2009);

            // Berechne abzugsfaehige Altersvorsorgeaufwendungen
            Decimal abzugsfaehigeAltersvorsorgeAufwendungen2009 = calculateAbzugsfaehigeAltersvorsorgeAufwendungen(anrechenbareSummeAltersvorsorgeBeitraege2009);
            output.setAbzugsfaehigeAltersvorsorgeAufwendungen2009(abzugsfaehigeAltersvorsorgeAufwendungen2009);

            // Berechne abzugsfaehige Sonstige Vorsorgeaufwendungen
            Decimal abzugsfaehigeSonstigeVorsorgeaufwendungen2009 = calculateAbzugsfaehigeSonstigeVorsorgeaufwendungen();
            output.setAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2009(abzugsfaehigeSonstigeVorsorgeaufwendungen2009);

            // Gesamtabzugsfähig
            output.setIngesamtAbzugsfaehig2009(abzugsfaehigeSonstigeVorsorgeaufwendungen2009 + abzugsfaehigeAltersvorsorgeAufwendungen2009);
        }

        /// <summary>
        /// Ermittelt die anrechenbaren Altersvorsorgebeiträge(Sonderausgabenabzüge).
        /// </summary>
        /// <param name="anrechenbareSummeAltersvorsorgeBeitraege">
        /// Der auf die Altersvorsorge abzuziehenden gezahlten Beiträge
        /// </param>
        /// <returns>
        /// Die abzugsfähigen Altersvorsorgeaufwendungen.
        /// </returns>
        private Decimal calculateAbzugsfaehigeAltersvorsorgeAufwendungen(Decimal anrechenbareSummeAltersvorsorgeBeitraege) {
            // The employer's pension contribution is subtracted after the cap, so the result can
            // be negative.
            return anrechenbareSummeAltersvorsorgeBeitraege - input.getSummeBeitragRentenversicherungArbeitgeber();
        }


        /// <summary>
        /// Ermittelt die anrechenbaren sonstigen Vorsorgebeiträge(Sonderausgabenabzüge).
        /// ACHTUNG: Die die BasisvorsorgeBeiträge(Untergruppe der Sonstigen Vorsorgebeiträge) werden bewusst nicht beachtet, da sie für das Zieljahr 2009 nicht relevant sind.
        /// </summary>
        /// <returns>
        /// Die abzugsfähigen sonstigen Vorsorgeaufwendungen.
        /// </returns>
        private Decimal calculateAbzugsfaehigeSonstigeVorsorgeaufwendungen() {
            // Other contributions count up to the fixed 2009 maximum.
            return Math.Min(input.getBeitraegeAllerSonstigenVorsorgeaufwendungen(), input.getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2009());
        }
    }
}
