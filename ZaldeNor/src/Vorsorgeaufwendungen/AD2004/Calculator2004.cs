using System;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Vorsorgeaufwendungen.AD2004 {
    /// <summary>
    /// Klasse um die abzugsfähigen Vorsorgeaufwendungen für das Jahr 2004 zu berechnen.
    /// Diese Klasse bedient alle Kunden, die vor Inkrafttreten des Alterseinkünftegesetzes(AltEinkG) in Rente gegangen sind. Der Inhalt sind dabei die Bestimmungen die in §10 1.2a zu Sonderausgabenabzug für nicht geförderte Vorsorgeaufwendungen aufgeführt sind.
    /// Die Klasse übernimmt aber auch die Übernahme weiterer Sonderausgaben Berechnungen.
    /// </summary>
    public class Calculator2004 : AbstractBaseCalculator<IInputVorsorgeaufwendungen2004> {
        private static readonly decimal GRUNDHOECHSTBETRAG = 1334;
        /// <summary>
        /// Pre-deduction by year: 3068 up to 2010, falling by 300 yearly from 2700 in 2011 to 0 in
        /// 2020.
        /// </summary>
        private static readonly IMapJN<int, decimal> VORWEGABZUG;

        private readonly IOutputVorsorgeaufwendungen2004 output;

        static Calculator2004() {
            VORWEGABZUG = new MapJN<int, decimal>();
            VORWEGABZUG.put(2010, 3068.0M);
            VORWEGABZUG.put(2011, 2700.0M);
            VORWEGABZUG.put(2012, 2400.0M);
            VORWEGABZUG.put(2013, 2100.0M);
            VORWEGABZUG.put(2014, 1800.0M);
            VORWEGABZUG.put(2015, 1500.0M);
            VORWEGABZUG.put(2016, 1200.0M);
            VORWEGABZUG.put(2017, 900.0M);
            VORWEGABZUG.put(2018, 600.0M);
            VORWEGABZUG.put(2019, 300.0M);
            VORWEGABZUG.put(2020, 0.0M);
        }


        /// <summary>
        /// Konstruktor für den Kalkulator. 
        /// </summary>
        /// <param name="input">der Input für die Vorsorgeaufwendungen.</param>
        /// <param name="output">der Output für die Vorsorgeaufwendungen.</param>
        public Calculator2004(IInputVorsorgeaufwendungen2004 input, IOutputVorsorgeaufwendungen2004 output)
            : base(input) {
            this.output = output;
        }

        /// <summary>
        /// Berechnet die abzugsfähigen Vorsorgeaufwendungen für das Jahr 2004.
        /// Hier wird in Variante Beitragssumme ohne BasisRente, und der Variante Beitragssumme mit BasisRente gerechnet.
        /// </summary>
        public void calculateBeitragssummeOhneBasisrente() {
            // true leaves the Basisrente out of the contribution sum and checks it separately
            // against its own cap.
            calculate(true);
        }

        /// <summary>
        /// Berechnet die abzugsfähigen Vorsorgeaufwendungen für das Jahr 2004.
        /// Hier wird in Variante Beitragssumme ohne BasisRente, und der Variante Beitragssumme mit BasisRente gerechnet.
        /// </summary>
        public void calculateBeitragssummeMitBasisrente() {
            calculate(false);
        }

        /// <summary>
        /// Berechnet alle Werte für das die abzugsfähigen Vorsorgeaufwendungen für das Jahr 2004.
        /// </summary>
        /// <param name="varianteBeitragssummeOhneBasisrente">
        /// Um die Evtl. abziehbare BasisRente in der Variante Beitragssumme ohne BasisRente mitzuberechnen wird dieser Parameter benutzt.
        /// </param>
        private void calculate(bool varianteBeitragssummeOhneBasisrente) {

            // Berechne vorab benötigte Einzelbeträge
            Decimal summeBeitraege = calculateSummeBeitraege(varianteBeitragssummeOhneBasisrente);

            Decimal vorwegabzug = getVorwegabzug();
            // The cut can consume the pre-deduction but never makes it negative.
            Decimal kuerzung = Math.Min(vorwegabzug, input.getKuerzungVorwegabzug());
            Decimal maxVorwegabzugNachKuerzung = vorwegabzug - kuerzung;
            // Order matters: pre-deduction first, then the full Grundhoechstbetrag, then half of
            // the rest up to half the Grundhoechstbetrag. E.g. single 2010, contributions 6000, no
            // cut: 3068, then 1334, then min(799, 667) = 667.
            Decimal vorwegabzugBasisVorsorgeaufwendungen = Math.Min(maxVorwegabzugNachKuerzung, summeBeitraege);
            Decimal verbleibendeBeitraegeNachKuerzung = (summeBeitraege - vorwegabzugBasisVorsorgeaufwendungen);
            Decimal maxGrundhoechstbetrag = getGrundhoechstbetrag();
            Decimal maxHaelftigerGrundhoechstbetrag = maxGrundhoechstbetrag / 2;
            Decimal anrechenbarerGrundhoechstbetrag = Math.Min(verbleibendeBeitraegeNachKuerzung, maxGrundhoechstbetrag);
            Decimal verbleibendeBeitraegeNachAbzugGrundhoechstbetrag = verbleibendeBeitraegeNachKuerzung - anrechenbarerGrundhoechstbetrag;
            Decimal anrechenbarerHaelftigerGrundhoechstbetrag = Math.Ceiling(Math.Min(verbleibendeBeitraegeNachAbzugGrundhoechstbetrag * 0.5M, maxHaelftigerGrundhoechstbetrag));
            Decimal beitragBasisrenteVorpruefung = calculateBeitragBasisrenteVorpruefung(varianteBeitragssummeOhneBasisrente);
            // In the variant with Basisrente in the sum this is 0, so no separate Basisrente
            // deduction is added.
            Decimal anrechenbareBeitragBasisrente = Math.Ceiling(beitragBasisrenteVorpruefung * input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent());
            Decimal maxAbzugsfaehigerBeitragBasisrente = calculateMaxAbzugsfaehigerBeitragBasisrente();
            Decimal anrechenbarerBeitragBasisrenteMin = Math.Min(maxAbzugsfaehigerBeitragBasisrente, anrechenbareBeitragBasisrente);

            output.setSummeBeitraege2004(summeBeitraege);
            output.setVorwegabzug2004(vorwegabzug);
            output.setKuerzung2004(kuerzung);
            output.setMaxVorwegabzugNachKuerzung2004(maxVorwegabzugNachKuerzung);
            output.setVorwegabzugNachKuerzung2004(vorwegabzugBasisVorsorgeaufwendungen);
            output.setVerbleibendeBeitraegeNachKuerzung2004(verbleibendeBeitraegeNachKuerzung);
            
            output.setMaxGrundhoechstbetrag2004(maxGrundhoechstbetrag);
            output.setMaxHaelftigerGrundhoechstbetrag2004(maxHaelftigerGrundhoechstbetrag);
            output.setAnrechenbarerGrundhoechstbetrag2004(anrechenbarerGrundhoechstbetrag);
            output.setVerbleibendeBeitraegeNachAbzugGrundhoechstbetrag2004(verbleibendeBeitraegeNachAbzugGrundhoechstbetrag);
            output.setAnrechenbarerHaelftigerGrundhoechstbetrag2004(anrechenbarerHaelftigerGrundhoechstbetrag);

            output.setBeitragBasisrenteVorpruefung(beitragBasisrenteVorpruefung);
            output.setMaxAbzugsfaehigerBeitragBasisrente2004(maxAbzugsfaehigerBeitragBasisrente);
            output.setAnrechenbarerBeitragBasisrente2004(anrechenbarerBeitragBasisrenteMin);

            // sonstige Berechnungen
            output.setIngesamtAbzugsfaehig2004(anrechenbarerBeitragBasisrenteMin + anrechenbarerGrundhoechstbetrag
                + anrechenbarerHaelftigerGrundhoechstbetrag + vorwegabzugBasisVorsorgeaufwendungen);
        }

        /// <summary>
        /// Berechne die RelevanteSumme für den Vorwegabzug.
        /// </summary>
        /// <param name="varianteBeitragssummeOhneBasisrente">
        /// Die im Jahre 2004 mögliche Berechnung von Basisvorsorgeaufwendungen kann auch hier mit beachtet werden. In der Variante Beitragssumme ohne BasisRente, wird dafür gesorgt, daß diese Summe ignoriert wird.
        /// </param>
        /// <returns>
        /// Die Summe aller zurechenbarer nach 2004 gängigen Beiträgen. 
        /// </returns>
        private Decimal calculateSummeBeitraege(bool varianteBeitragssummeOhneBasisrente) {
            Decimal summeBeitraege = 0;

            // + regelm. Beiträge
            summeBeitraege += input.getSummeBeitragRentenversicherungArbeitnehmer();

            // + Nicht-Basis-Vorsorgebeiträge
            summeBeitraege += input.getBeitraegeAllerSonstigenVorsorgeaufwendungen();

            if (!varianteBeitragssummeOhneBasisrente) {
                summeBeitraege += input.getBeitragBasisrente();
            }

            return summeBeitraege;
        }

        private Decimal getVorwegabzug() {
            Decimal vorwegabzug;

            if (input.getVorsorgeaufwendungenVarianten() == VorsorgeaufwendungenVarianten.Variante1) {
                // Variante1 always uses the 2010 amount regardless of year.
                vorwegabzug = 3068;
            } else if (VORWEGABZUG.containsKey(input.getYear())){
                vorwegabzug = VORWEGABZUG.get(input.getYear());
            } else if (input.getYear() <= 2010) {
                vorwegabzug = VORWEGABZUG.get(2010);
            } else {
                vorwegabzug = 0;
            }

            if (input.isVerheiratet()) {
                vorwegabzug *= 2;
            }

            return vorwegabzug;
        }
    
       
        private Decimal getGrundhoechstbetrag() {
            Decimal grundhoechstbetrag = GRUNDHOECHSTBETRAG;
            // From 2020 the Grundhoechstbetrag is 0 except in Variante1.
            if (input.getVorsorgeaufwendungenVarianten() != VorsorgeaufwendungenVarianten.Variante1 && input.getYear() > 2019) {
                grundhoechstbetrag = 0;
            }

            if (input.isVerheiratet()) {
                grundhoechstbetrag *= 2;
            }

            return grundhoechstbetrag;
        }


        private Decimal calculateBeitragBasisrenteVorpruefung(bool varianteBeitragssummeOhneBasisrente) {
            Decimal beitragBasisrenteVorpruefung = 0;
            if (varianteBeitragssummeOhneBasisrente) {
                beitragBasisrenteVorpruefung = input.getBeitragBasisrente();
            }

            return beitragBasisrenteVorpruefung;
        }

        /// <summary>
        /// Berechnet den maximalen abzugsfähigen Basisrentenwert.
        /// Dieser entspricht bezogen auf die Hoechstgrenze aller Altersvorsorge
        /// den Verbleibenden Betrag - den bereits abgerufenen Anteilen (z.B. nichtkapitalgedeckte Anteile, etc.),
        /// multipliziert mit dem Faktor der Abzugsfähigkeit.
        /// </summary>
        /// <returns>
        /// Der maximalabzugsfähige für die Basisrente verbleibende Anteil.
        /// </returns>
        private Decimal calculateMaxAbzugsfaehigerBeitragBasisrente() {
            Decimal maxAbzugsfaehigerBeitragBasisrente = calculateVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen(input.getMaximalSummeAltersvorsorgeaufwendungen());
            // Mandatory contributions already use up part of the ceiling; a negative result is
            // clamped to 0 before rounding up.
            maxAbzugsfaehigerBeitragBasisrente -= input.getSummePflichtBeitraege();
            maxAbzugsfaehigerBeitragBasisrente *= input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent();

            if (maxAbzugsfaehigerBeitragBasisrente < 0) {
                maxAbzugsfaehigerBeitragBasisrente = 0;
            }
            return Math.Ceiling(maxAbzugsfaehigerBeitragBasisrente);
        }
    }
}
