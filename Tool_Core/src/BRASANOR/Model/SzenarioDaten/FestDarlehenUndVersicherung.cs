using System;

using Common_Base.Application;
using Common_Core.Basisklassen;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

using Common_Base_Calc.Types.Enums;
using Tool_Core.BRASANOR.Types.Enums;

namespace Tool_Core.BRASANOR.Model.SzenarioDaten
{
    /**
     * Enthält die Berechnungsergebnisse für Darlehen + Rentenversicherung
     */
    public class FestDarlehenUndVersicherung : AbstractBaseObject
    {
        private readonly IListJN<FestDarlehenUndVersicherungJahr> alleJahre;
        private decimal summeMinderaufwand;
        private decimal summeBruttoaufwand;
        private decimal summeNettoaufwand;
        private decimal prozentSummeMinderaufwand;
        private decimal summeZinsen;
        private decimal summeSteuerabzug;
        private decimal summeNettoaufwandAbdiskontiert;

        private decimal ueberschussRVBeiGesamtkapital;
        private decimal summeMinderaufwandBeiGesamtkapital;

        public FestDarlehenUndVersicherung()
            : base()
        {
            this.alleJahre = new ListJN<FestDarlehenUndVersicherungJahr>();
        }

        /**
         * @return Liefert alle Kreditposten in Form eines Listenobjektes.
         */
        public IListJN<FestDarlehenUndVersicherungJahr> getAlleJahre()
        {
            cleanUp();
            return this.alleJahre;
        }

        /**
         * @return Liefert die Summe des Minderaufwands als Kennzahl
         */
        public decimal getSummeMinderaufwand()
        {
            cleanUp();
            return this.summeMinderaufwand;
        }

        /**
         * @return Liefert die Summe des Bruttoaufwands
         */
        public decimal getSummeBruttoaufwand()
        {
            cleanUp();
            return this.summeBruttoaufwand;
        }

        /**
         * @return Liefert die Summe des Nettoaufwands
         */
        public decimal getSummeNettoaufwand()
        {
            cleanUp();
            return this.summeNettoaufwand;
        }

        /**
         * @return Liefert den Prozentualen Minderaufwand als Kennzahl
         */
        public decimal getProzentSummeMinderaufwand()
        {
            cleanUp();
            return this.prozentSummeMinderaufwand;
        }

        /**
         * @return Liefert die Zinsenkummen
         */
        public decimal getSummeZinsen()
        {
            cleanUp();
            return this.summeZinsen;
        }

        /**
         * @return Liefert die Steuerabzugsumme
         */
        public decimal getSummeSteuerabzug()
        {
            cleanUp();
            return this.summeSteuerabzug;
        }

        /**
         * @return Liefert die Nettoaufwandsumme abdiskontiert
         */
        public decimal getSummeNettoaufwandAbdiskontiert()
        {
            cleanUp();
            return this.summeNettoaufwandAbdiskontiert;
        }

        /**
         * @return Liefert den Überschuss der Rentenversicherung bei Realisierung des Gesamtkapitals
         */
        public decimal getUeberschussRVBeiGesamtkapital()
        {
            cleanUp();
            return this.ueberschussRVBeiGesamtkapital;
        }

        /**
         * @return Liefert die Summe des Minderaufwands, wenn die Rentenversicherung auf einmal ausgezahlt wird (die "ewige Konstante" des Produkt TAU)
         */
        public decimal getSummeMinderaufwandBeiGesamtkapital()
        {
            cleanUp();
            return this.summeMinderaufwandBeiGesamtkapital;
        }

        #region AbstractBaseObject-Methods

