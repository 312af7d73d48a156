/*
 * Computes a Basisrente by running AbstractRechnerVersorgungsweg's berechneVersorgungsweg on the
 * stored input. This class supplies the yearly contribution, the taxable pension per year and the
 * savings-phase rows. During the savings phase, each year's contribution can be capped at the
 * maximum fundable amount, and a tax refund, refund share and net contribution are derived from
 * it. The taxable pension is built from an income series starting in the pension start year, taxed
 * by a cohort share fixed for that start year, minus social insurance.
 */
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.Rechner;
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Util;
using System;
using System.Linq;

namespace ZaldeNor.Calc_Renten
{
    public class RechnerVersorgungswegBasisrente : AbstractRechnerVersorgungsweg
    {

        /**
 * Konstruktor
 *
 * @param basisRenteInput alle benoetigten Eingaben fuer diesen Rechner in Objektform
 */
        public RechnerVersorgungswegBasisrente(VersorgungswegeInput basisRenteInput)
        {
            // The input must be set before berechneBasisRente runs, since every override below
            // reads it through getInput.
            setInput(basisRenteInput);
        }

        /**
         * Methode zur Berechnung einer Basisrente
         *
         * @return Ergebnis der Berechnung
         */
        public VersorgungswegeOutput berechneBasisRente()
        {
            return berechneVersorgungsweg();
        }


