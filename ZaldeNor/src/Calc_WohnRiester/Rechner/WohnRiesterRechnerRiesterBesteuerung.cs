/*
 * Computes the tax on the Wohnfoerderkonto for the Bausparvertrag with Riester, the
 * Riester-Rentenvertrag and the Kombi-Darlehen with Riester, and writes every result onto their
 * Vertrag objects. berechneRiesterBesteuerung stores input and output in fields and then runs
 * three steps in a fixed order. The first step sets the taxation start year, end year and
 * duration. The second stores a yearly balance list on each Vertrag. The third reads the last
 * balance of that list and the duration. Taxes for all three contracts are computed before the
 * effective-cost figures, because those figures add the discounted tax sum just stored.
 */
using ZaldeNor.Calc_WohnRiester.Input;
using ZaldeNor.Calc_WohnRiester.Output;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;

namespace ZaldeNor.Calc_WohnRiester.Rechner
{
    public sealed class WohnRiesterRechnerRiesterBesteuerung
    {

        /// <summary>
        /// Yearly growth of 2 % on the account. It applies once per year of the loan phase and,
        /// compounded, for each gap year before taxation starts.
        /// </summary>
        private const decimal HOCHRECHNUNGSZINS_WOHNFOERDERKONTO = 0.02m;

        /// <summary>
        /// Set by berechneRiesterBesteuerung. The private steps read these fields instead of taking
        /// parameters, so none of them works before that method has run.
        /// </summary>
        private WohnRiesterInput input;
        private WohnRiesterOutput output;

        /** Dauer der Riester-Besteuerung*/
        int besteuerungsDauer;

        public void berechneRiesterBesteuerung(WohnRiesterInput input1, WohnRiesterOutput output1)
        {
            input = input1;
            output = output1;

            // 1. Zeitdaten der Besteuerungsphase
            berechneZeitdatenDerBesteuerungsphase();

            // 2. Wohnfoerderkonten fuer verschiedene Anlageformen hochrechnen
            berechneWohnfoerderkonto();

            // 3. Riester-Steuer
            berechneSteuern();
        }

        /// <summary>
        /// Macht die Berechnungen für die Zeitdaten der Besteuerungsphase.
        /// </summary>
        private void berechneZeitdatenDerBesteuerungsphase()
        {
            // Taxation starts in the later of the year after the loan ends and the year of turning
            // 60, and ends in the year of turning 85. For someone born in 1970 with a loan ending
            // in 2035, max(2036, 2030) gives 2036, and the end year is 2055.
            output.setBesteuerungsStartJahr(new DateTimeJN(Math.Max(output.getDarlehensEndjahr().getYear() + 1, input.getPersonendatenVI().getGeburtsdatum().getYear() + 60), 1, 1));
            output.setBesteuerungsEndJahr(new DateTimeJN(input.getPersonendatenVI().getGeburtsdatum().getYear() + 85, 1, 1));
            // Inclusive count, so 2036 to 2055 gives 20. The tax step divides the taxed amount by
            // this value.
            besteuerungsDauer = output.getBesteuerungsEndJahr().getYear() - output.getBesteuerungsStartJahr().getYear() + 1;

        }

        private void berechneWohnfoerderkonto()
        {
            output.getBausparvertragMitRiester().setStandWohnfoerderkontoAlleJahre(berechneWohnfoerderkontoFuerVertrag(output.getBausparvertragMitRiester()));
            output.getRiesterRentenVertrag().setStandWohnfoerderkontoAlleJahre(berechneWohnfoerderkontoFuerVertrag(output.getRiesterRentenVertrag()));
            output.getKombiDarlehenMitRiester().setStandWohnfoerderkontoAlleJahre(berechneWohnfoerderkontoFuerVertragKombi(output.getKombiDarlehenMitRiester(), output.getBausparvertragMitRiester()));
        }