        /**
         * Interne Cleanup-Methode, die bei Getter-Aufrufen entscheidet, ob ein Update in den
         * Berechnungswerten erfolgen muss.
         */
        protected override void cleanUp()
        {
            // Without a customer there is no scenario, so the sums keep their previous or zero
            // values.
            if( this.getKunde() == null )
                return;

            if( ! isDirty() )
                return;

            // Cleared before computing; getAlleJahre below calls cleanUp again and returns at once
            // only because the flag is already false.
            setDirty( false );

            BRASANORSzenario localScenario = (BRASANORSzenario) getKunde().getSzenario();
            Darlehen darlehenAnn = localScenario.getDarlehensangaben().getAnnuitaetenDarlehen();
            Darlehen darlehenFest = localScenario.getDarlehensangaben().getFestDarlehen();
            Rentenversicherung rv = localScenario.getRentenversicherung();
            Rentenversicherung rvFuerGesamtkapital = localScenario.getRentenversicherungFuerGesamtkapital();

            //Falls eine Zuzahlung unmittelbar zu Vertragsbeginn vorgenommen wird (falls also die Wahl Prämienzahlung am Ende der Versicherungsdauer/ am Beginn der Versicherungsdauer für die gewünschte zusätzliche Altersvorsorge abweicht), wird deren Höhe inklusive der Negativ- oder Überschussbeteiligung als Fehlbetrag in der letzten betrachteten Versicherungsperiode als Über- bzw. Mehraufwand (Negativbeteiligung) bzw. Minderaufwand (Überschussbeteiligung) verrechnet.

            this.summeMinderaufwand = 0;
            this.summeBruttoaufwand = 0;
            this.summeNettoaufwand = 0;
            this.summeZinsen = 0;
            this.summeSteuerabzug = 0;
            this.summeNettoaufwandAbdiskontiert = 0;

            this.getAlleJahre().clear();
            // One row per year of the interest-only loan; years beyond the insurance cash flow
            // take 0 as insurance payment.
            for( int i = 0; i < darlehenFest.getDarlehensangabe().getAlleJahre().size(); i++)
            {
                decimal zahlungVersicherung = 0;

                if (i < rv.getCashFlow().size())
                    zahlungVersicherung = rv.getCashFlow().get(i).getBetragswert();

                // The insurance payment for the year reduces the loan's net cost.
                decimal nettoaufwand = darlehenFest.getDarlehensangabe().getAlleJahre().get(i).getNettoAufwandJahr() - zahlungVersicherung;

                // Zuzahlung zu Beginn
                if (i == 0 && rv.getZuzahlungZuBeginn() != 0M)
                    nettoaufwand += rv.getZuzahlungZuBeginn();

                //Wichtig: Bei diesem Bsp. muss bei die negative bzw. positive Überschüss über die gesamte Zeit zusätzlich (zu  
                //den oben genannten Entgelten) aufgerechnet werden (in der letzten Bsp.-Zeile)
                if (i == (darlehenFest.getDarlehensangabe().getAlleJahre().size() - 1))
                    nettoaufwand += rv.getFehlbetrag();

                // Discounted by (1 + factor)^i, with i measured in calendar years from the
                // calculation date, so year 0 is undiscounted. Example: factor 0.02, i 2, net cost
                // 1040.40 gives 1040.40 / 1.0404 = 1000.
                decimal nettoaufwandAbdiskontiert = MathUtilsJN.roundDefault(nettoaufwand / (decimal)(Math.Pow((double)(localScenario.getDarlehensangaben().getAbdiskontierungsFaktor() + 1), (AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(i).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())))); 

                // Positive when the interest-only combination costs less than the annuity loan in
                // the same discounted year; this needs the annuity loan to have at least as many
                // years.
                decimal minderaufwand = ( nettoaufwandAbdiskontiert - darlehenAnn.getDarlehensangabe().getAlleJahre().get( i ).getNettoaufwandAbdiskontiertJahr() ) * -1;

                decimal noetigerBeitrag = 0;
                // With upfront payment only the first year carries a contribution; otherwise each
                // year takes its own contribution, plus any upfront top-up in year 0.
                if( rv.getZahlungsweise() == Zahlungsweise.ANZAHLUNG_VORSCHUESSIG )
                {
                    // bei Prämie am Enden der Versicherungszeit muß eine zusätzliche Zahlung des Kunden zu Beginn angenommen werden
                    if( i == 0 )
                        noetigerBeitrag = rv.getNoetigeBeitraegeJahrVersicherung();
                }
                else
                {
                    noetigerBeitrag = rv.getNoetigeBeitraegeJahrVersicherung( i );

                    // Zuzahlung zu Beginn
                    if (i == 0 && rv.getZuzahlungZuBeginn() != 0M)
                        noetigerBeitrag += rv.getZuzahlungZuBeginn();
                }

                decimal bruttoaufwandJahr = nettoaufwand + darlehenFest.getDarlehensangabe().getAlleJahre().get(i).getSteuerabzugZinsenJahr();

                getAlleJahre().add( new FestDarlehenUndVersicherungJahr(
                                                    (i+1), 
                                                    i + 1 <= rv.getBeitragsZahlungsDauer()? noetigerBeitrag : 0M,
                                                    darlehenFest.getDarlehensangabe().getAlleJahre().get(i).getJahresZinsenStatisch(),
                                                    bruttoaufwandJahr,
                                                    darlehenFest.getDarlehensangabe().getAlleJahre().get(i).getSteuerabzugZinsenJahr(),
                                                    nettoaufwand,
                                                    minderaufwand,
                                                    nettoaufwandAbdiskontiert
                                                    )
                                    );

                this.summeMinderaufwand += minderaufwand;
                this.summeNettoaufwand += nettoaufwand;
                this.summeNettoaufwandAbdiskontiert += nettoaufwandAbdiskontiert;
                this.summeZinsen += darlehenFest.getDarlehensangabe().getAlleJahre().get(i).getJahresZinsenStatisch();
                this.summeSteuerabzug += darlehenFest.getDarlehensangabe().getAlleJahre().get(i).getSteuerabzugZinsenJahr();
                // Recomputed every pass rather than accumulated, so it always equals net sum plus
                // tax relief sum.
                this.summeBruttoaufwand = this.summeNettoaufwand + this.summeSteuerabzug;
            }
            // Uses the separate insurance that pays out as a lump sum, less the loan amount;
            // reading the amount may clamp it.
            this.ueberschussRVBeiGesamtkapital = rvFuerGesamtkapital.getPrognostiziertesKapitalVersicherungNachSteuern() - localScenario.getDarlehensangaben().getDarlehensbetrag();
            this.summeMinderaufwandBeiGesamtkapital = this.summeMinderaufwand + this.ueberschussRVBeiGesamtkapital;


            // Guards the ratio below, yet checks the undiscounted sum while dividing by the
            // discounted one.
            if( darlehenAnn.getDarlehensangabe().getSummeNettoaufwand() != 0M )
            {
                decimal nettoaufwand = summeNettoaufwandAbdiskontiert;
                // Only with this payout option is the lump-sum surplus credited before comparing.
                if (rv.getAuszahlungsoption() == Auszahlungsoption.FAKTOR_RISIKO)
                    nettoaufwand = summeNettoaufwandAbdiskontiert - ueberschussRVBeiGesamtkapital;

                // Share saved against the annuity loan, rounded to 4 places: a discounted cost of
                // 80000 against 100000 gives (0.8 - 1) * -1 = 0.2.
                this.prozentSummeMinderaufwand = MathUtilsJN.round(((nettoaufwand / darlehenAnn.getDarlehensangabe().getSummeNettoaufwandAbdiskontiert()) - 1) * -1, 4);
                return;
            }
            this.prozentSummeMinderaufwand = 0;
        }

        #endregion
    }
}