        /// <summary>
        /// The contribution is capped only when the input flag is set. For example, if the base
        /// method gives 3000 and the fundable maximum is 2100, the flag returns 2100 and otherwise
        /// 3000. Because the maximum is 0 for any VIPA other than BASISRENTE, the flag then turns
        /// the contribution into 0.
        /// </summary>
        protected override decimal getSparleistungJahrI(int jahr, Betrag sparleistung, decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)
        {
            decimal sparleistungJahrI = base.getSparleistungJahrI(jahr, sparleistung, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
            decimal sparleistungMaximalFoerderbarJahrI = getSparleistungMaximalFoerderbarJahrI(jahr);

            decimal nettobeitrag = Math.Min(sparleistungJahrI, sparleistungMaximalFoerderbarJahrI);

            if (getInput().isBeschraenkungSparleistungAufHoechstbeitrag())
            {
                return nettobeitrag;
            }
            else
            {
                return sparleistungJahrI;
            }
        }

        /**
         * Berechnet den selbst gezahlten und maximal von der Grundzulage und Steuerersparnis foerderbaren Betrag auf
         * eine Basisrente im Jahr I.
         *
         * @param jahr Jahr
         * @return
         */
        private decimal getSparleistungMaximalFoerderbarJahrI(int jahr)
        {
            decimal sparleistung;
            // Only the BASISRENTE VIPA reads the per-year maximum from the input. All other VIPA
            // values get 0.
            if (getVipa() == VIPA.BASISRENTE)
            {
                sparleistung = getInput().getSparleistungMaximalFoerderbarBasisrente(jahr);
            }
            else
            {
                sparleistung = 0.0m;
            }

            // A negative maximum from the input is raised to zero, for example -50 becomes 0, so
            // the Math.Min in getSparleistungJahrI never yields a negative cap.
            return Math.Max(sparleistung, new decimal(0));
        }

        protected override decimal getSteuerpflichtigeRenteJahrI(int jahr, decimal bruttoRenteJahrI, decimal gefoerderterAnteilKapitalwertRentenBeginnjahr, DateTimeJN unisexEndDatum, decimal sozialVersicherung)
        {
            // The pension amount for the start year comes from the starting-year capital value.
            // The Einkommen then grows by the pension increase rate from the pension start year to
            // the end year, with the first years held constant as the input specifies.
            decimal bruttoRenteAmRentenBeginnJahr = getBruttoRenteImRentenBeginnJahr(getMyOutputVersorgung().getKapitalwerte().getKapitalwertRentenBeginnJahr(), unisexEndDatum);
            Einkommen bruttorenteRenteBeginnJahr = new Einkommen(bruttoRenteAmRentenBeginnJahr, getMyPersonendaten().getRentensteigerung(), getMyPersonendaten().getRentenbeginnDatum().getYear(), getMyPersonendaten().getRentenEndDatum().getYear(), Einkommensart.ZAHLUNG_VERSORGUNGSWEG_KAPITALKONTO);
            bruttorenteRenteBeginnJahr.setAnzahlJahreKonstantAmAnfang(getInput().getPersonVI().getRentensteigerungsFreieJahre());

            // The social insurance amount is subtracted after the cohort calculation and the
            // result is not bounded at zero. A sozialVersicherung larger than the taxable part
            // therefore gives a negative value.
            return getKohortensteuerpflichtigeEinnahme(bruttorenteRenteBeginnJahr, jahr) - sozialVersicherung;
        }

        private decimal getKohortensteuerpflichtigeEinnahme(Einkommen einnahme, int jahr)
        {
            // The cohort rate comes from the parameters of the requested year, but it is keyed by
            // the income's start year, so it stays tied to when the pension began.
            decimal kohortenBesteuerungsAnteil = KernparameterST.getKernparameter(jahr).getKohortensteuerSatz(einnahme.getStartJahr());
            // The untaxed part is fixed once from the year after the start, rounded up. For
            // example, with a rate of 0.8 and 12000 in that year, it is 12000 × 0.2 = 2400.
            decimal einnahmeJahr1 = Math.Ceiling(einnahme.getBetragJahrI(einnahme.getStartJahr() + 1) * (1 - kohortenBesteuerungsAnteil));
            decimal nettoEinnahmejahrI = 0.0m;
            // In the start year the rate is applied directly, so 11800 × 0.8 gives 9440. In later
            // years the fixed untaxed part is subtracted instead, so 12500 − 2400 gives 10100, and
            // never less than 0. Years before the start stay 0. The result is rounded down to
            // whole units.
            if (jahr == einnahme.getStartJahr())
            {
                nettoEinnahmejahrI = einnahme.getBetragJahrI(jahr) * kohortenBesteuerungsAnteil;
            }
            else if (jahr > einnahme.getStartJahr())
            {
                nettoEinnahmejahrI = Math.Max(einnahme.getBetragJahrI(jahr) - einnahmeJahr1, new decimal(0));
            }
            return Math.Floor(nettoEinnahmejahrI);
        }

        private decimal getSparleistungSteuerabzugsfaehigJahrI(int jahr)
        {
            decimal sparleistung = new decimal(0);

            // Only BASISRENTE gets a tax-deductible amount from the input. Other VIPA values give
            // 0, which means no refund is computed for them.
            if (getVipa() == VIPA.BASISRENTE)
            {
                sparleistung = getInput().getSparleistungAbzugsgfaehigBasisrente(jahr);
            }

            return sparleistung;
        }

        protected override void berechneAnsparphase()
        {

            // Berechne die Ansparphase in Jahren

            getMyOutputVersorgung().getAnsparphase().clear();
            // The end year of the contribution series is set to the same last year the loop runs
            // to, so the series and the loop cover the same years.
            getMyPersonendaten().getSparleistung().setEndeJahr(getInput().getPersonendaten(getVipa()).getStartdatumAnsparphaseEndjahr().getYear());
            // Both bounds are inclusive. If the contribution start year is later than the end
            // year, no rows are produced.
            for (int jahr = getInput().getPersonendaten(getVipa()).getBeitragsbeginn().getYear(); jahr <= getInput().getPersonendaten(getVipa()).getStartdatumAnsparphaseEndjahr().getYear(); jahr++)
            {
                int anzahlMonateMitSparleistung = getAnzahlMonateMitSparleistungJahrI(jahr);
                decimal nettoBeitrag = getSparleistungJahrI(jahr, getMyPersonendaten().getSparleistung(), new decimal(0));
                decimal maximalFoerderbareEigenleistung = getSparleistungMaximalFoerderbarJahrI(jahr);
                decimal steuerabzugsfaehig = getSparleistungSteuerabzugsfaehigJahrI(jahr);
                decimal steuererstattung = MathUtilsJN.round(getSteuerErsparnisJahrI(jahr, steuerabzugsfaehig), 6);
                decimal foerderquoteJahrI = getFoerderQuoteJahrI(steuererstattung, nettoBeitrag);

                decimal nettoBeitragVolleEuroRund = MathUtilsJN.round(nettoBeitrag, 6);
                decimal steuerersparnisProzent = new decimal(0);
                // This guard avoids dividing by zero. With a contribution of 0 the refund share
                // stays 0 and besteuerungsAnteil becomes 1. For example, a refund of 600 on a 2000
                // contribution gives 0.3 and 0.7.
                if (nettoBeitrag > new decimal(0))
                {
                    steuerersparnisProzent = steuererstattung / nettoBeitrag;

                }

                decimal besteuerungsAnteil = new decimal(1) - steuerersparnisProzent;

                decimal ersparnisAltEinkG = getZukuenftigeErsparnisAltEinkG(jahr, getVipa());

                // nettobeitrag, written in lower case, is the result after the refund, while
                // nettoBeitrag is the contribution before it. Both are used below, so mixing them
                // up changes the row.
                decimal nettobeitrag = getNettobeitrag(nettoBeitrag, steuererstattung);
                decimal nettoBeitragAbzglZukuenftigeErsparnisAltEinkG = getNettobeitragAbzglZukuenftigeErsparnisAltEinkG(nettobeitrag, ersparnisAltEinkG);

                decimal barWert = getBarWertNettobeitrag(jahr, nettobeitrag);
                decimal gesamtfoerderung = getGesamtFoerderung(nettoBeitrag, nettobeitrag);

                // The refund is passed in two positions of the row, and the pre-refund
                // nettoBeitrag and the post-refund nettobeitrag go to separate positions.
                Ansparphase ansparphase = new Ansparphase(jahr, nettoBeitrag, maximalFoerderbareEigenleistung, steuererstattung, steuererstattung, new decimal(0), nettobeitrag, nettoBeitragVolleEuroRund,
                        foerderquoteJahrI, new decimal(0), new decimal(0), barWert, new decimal(0), steuerersparnisProzent, besteuerungsAnteil, gesamtfoerderung, new decimal(0),
                        new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0),
                        steuerabzugsfaehig, anzahlMonateMitSparleistung, getInput().getRententyp(), ersparnisAltEinkG, nettoBeitragAbzglZukuenftigeErsparnisAltEinkG, new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0));

                // berechneErsparnis completes the row before it is added, so the list only ever
                // holds finished rows.
                berechneErsparnis(ansparphase);

                getMyOutputVersorgung().getAnsparphase().add(ansparphase);

            }
        }

        protected decimal getNettobeitragAbzglZukuenftigeErsparnisAltEinkG(decimal nettobeitragJahrI,
                                                              decimal zukuenftigeErsparnisAltEinkGJahrI)
        {
            // The future saving is subtracted with no bound at zero, for example 1400 − 200 gives
            // 1200, and a saving above the contribution gives a negative value.
            return nettobeitragJahrI - zukuenftigeErsparnisAltEinkGJahrI;
        }


        private decimal getZukuenftigeErsparnisAltEinkG(int jahr, VIPA vipa)
        {
            return ListHelper.getJahresWertBetragDatum(getInput().getPersonendaten(vipa).getZukuenftigeErsparnisAltEinkG(), jahr);
        }

    }
}