        /// <summary>
        /// Without the loan phase, the list holds one entry: the equity value at the end of saving,
        /// placed in the loan start year without growth. With the loan phase, each savings entry
        /// dated from loan start to loan end (inclusive) adds a balance, and savings entries dated
        /// outside that range are skipped.
        /// </summary>
        private IListJN<BetragDatum> berechneWohnfoerderkontoFuerVertrag(Vertrag vertrag)
        {
            IListJN<BetragDatum> wohnfoerderkontoAlleJahre = new ListJN<BetragDatum>();
            if (!input.isBeruecksichtigungDarlehensphase())
            {
                wohnfoerderkontoAlleJahre.add(new BetragDatum(vertrag.getEigenkapitalwertAnsparEndjahr(), output.getDarlehensStartjahr().getYear()));
            }
            else
            {
                // 3. Berechnung des Wohnfoerderkontos fuer die Darlehensphase
                for (int i = 0; i < vertrag.getSparleistungDarlehensphaseAlleJahre().size(); i++)
                {

                    if (vertrag.getSparleistungDarlehensphaseAlleJahre().get(i).getJahr() >= output.getDarlehensStartjahr().getYear()
                            && vertrag.getSparleistungDarlehensphaseAlleJahre().get(i).getJahr() <= output.getDarlehensEndjahr().getYear())
                    {

                        decimal stand = default(decimal);
                        // The start year begins from the equity value, and every later year
                        // carries forward the most recently added balance. The start-year entry
                        // must therefore come first among the in-range entries.
                        if (vertrag.getSparleistungDarlehensphaseAlleJahre().get(i).getJahr() == output.getDarlehensStartjahr().getYear())
                        {
                            stand = vertrag.getEigenkapitalwertAnsparEndjahr();
                        }
                        else
                        {
                            stand = wohnfoerderkontoAlleJahre.get(wohnfoerderkontoAlleJahre.size() - 1).getBetragswert();
                        }
                        // Savings are added before growth. Equity 10000 and savings 1000 give
                        // (10000 + 1000) * 1.02 = 11220, then (11220 + 1000) * 1.02 = 12464.40.
                        wohnfoerderkontoAlleJahre.add(new BetragDatum((stand + vertrag.getSparleistungDarlehensphaseAlleJahre().get(i).getBetragswert()) * (1 + HOCHRECHNUNGSZINS_WOHNFOERDERKONTO), vertrag.getSparleistungDarlehensphaseAlleJahre().get(i).getJahr()));
                    }
                }
            }
            return wohnfoerderkontoAlleJahre;
        }

        /// <summary>
        /// The vertrag argument is the Bausparvertrag with Riester. Without the loan phase, the
        /// list holds one entry: its equity times the subsidised share. With the loan phase, one
        /// entry is added per year from the loan start to the effective end of the financing
        /// Bauspar loan.
        /// </summary>
        private IListJN<BetragDatum> berechneWohnfoerderkontoFuerVertragKombi(Vertrag kombivertrag, Vertrag vertrag)
        {
            IListJN<BetragDatum> wohnfoerderkontoAlleJahre = new ListJN<BetragDatum>();
            if (!input.isBeruecksichtigungDarlehensphase())
            {
                wohnfoerderkontoAlleJahre.add(new BetragDatum(vertrag.getEigenkapitalwertAnsparEndjahr() * input.getGefoerderterAnteilEigenkapital(), output.getDarlehensStartjahr().getYear()));
            }
            else
            {
                // 3. Berechnung des Wohnfoerderkontos fuer die Darlehensphase des Kombi-Darlehens
                for (int i = output.getDarlehensStartjahr().getYear(); i <= output.getFinanzierungsbausparDarlehensEndjahrEffektiv().getYear(); i++)
                {
                    // The first entry of the Rentenvertrag's provisional savings list is added
                    // every year.
                    decimal eigenkapitalSparleistungRenteJetzt = output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(0).getBetragswert();
                    decimal eigenkapitalSparleistungBausparJetzt;
                    // With no saving period, the balance is 0 until the financing Bauspar loan
                    // starts, and then begins from the Kombi contract's equity times its own
                    // share. Otherwise it begins at the loan start from the Bausparvertrag's
                    // equity times the general share.
                    if (input.getAnsparDauer() == 0)
                    {
                        if (i < output.getFinanzierungsbausparDarlehensStartjahr().getYear())
                        {
                            eigenkapitalSparleistungBausparJetzt = 0;
                            eigenkapitalSparleistungRenteJetzt = 0;
                        }
                        else if (i == output.getFinanzierungsbausparDarlehensStartjahr().getYear())
                        {
                            eigenkapitalSparleistungBausparJetzt = kombivertrag.getEigenkapitalwertAnsparEndjahr() * input.getGefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag();
                        }
                        else
                        {
                            eigenkapitalSparleistungBausparJetzt = wohnfoerderkontoAlleJahre.get(wohnfoerderkontoAlleJahre.size() - 1).getBetragswert();
                        }
                    }
                    else
                    {
                        if (i == output.getDarlehensStartjahr().getYear())
                        {
                            eigenkapitalSparleistungBausparJetzt = vertrag.getEigenkapitalwertAnsparEndjahr() * input.getGefoerderterAnteilEigenkapital();
                        }
                        else
                        {
                            eigenkapitalSparleistungBausparJetzt = wohnfoerderkontoAlleJahre.get(wohnfoerderkontoAlleJahre.size() - 1).getBetragswert();
                        }
                    }

                    // With equity 10000 at a share of 0.5 and a yearly amount of 600, the balances
                    // are (5000 + 600) * 1.02 = 5712, then (5712 + 600) * 1.02 = 6438.24.
                    wohnfoerderkontoAlleJahre.add(new BetragDatum((eigenkapitalSparleistungBausparJetzt + eigenkapitalSparleistungRenteJetzt) * (1 + HOCHRECHNUNGSZINS_WOHNFOERDERKONTO), i));
                }
            }
            return wohnfoerderkontoAlleJahre;
        }

