/*
 * Works out the capital a Versorgungsweg reaches at pension start and splits that capital into
 * shares by source. The capital is either taken from the person data when it is known or
 * accumulated by FinancialRechner from the savings-phase payments.
 * berechneKapitalWertRentenBeginnJahr stores the value in the Versorgungsweg's Kapitalwerte. The
 * iterative branch of berechneKapitalWertAlleJahre and each berechneKapitalwertAnteil method read
 * it back from there, so it has to run first for the same Versorgungsweg.
 * berechneKapitalWertAlleJahre also returns the year-by-year capital series and records the gross
 * savings-phase return; when a known capital has to be matched, it solves for that return
 * iteratively. Person data are looked up through the VIPA held by the instance.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Calc_Financial.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Calc_Base_Versorgungswege.Rechner
{
    public class RechnerKapital: Rechnerbasis
    {
        //- Konstruktoren ---------------------------------------------------------------
        private readonly VIPA vipa;

        /// <summary>
        /// Leaves vipa at its default, so every person-data lookup in this class uses that default
        /// value.
        /// </summary>
        public RechnerKapital(VersorgungswegeInput input, VersorgungswegeOutput output)
            : base(input, output)
        {
        }

        public RechnerKapital(VersorgungswegeInput input, VersorgungswegeOutput output, VIPA vipa)
            : base(input, output)
        {
            this.vipa = vipa;
        }

        //- Getter und Setter -----------------------------------------------------------
        public VIPA getVipa()
        {
            return vipa;
        }
        
        /// <summary>
        /// Delegates to the virtual method, so an override in a subclass changes this result as
        /// well.
        /// </summary>
        public decimal berechneKapitalWertRentenBeginnJahrVorSteuer(Versorgungsweg versorgungsweg)
        {
            return berechneKapitalWertRentenBeginnJahr(versorgungsweg);
        }

        /// <summary>
        /// With no savings years it returns 0 and leaves Kapitalwerte untouched. Otherwise it
        /// stores the result in Kapitalwerte before returning it, and the share methods below rely
        /// on that stored value.
        /// </summary>
        public virtual decimal berechneKapitalWertRentenBeginnJahr(Versorgungsweg versorgungsweg)
        {
            if (versorgungsweg.getAnsparphase().size() == 0)
            {
                    return 0;
            }

            // Kapitalwert ist bekannt
            if (getInput().getPersonendaten(getVipa()).isKapitalwertRentenBeginnjahrIstBekannt())
            {
                    versorgungsweg.getKapitalwerte().setKapitalwertRentenBeginnJahr(getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt());
                    return versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
            }
			
            // Ermittle die Zahlungsreihe beginnend mit dem ersten Ansparjahr aus den  
            // gefuellten Ansparjahren
            IListJN<BetragDatum> zahlungsreihe = new ListJN<BetragDatum>();
            for (int i = 0; i < versorgungsweg.getAnsparphase().size(); i++)
            {
                BetragDatum bd = new BetragDatum(versorgungsweg.getAnsparphase().get(i).getSparleistung(), versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr());
                zahlungsreihe.add(bd);
            }
	        
	        // Passed as the last argument to FinancialRechner; it is false only for
	        // Rententyp.RENTE_MIT_KAPITALAUSZAHLUNG.
	        bool isBeginnJahrEqEndeAnsparphase = true;
	        if (getInput().getRententyp() == Rententyp.RENTE_MIT_KAPITALAUSZAHLUNG)
            {
                isBeginnJahrEqEndeAnsparphase = false;
            }
		
            // Accumulates from the person's Beitragsbeginn up to 1 January of the last
            // Einzahlungsjahr at the savings-phase interest rate. It applies the administration
            // rate, the acquisition-cost rate spread over the given number of years, and the
            // issue-surcharge rate.
            versorgungsweg.getKapitalwerte().setKapitalwertRentenBeginnJahr(FinancialRechner.getEndKapitalwertEinerZahlungsreiheEndJahr(
                    getInput().getPersonendaten(getVipa()).getBeitragsbeginn(),
                    new DateTimeJN(versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr(), 1, 1),
                    // Sparleistung
                    zahlungsreihe,
                    // Zins Ansparphase
                    getInput().getZinsAnsparphase(),
                    false, 0,
                    // Verwaltungskosten
                    getInput().getVerwaltungskostenSatz(),
                    false, 0,
                    // Abschlusskosten
                    getInput().getAbschlusskostenSatz(),
                    // Anzahl Verteiljahre
                    getInput().getAnzahlVerteiljahre(),
                    getInput().isBerechnungNachschuessig(),
                    getInput().getPersonendaten(getVipa()).getZahlungsweise(),
                    getInput().getPersonendaten(getVipa()).
                            getAnzahlMonateMitSparleistungAnsparEndjahr(),
                    getInput().getAusgabeaufschlagSatz(),
                    versorgungsweg.getAnteilEinmalzahlungBeginnjahr(),
                    false,
                    isBeginnJahrEqEndeAnsparphase));
            // The value is read back from Kapitalwerte, so the return always matches what later
            // methods will see.
            return versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
        }

        /// <summary>
        /// With no savings years it returns an empty output and sets neither rate. Otherwise it
        /// always sets BruttorenditeAnsparphaseNormal and BruttorenditeAnsparphase on the
        /// Versorgungsweg.
        /// </summary>
        public OutputEndKapitalwertEinerZahlungsreihe berechneKapitalWertAlleJahre(Versorgungsweg versorgungsweg)
        {
            if (versorgungsweg.getAnsparphase().size() == 0)
            {
                return new OutputEndKapitalwertEinerZahlungsreihe();
            }

	        // Ermittle die Zahlungsreihe beginnend mit dem ersten Ansparjahr 
		    // aus den gefuellten Ansparjahren			
            IListJN<BetragDatum> zahlungsreihe = new ListJN<BetragDatum>();		
            decimal rendite;	
            // Holds the negated contributions and is used only for the internal rate of return
            // when the capital is known.
            decimal[] cashflow = new decimal[versorgungsweg.getAnsparphase().size()];
            for (int i = 0; i < versorgungsweg.getAnsparphase().size(); i++) {
                BetragDatum bd = new BetragDatum(versorgungsweg.getAnsparphase().get(i).getSparleistung(), versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr());
                cashflow[i] = -versorgungsweg.getAnsparphase().get(i).getSparleistung();
                zahlungsreihe.add(bd);
            }
            OutputEndKapitalwertEinerZahlungsreihe resultAlleJahre;
            if (getInput().getPersonendaten(getVipa()).isKapitalwertRentenBeginnjahrIstBekannt()) {
                // The known capital lands in the same period as the last contribution. Example:
                // contributions 1000 and 1000 with a known 2100 give [-1000, 1100], an internal
                // rate of 10%.
                cashflow[versorgungsweg.getAnsparphase().size() - 1] += getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt();
                rendite = FinancialRechner.getInternerZinsfuss(cashflow);
            } else {
                rendite = getInput().getZinsAnsparphase();
            }

            bool isBeginnJahrEqEndeAnsparphase = true;
            if (getInput().getRententyp() == Rententyp.RENTE_MIT_KAPITALAUSZAHLUNG)
            {
                isBeginnJahrEqEndeAnsparphase = false;
            }

            int anzahlMonateMitSparleistungAnsparEndjahr;
            Zahlungsweise zahlungsweiseGesamt;
            // For VIPAGESAMT, the payment frequency and the month count of the last savings year
            // are taken from VIP1's person data.
            if (getVipa() == VIPA.VIPAGESAMT) {
            anzahlMonateMitSparleistungAnsparEndjahr = getInput().getPersonendaten(VIPA.VIP1).getAnzahlMonateMitSparleistungAnsparEndjahr();
            zahlungsweiseGesamt = getInput().getPersonendaten(VIPA.VIP1).getZahlungsweise();
            }else {
            anzahlMonateMitSparleistungAnsparEndjahr = getInput().getPersonendaten(getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr();
            zahlungsweiseGesamt = getInput().getPersonendaten(getVipa()).getZahlungsweise();
            }
            // Stored before either branch, so the iteration below never changes this value.
            versorgungsweg.setBruttorenditeAnsparphaseNormal(rendite); 
            // The cost-including accumulation runs when no capital is known or when the
            // gross-return calculation is switched off. In that case the starting rate is also the
            // gross rate.
            if (!getInput().getPersonendaten(getVipa()).isKapitalwertRentenBeginnjahrIstBekannt() || !getInput().isBerechnungBruttoRenditeAnsparphase()) {
                resultAlleJahre = FinancialRechner.getEndKapitalwertEinerZahlungsreiheAlleJahre(new DateTimeJN(versorgungsweg.getAnsparphase().get(0).getEinzahlungsjahr(), 1, 1),
	                            new DateTimeJN(versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr(), 1, 1), zahlungsreihe,
                                    rendite, 
                                    false, 0,
                                    // Verwaltungskosten
                                    getInput().getVerwaltungskostenSatz(),
                                    false, 0,
                                    // Abschlusskosten
                                    getInput().getAbschlusskostenSatz(),
                                    // Anzahl Verteiljahre
                                    getInput().getAnzahlVerteiljahre(),
		                            getInput().isBerechnungNachschuessig(),
                                    zahlungsweiseGesamt,
                                    anzahlMonateMitSparleistungAnsparEndjahr,
                                    // Ausgabeaufschlag (02/2013)
                                    getInput().getAusgabeaufschlagSatz(),
                                    versorgungsweg.getAnteilEinmalzahlungBeginnjahr(),
                                    false,
                                    isBeginnJahrEqEndeAnsparphase);
                versorgungsweg.setBruttorenditeAnsparphase(rendite);
            }
            else {
                // Iteration: each pass scales the rate by 1 + (q - 1) / years, where q is the
                // ratio of target to computed capital, inverted when the rate is negative. Example: q =
                // 0.9 over 10 years gives a factor of 0.99, so 5% becomes 4.95%.
                decimal ziRend1 = rendite;
                decimal ziRend0 = rendite;
                bool mTest = false;
                do {
                    // Each pass uses zero administration, acquisition and surcharge rates, a zero
                    // one-off share and a fixed true flag. The rate found therefore matches the
                    // target without any costs.
                    resultAlleJahre = FinancialRechner.getEndKapitalwertEinerZahlungsreiheAlleJahre(new DateTimeJN(versorgungsweg.getAnsparphase().get(0).getEinzahlungsjahr(), 1, 1),
	                        new DateTimeJN(versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr(), 1, 1), zahlungsreihe,
                            ziRend1, // Verzinsung alle Jahre
                            false, 0, 0,
                            false, 0, 0,
                            5, getInput().isBerechnungNachschuessig(), zahlungsweiseGesamt, anzahlMonateMitSparleistungAnsparEndjahr,
                            // Ausgabeaufschlag (02/2013)
                            0,0, false, true);
                    // For VIPAGESAMT no adjustment is made: one pass at the starting rate, then
                    // the loop stops.
                    if (getVipa() != VIPA.VIPAGESAMT) {
                        // The target is the capital stored in Kapitalwerte by
                        // berechneKapitalWertRentenBeginnJahr, not the person-data value read
                        // directly.
                        decimal kapitalwert = versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr() - resultAlleJahre.getKapitalwertEndjahr();
                        // A gap of at most 1, or a rate of exactly 0, ends the iteration without a
                        // further adjustment.
                        if (Math.Abs(kapitalwert) > 1 && ziRend1 != 0) {
                            decimal quotient;
                            // If either the target or the computed capital is 0, the target itself
                            // stands in for the ratio.
                            if (resultAlleJahre.getKapitalwertEndjahr() != 0 && versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr() != 0)
                            {
                                quotient = versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr()/resultAlleJahre.getKapitalwertEndjahr();
                                if (ziRend1 < 0)
                                {
                                    quotient = resultAlleJahre.getKapitalwertEndjahr() / versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
                                }
                            }
                            else
                            {
                                quotient = versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
                            }
                            decimal zaehler = --quotient;
                            // Number of calendar years spanned by the savings phase, counting both
                            // ends: 2015 to 2024 gives 10.
                            decimal divisor = versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr() + 1 - 
                                versorgungsweg.getAnsparphase().get(0).getEinzahlungsjahr();
                            decimal faktor = zaehler/divisor;
                            faktor = ++faktor;
                            ziRend1 = ziRend1*faktor;
                        }
                        else {
                            mTest = true;
                        }
                    }
                    else {
                        mTest = true;
                    }
                    // Stops once the rate changes by an amount that rounds to zero at four places,
                    // or once the rate itself rounds to zero at two places, that is below 0.005 in
                    // absolute value.
                    if (Math.Abs(MathUtilsJN.round(ziRend0 - ziRend1, 4)) == 0.0000m) {
                        mTest = true;
                    }
                    if (Math.Abs(MathUtilsJN.round(ziRend1,  2)) == 0.00m) {
                        mTest = true;
                    }
                    ziRend0 = ziRend1;
                }
                while (!mTest);
			    // Because the loop accepts a gap of up to 1, the end value and the last year's
			    // capital are overwritten with the target, so the output shows exactly the known
			    // capital.
			    resultAlleJahre.setKapitalwertEndjahr(versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr());
                resultAlleJahre.getAlleJahre().get(resultAlleJahre.getAlleJahre().size() - 1).setKapitalwert(versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr());
                versorgungsweg.setBruttorenditeAnsparphase(ziRend1);
            }
            return resultAlleJahre;
        }

        public decimal berechneKapitalwertAnteilNettobeitrag(Versorgungsweg versorgungsweg)
        {
            // The share is the savings-phase sum divided by the capital at pension start, for
            // example 30000 / 50000 = 0.6. A zero capital gives a share of 0 instead of dividing
            // by zero.
            if (versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr() == 0)
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilNettobeitrag(0);
            }
            else {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilNettobeitrag(versorgungsweg.getAnsparphasesummen().getSummeNettobeitrag() / versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr());
            }
            return versorgungsweg.getKapitalwerte().getKapitalwertAnteilNettobeitrag();
        }

        public decimal berechneKapitalwertAnteilSteuerersparnis(Versorgungsweg versorgungsweg)
        {
            // Same ratio as the net-contribution share, using the summed tax saving.
            if (versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr() == 0)
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilSteuerersparnis(0);
            }
            else
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilSteuerersparnis(versorgungsweg.getAnsparphasesummen().getSummeSteuerersparnis() / versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr());
            }	
            return versorgungsweg.getKapitalwerte().getKapitalwertAnteilSteuerersparnis();
        }

        public decimal berechneKapitalwertAnteilSonstigeFoerderung(Versorgungsweg versorgungsweg)
        {
            // Same ratio, using the summed other subsidies.
            if (versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr() == 0)
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilSonstigeFoerderung(0);
            }
            else
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilSonstigeFoerderung(versorgungsweg.getAnsparphasesummen().getSummeSonstigeFoerderung() / versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr());
            }	
            return versorgungsweg.getKapitalwerte().getKapitalwertAnteilSonstigeFoerderung();
        }
	
        public decimal berechneKapitalwertAnteilZinsen(Versorgungsweg versorgungsweg)
        {
            // The interest share is the remainder after the stored net-contribution, tax-saving
            // and other-subsidy shares, so those three methods must run first. Example: 1 − (0.6 +
            // 0.1 + 0.05) = 0.25. The social-insurance and employer shares are not subtracted.
            if (versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr() == 0)
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilZinsen(0);
            }
            else
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilZinsen(1 - (versorgungsweg.getKapitalwerte().getKapitalwertAnteilNettobeitrag() + versorgungsweg.getKapitalwerte().getKapitalwertAnteilSteuerersparnis() + versorgungsweg.getKapitalwerte().getKapitalwertAnteilSonstigeFoerderung()));
            }	
            return versorgungsweg.getKapitalwerte().getKapitalwertAnteilZinsen();
        }

        public decimal berechneKapitalwertAnteilSozialversicherungsersparnis(Versorgungsweg versorgungsweg)
        {
            // Same ratio, using the summed social-insurance saving.
            if (versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr() == 0)
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilSozialversicherungsersparnis(0);
            }
            else
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilSozialversicherungsersparnis(versorgungsweg.getAnsparphasesummen().getSummeSozialversicherungsersparnis() / versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr());
            }	
            return versorgungsweg.getKapitalwerte().getKapitalwertAnteilSozialversicherungsersparnis();
        }

        public decimal berechneKapitalwertAnteilArbeitgeberFoerderung(Versorgungsweg versorgungsweg)
        {
            // Same ratio, using the summed employer contribution.
            if (versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr() == 0)
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilArbeitgeberfoerderung(0);
            }
            else
            {
                versorgungsweg.getKapitalwerte().setKapitalwertAnteilArbeitgeberfoerderung
                    (versorgungsweg.getAnsparphasesummen().getSummeArbeitgeberfoerderung() / 
                    versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr());
            }	
            return versorgungsweg.getKapitalwerte().getKapitalwertAnteilArbeitgeberfoerderung();
        }
    }
}
