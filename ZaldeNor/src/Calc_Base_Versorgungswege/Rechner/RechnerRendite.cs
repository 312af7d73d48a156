/*
 * Derives return rates for a Versorgungsweg as internal rates of return from FinancialRechner. It
 * uses the savings-phase net contributions, the payout-phase pensions and the capital at pension
 * start already stored in Kapitalwerte, so that capital has to be computed beforehand. Apart from
 * their early exits, berechneRendite and berechneRenditeGesamt both write a savings-phase rate, an
 * overall rate and a gross payout-phase rate into the Versorgungsweg. They differ in how payouts
 * that fall in a savings year are merged and in how the gross payout-phase rate is found.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_Financial;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Calc_Base_Versorgungswege.Rechner
{
    public static class RechnerRendite
    {
        //- Sonstige Berechnungen -------------------------------------------------------		
        /**
        * Berechnet den Zins aus der Versorgungsphaseverrentung
        * Zielfunktion = 0
        */
        public static void berechneRendite(Versorgungsweg versorgungsweg, VersorgungswegeInput input,
            VIPA vipa, DateTimeJN unisexEndDatum)
        {
            // In zahlungsreihenGesamt contributions are positive and pensions negative. These two
            // running sums follow the same signs and feed the edge cases below.
            decimal eingezahlterBetrag = 0;
            decimal erhaltenerBetrag = 0;

            // With neither savings nor payout years only Rendite is set, to 0.
            int anzahlJahre = versorgungsweg.getAnsparphase().size() + versorgungsweg.getLeistungsphase().size();
            if (anzahlJahre == 0)
            {
                versorgungsweg.setRendite(0);
                return;
            }

            // The length is fixed here, before anzahlJahre may be reduced by a merged payout.
            decimal[] zahlungsreihenGesamt = new decimal[anzahlJahre];

            // IRR fuer Ansparphase
            decimal[] zahlungsreihenAnsparphase = new decimal[versorgungsweg.getAnsparphase().size() + 1];
            // Nettobeitrag positiv: Einzahlung zahlungsreihenAnsparphase
            // Kapitalwert positiv: Auszahlung zahlungsreihenAnsparphase
            for (int i = 0; i < versorgungsweg.getAnsparphase().size(); i++)
            {
                // The savings series negates contributions, the opposite sign to
                // zahlungsreihenGesamt. The capital then goes into the extra final slot.
                zahlungsreihenAnsparphase[i] = -versorgungsweg.getAnsparphase().get(i).getNettobeitrag();
                zahlungsreihenGesamt[i] = versorgungsweg.getAnsparphase().get(i).getNettobeitrag();
                eingezahlterBetrag += zahlungsreihenGesamt[i];
            }
            zahlungsreihenAnsparphase[versorgungsweg.getAnsparphase().size()] = versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();

            versorgungsweg.setRenditeAnsparphase(
                    FinancialRechner.getInternerZinsfuss(zahlungsreihenAnsparphase));

            // Counts payouts already merged into a savings slot (0 or 1) and shifts the payout
            // index by that many.
            int x = 0;
	        // Ansparphase ausschliesslich im gleichen Jahr wie erste Leistung
            if (input.getSetzungAnsparjahre() == SetzungAnsparjahre.IDENTISCH_AUF_BASIS_VORGABE
                    && versorgungsweg.getAnsparphase().size() > 0 && versorgungsweg.getLeistungsphase().size() > 0
                    && versorgungsweg.getLeistungsphase().get(0).getAuszahlungsjahr() == versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr())
            {
                // Example: 3 savings years and 2 payouts, the first payout in the last savings
                // year. Payout 0 is netted into slot 2 and the loop fills slot 3 with payout 1.
                // Slot 4 stays 0, a trailing zero that leaves the internal rate unchanged.
                zahlungsreihenGesamt[versorgungsweg.getAnsparphase().size() - 1] = zahlungsreihenGesamt[versorgungsweg.getAnsparphase().size() - 1] +
                    (-versorgungsweg.getLeistungsphase().get(0).getNettorente());
                erhaltenerBetrag += (-versorgungsweg.getLeistungsphase().get(0).getNettorente());
                x++;
                // Eine Leistungsphase weniger
                anzahlJahre--;
            }
            if (versorgungsweg.getLeistungsphase().size() > 0)
            {
                for (int jahr = versorgungsweg.getAnsparphase().size(); jahr < anzahlJahre; jahr++)
                {
                    zahlungsreihenGesamt[jahr] =
                            -versorgungsweg.getLeistungsphase().get(jahr - versorgungsweg.getAnsparphase().size() + x).getNettorente();
                    erhaltenerBetrag += zahlungsreihenGesamt[jahr];
                }
            }
            // With less than 1 paid in, the internal rate is not computed. The rate is 0 if
            // nothing was received and 0.9999 if pensions were received, since the pensions make
            // the sum negative.
            if (eingezahlterBetrag < 1 && erhaltenerBetrag == 0)
            {
                versorgungsweg.setRendite(0);
            }
            else if (eingezahlterBetrag < 1 && erhaltenerBetrag < 0)
            {
                versorgungsweg.setRendite(0.9999m);
            }
            else {
                versorgungsweg.setRendite(FinancialRechner.getInternerZinsfuss(zahlungsreihenGesamt));
            }

            // The starting guess is the internal rate of [-capital, gross pensions...], floored at
            // 0. A start at 0 ends the loop on its first pass.
            if (input.getPersonendaten(vipa).isBruttorenteIstBekannt())
            {
                decimal[] zr = new decimal[versorgungsweg.getLeistungsphase().size() + 1];
                for (int j = 0; j < versorgungsweg.getLeistungsphase().size() + 1; j++)
                {
                    if (j == 0)
                    {
                        zr[j] = -versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
                    }
                    else
                    {
                        zr[j] = versorgungsweg.getLeistungsphase().get(j - 1).getBruttorente();
                    }
                }
                bool mTest = false;
                decimal ziRend1 = System.Math.Max(FinancialRechner.getInternerZinsfuss(zr), 0);
                decimal rentensteigerung = input.getPersonendaten(vipa).getRentensteigerung();
                decimal restbetrag0 = 0;
                if (versorgungsweg.getLeistungsphase().size() > 0)
                {
                    do
                    {
                        // Gross first-year pension that the capital yields at the trial rate,
                        // running to one year past the pension end date and rising by the
                        // Rentensteigerung.
                        decimal brutto1 =
                                FinancialRechner.getVerrentungEinesKapitalwertsBeginnJahr(
                                        input.getPersonendaten(vipa).getRentenbeginnDatum(),
                                        input.getPersonendaten(vipa).getRentenEndDatum().addYears(1),
                                        versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr(),
                                        ziRend1, rentensteigerung, true, unisexEndDatum,
                                        input.isBerechnungNachschuessig(),
                                        input.getPersonendaten(vipa).getZahlungsweise(),
                                        input.isBerechnungUnterjaehrig(),
                                        input.getUnterjaehrigeVerzinsungsart());
                        decimal restbetrag1 = versorgungsweg.getLeistungsphase().get(0).getBruttorente() - brutto1;
                        // Stops when the gap is at most 1, when the rate is 0, or when the gap
                        // repeats exactly, which means no further progress.
                        if (Math.Abs(restbetrag1) > 1 && ziRend1 != 0 && restbetrag0 != restbetrag1)
                        {
                            decimal quotient;
                            // Ratio of the given to the computed pension, falling back to the
                            // given pension when the computed one is 0. Unlike the capital
                            // iteration, there is no inversion for negative rates.
                            if (brutto1 != 0) {
                                quotient = versorgungsweg.getLeistungsphase().get(0).getBruttorente()/brutto1;
                            }
                            else {
                                quotient = versorgungsweg.getLeistungsphase().get(0).getBruttorente();
                            }
                            decimal zaehler = --quotient;
                            // Years from the pension-start year to the year after the pension end:
                            // 2030 to 2050 gives 20. With q = 1.1 the factor is 1 + 0.1 / 20 =
                            // 1.005.
                            decimal divisor = input.getPersonendaten(vipa).getRentenEndDatum().addYears(1).getYear() -
                                              input.getPersonendaten(vipa).getRentenbeginnDatum().getYear();
                            decimal faktor = zaehler/divisor;
                            faktor = ++faktor;
                            ziRend1 = ziRend1*faktor;
                            restbetrag0 = restbetrag1; }
                        else {
                            mTest = true;
                        }
                    }
                    while (!mTest);
                }
                versorgungsweg.setBruttorenditeRentenphase(ziRend1);
            }
            else {
                // Without a known gross pension, the input's payout-phase interest rate is used
                // unchanged.
                versorgungsweg.setBruttorenditeRentenphase(input.getZinsLeistungsphase());
            }
        }
		
	    /**
        * Berechnet die Gesamtrendite
        */
        public static void berechneRenditeGesamt(Versorgungsweg versorgungsweg)
        {

            // With no savings years nothing on the Versorgungsweg is changed.
            decimal eingezahlterBetrag = 0;
            decimal erhaltenerBetrag = 0;

            int leistcount = 0;
            int rentenbeginnJahr = 0;

            if (versorgungsweg.getAnsparphase().size() <= 0)
            {
                return;
            }
		
            if (versorgungsweg.getLeistungsphase().size() > 0)
            {
                rentenbeginnJahr = versorgungsweg.getLeistungsphase().get(0).getAuszahlungsjahr();
            }
            int anzahlJahre = versorgungsweg.getAnsparphase().size() + versorgungsweg.getLeistungsphase().size();
            // Without payout years only Rendite is set, to 0.
            if (rentenbeginnJahr == 0)
            {
                versorgungsweg.setRendite(0);
                return;
            }
            decimal[] zahlungsreihenGesamt = new decimal[anzahlJahre];
            decimal[] zahlungsreihenAnsparphase = new decimal[versorgungsweg.getAnsparphase().size() + 1];
            // Savings years before the first payout keep the plain contribution. A later savings
            // year that matches the next payout's year nets that pension into the same slot, and
            // leistcount advances.
            for (int i = 0; i < versorgungsweg.getAnsparphase().size(); i++)
            {
                if (versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr() < rentenbeginnJahr)
                {
                    zahlungsreihenAnsparphase[i] = -versorgungsweg.getAnsparphase().get(i).getNettobeitrag();
                    zahlungsreihenGesamt[i] = versorgungsweg.getAnsparphase().get(i).getNettobeitrag();
                }
                else if (leistcount < versorgungsweg.getLeistungsphase().size())
                {
                    if (versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr() == versorgungsweg.getLeistungsphase().get(leistcount).getAuszahlungsjahr())
                    {
                        zahlungsreihenAnsparphase[i] = (versorgungsweg.getAnsparphase().get(i).getNettobeitrag() - 
                            versorgungsweg.getLeistungsphase().get(leistcount).getNettorente())*
                            -1;
                        zahlungsreihenGesamt[i] = versorgungsweg.getAnsparphase().get(i).getNettobeitrag() - 
                            versorgungsweg.getLeistungsphase().get(leistcount).getNettorente();
                        leistcount++;
                    }
                    else
                    {
                        zahlungsreihenAnsparphase[i] = versorgungsweg.getAnsparphase().get(i).getNettobeitrag()*-1;
                        zahlungsreihenGesamt[i] = versorgungsweg.getAnsparphase().get(i).getNettobeitrag();
                    } }
                else {
                    zahlungsreihenAnsparphase[i] = versorgungsweg.getAnsparphase().get(i).getNettobeitrag()*-1;
                    zahlungsreihenGesamt[i] = versorgungsweg.getAnsparphase().get(i).getNettobeitrag();
                }
                eingezahlterBetrag = eingezahlterBetrag + zahlungsreihenGesamt[i];
            }
            // The capital at pension start closes the savings series in its extra slot.
            zahlungsreihenAnsparphase[versorgungsweg.getAnsparphase().size()] = versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
            versorgungsweg.setRenditeAnsparphase(
                    FinancialRechner.getInternerZinsfuss(zahlungsreihenAnsparphase));

            // The index skips payouts already merged. Example: savings 2020–2024 and payouts
            // 2024–2026 give leistcount 1 and a length of 8. Slots 5 and 6 get the 2025 and 2026
            // pensions, and slot 7 stays 0.
            for (int jahr = versorgungsweg.getAnsparphase().size(); jahr < anzahlJahre; jahr++)
            {
                if (jahr - versorgungsweg.getAnsparphase().size() + leistcount < versorgungsweg.getLeistungsphase().size())
                {
                    zahlungsreihenGesamt[jahr] =
                            -versorgungsweg.getLeistungsphase().get(jahr - versorgungsweg.getAnsparphase().size() + leistcount).getNettorente();
                }
                erhaltenerBetrag += zahlungsreihenGesamt[jahr];
            }
            // These checks test for exactly zero paid in. Pensions received with nothing paid in
            // give a rate of 1.
            if (eingezahlterBetrag == 0 && erhaltenerBetrag == 0)
            {
                versorgungsweg.setRendite(0);
            }
            else if (eingezahlterBetrag == 0 && erhaltenerBetrag < 0)
            {
                versorgungsweg.setRendite(1);
            }
            else {
                versorgungsweg.setRendite(FinancialRechner.getInternerZinsfuss(zahlungsreihenGesamt));
            }

            // The capital is set against the first gross pension in the same period, followed by
            // the remaining pensions, and the internal rate of that series becomes the gross
            // payout-phase rate.
            decimal[] zr = new decimal[versorgungsweg.getLeistungsphase().size()];
            for (int j = 0; j < versorgungsweg.getLeistungsphase().size(); j++)
            {
                if (j == 0)
                {
                    zr[j] = versorgungsweg.getLeistungsphase().get(j).getBruttorente() - versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
                }
                else
                {
                    zr[j] = versorgungsweg.getLeistungsphase().get(j).getBruttorente();
                }
            }
            versorgungsweg.setBruttorenditeRentenphase(FinancialRechner.getInternerZinsfuss(zr));
        }
    }
}