        private void berechneSteuern()
        {
            berechneSteuernFuerVertrag(output.getBausparvertragMitRiester(), false);
            berechneSteuernFuerVertrag(output.getRiesterRentenVertrag(), false);
            berechneSteuernFuerVertrag(output.getKombiDarlehenMitRiester(), true);

            berechneEffektiveFinanzierungkostenFuerVertrag(output.getBausparvertragMitRiester());
            berechneEffektiveFinanzierungkostenFuerVertrag(output.getRiesterRentenVertrag());
            berechneEffektiveFinanzierungkostenFuerVertragKombi(output.getKombiDarlehenMitRiester());
        }

        /// <summary>
        /// Spreads the grown final balance evenly over the taxation years, taxes each share and
        /// discounts it. The three yearly lists are appended to, not cleared.
        /// </summary>
        private void berechneSteuernFuerVertrag(Vertrag vertrag, bool isKombi)
        {
            double diskontierungsfaktor = (double)(1m + input.getAbzinsungsfaktorRiesterSteuer());

            int zeitraumEndeFoerderung;
            if (isKombi)
            {
                // Counts the gap years before taxation starts: for the Kombi from the effective
                // end of the financing Bauspar loan, otherwise from the loan end. A loan end of
                // 2025 with a start of 2030 gives 4.
                zeitraumEndeFoerderung = output.getBesteuerungsStartJahr().getYear() - output.getFinanzierungsbausparDarlehensEndjahrEffektiv().getYear() - 1;
            }
            else 
            {
                zeitraumEndeFoerderung = output.getBesteuerungsStartJahr().getYear() - output.getDarlehensEndjahr().getYear() - 1;
            }
            

            // Computed in double and converted to decimal, so 4 gap years give 1.02^4 ≈ 1.0824,
            // and 0 gap years give 1.
            decimal wohnfoerderkontoMitHochrechnung = (decimal)Math.Pow(1 + (double)HOCHRECHNUNGSZINS_WOHNFOERDERKONTO, zeitraumEndeFoerderung);
            decimal riesterBetragBesteuerung = vertrag.getStandWohnfoerderkontoAlleJahre().get(vertrag.getStandWohnfoerderkontoAlleJahre().size() - 1).getBetragswert() * wohnfoerderkontoMitHochrechnung;
            // A final balance of 20000 over 20 years gives 1000 per year, taxed each year at the
            // same rate, for example 1000 * 0.3 = 300.
            decimal zuVersteuernderJahresbetrag = riesterBetragBesteuerung / besteuerungsDauer;

            decimal summeRiesterSteuerAbgezinst = 0m;

            for (int i = output.getBesteuerungsStartJahr().getYear(); i <= output.getBesteuerungsEndJahr().getYear(); i++)
            {
                decimal riesterSteuer = zuVersteuernderJahresbetrag * input.getGrenzsteuersatzGesamtImAlter();
                
                // For all three contracts, discounting counts from the effective end year of the
                // financing Bauspar loan. With a factor of 1.03, a tax of 300 due 10 years later
                // becomes 300 / 1.03^10 ≈ 223.23.
                decimal riesterSteuerAbgezinst = riesterSteuer / (decimal)Math.Pow(diskontierungsfaktor, (i - output.getFinanzierungsbausparDarlehensEndjahrEffektiv().getYear()));
                summeRiesterSteuerAbgezinst += riesterSteuerAbgezinst;
                vertrag.getZuVersteuernderRiesterBetragAlleJahre().add(new BetragDatum(zuVersteuernderJahresbetrag, i));
                vertrag.getRiesterSteuerAlleJahre().add(new BetragDatum(riesterSteuer, i));
                vertrag.getRiesterSteuerungAbgezinstAlleJahre().add(new BetragDatum(riesterSteuerAbgezinst, i));
            }
            vertrag.setSummeRiesterSteuerAbgezinst(summeRiesterSteuerAbgezinst);
        }

        /// <summary>
        /// Relates the tax to the own cost of the Bausparvertrag without Riester, so 2000 / 40000
        /// gives 0.05. If that cost is 0, the decimal division throws DivideByZeroException.
        /// </summary>
        private void berechneEffektiveFinanzierungkostenFuerVertrag(Vertrag vertrag)
        {
            vertrag.setSummeEffektiverEigenerFinanzierungsaufwand(vertrag.getSummeEigenerFinanzierungsaufwand() + vertrag.getSummeRiesterSteuerAbgezinst());
            vertrag.setSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester(vertrag.getSummeRiesterSteuerAbgezinst() / output.getBausparvertragOhneRiester().getSummeEigenerFinanzierungsaufwand());

        }
        /// <summary>
        /// Same as the method above, except that the tax is related to the Kombi-Darlehen without
        /// Riester.
        /// </summary>
        private void berechneEffektiveFinanzierungkostenFuerVertragKombi(Vertrag vertrag)
        {
            vertrag.setSummeEffektiverEigenerFinanzierungsaufwand(vertrag.getSummeEigenerFinanzierungsaufwand() + vertrag.getSummeRiesterSteuerAbgezinst());
            vertrag.setSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester(vertrag.getSummeRiesterSteuerAbgezinst() / output.getKombiDarlehenOhneRiester().getSummeEigenerFinanzierungsaufwand());

        }
    }
}
