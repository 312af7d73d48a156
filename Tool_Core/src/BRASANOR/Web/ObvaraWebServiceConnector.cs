/*
 * Serves as the IWebServiceConnector without any remote call. Status is always success, the
 * lifecycle methods do nothing, and both calculations run locally through the FinancialRechner
 * functions. Return, cost and distribution values come from the private-pension product parameters
 * of the current customer, with the variant chosen by the scenario's tariff.
 * getIllustrierteKapitallabfindung turns a fixed yearly contribution into end capital.
 * getNoetigerBeitrag works backwards, iterating until a contribution schedule reaches the
 * requested capital. setData must be called before either calculation, because it is the only
 * place the scenario field is set.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.ApplicationContext;
using Common_Core.Model.Basisdaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Types;
using Tool_Core.BRASANOR.Types.Enums;
using Tool_Core.BRASANOR.Web.Interfaces;
using static ZaldeNor.Calc_Financial.FinancialRechner;

namespace Tool_Core.BRASANOR.Web
{
    public class ObvaraWebServiceConnector : IWebServiceConnector
    {
        /// <summary>
        /// Null until setData runs. Both calculations read the loan term, tariff and payment mode
        /// from it.
        /// </summary>
        BRASANORSzenario szenario;

        /// <summary>
        /// A fixed, very large ceiling, so in practice no contribution sum is limited.
        /// </summary>
        public decimal getMaximaleBeitragssumme()
        {
            return 1000000000000.0m; 
        }

        public WebServiceConnectionStatus getStatus()
        {
            return WebServiceConnectionStatus.SUCCESS;
        }

        public bool isCanReadRequestXML()
        {
            return true;
        }

        /// <summary>
        /// Builds one entry of the same contribution for each calendar year from the start year
        /// through start + Laufzeit − 1. Example: a 10-year term gives 10 entries. The result fills
        /// both the illustrated and the prognosed capital with the same end value.
        /// </summary>
        public KapitalWerte getIllustrierteKapitallabfindung(decimal beitrag, DateTimeJN versicherungsbeginn)
        {
            DateTimeJN versicherungsende = versicherungsbeginn.addYears(szenario.getDarlehensangaben().getLaufzeit() -1);

            IListJN<BetragDatum> versicherungsbeitraege = new ListJN<BetragDatum>();
            for (int i = versicherungsbeginn.getYear(); i <= versicherungsende.getYear(); i++)
            {
                versicherungsbeitraege.add(new BetragDatum(beitrag, i));
            }

            ProduktVarianten rentenprodukt = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getBerechnungsparameter().getRentenprodukteParameter().getPrivateRente();
            ProduktVariante produktvariante = getProduktvariante(szenario.getRentenversicherung().getTarif());
            decimal prozentRendite = rentenprodukt.getVariante(produktvariante).getBruttorendite();
            decimal verwaltungskosten = rentenprodukt.getVariante(produktvariante).getVerwaltungskosten();
            decimal abschluesskosten = rentenprodukt.getVariante(produktvariante).getAbschlusskosten();
            int verteilung = rentenprodukt.getVariante(produktvariante).getVerteilung();
            Zahlungsweise zahlungsweise = szenario.getRentenversicherung().getZahlungsweise();
            // The helper reads the scenario's payment mode itself, which here is the same value as
            // the argument.
            int anzahlZahlungenEndjahr = getAnzahlzahlungenEndjahr(zahlungsweise);

            decimal endKapitalwert = getEndKapitalwertEinerZahlungsreiheEndJahr(versicherungsbeginn,
                                versicherungsende,
                                versicherungsbeitraege,
                                prozentRendite,
                                false,
                                0,
                                verwaltungskosten,
                                false,
                                0,
                                abschluesskosten,
                                verteilung,
                                false,
                                zahlungsweise,
                                anzahlZahlungenEndjahr,
                                0,
                                1,
                                false,
                                false);
            KapitalWerte kapitalWerte = new KapitalWerte();
            kapitalWerte.setIllustriertesKapital(endKapitalwert);
            kapitalWerte.setPrognostiziertesKapital(endKapitalwert);
            kapitalWerte.setBeitrag(beitrag);

            return kapitalWerte;
        }

        /// <summary>
        /// A missing tariff, or any tariff not listed here, falls back to KLASSISCH.
        /// </summary>
        private ProduktVariante getProduktvariante(Tarif? tarif)
        {
            if (!tarif.HasValue)
            {
                return ProduktVariante.KLASSISCH;
            }

            switch (tarif.Value)
            {
                case Tarif.OBVARA_TARIF1:
                    return ProduktVariante.KLASSISCH;
                case Tarif.OBVARA_TARIF2:
                    return ProduktVariante.PLUS;
                case Tarif.OBVARA_TARIF3:
                    return ProduktVariante.KLASSIK;
                case Tarif.OBVARA_TARIF4:
                    return ProduktVariante.KOMPAKT;
                case Tarif.OBVARA_TARIF5:
                    return ProduktVariante.TOP;
                case Tarif.OBVARA_TARIF6:
                    return ProduktVariante.MAXIMUM;
            }
            return ProduktVariante.KLASSISCH;
        }

        /// <summary>
        /// Returns the number of payments per year: 2 half-yearly, 1 yearly, 4 quarterly, 12
        /// monthly. Any other mode gives 12. The value comes from the scenario, not from the
        /// parameter.
        /// </summary>
        private int getAnzahlzahlungenEndjahr(Zahlungsweise zahlungsweise)
        {
            int anzahlZahlungenEndjahr = 12;
            switch (szenario.getRentenversicherung().getZahlungsweise())
            {
                case Zahlungsweise.HALBJAEHRLICH:
                    anzahlZahlungenEndjahr = 2;
                    break;
                case Zahlungsweise.JAEHRLICH:
                    anzahlZahlungenEndjahr = 1;
                    break;
                case Zahlungsweise.MONATLICH:
                    anzahlZahlungenEndjahr = 12;
                    break;
                case Zahlungsweise.VIERTELJAHRLICH:
                    anzahlZahlungenEndjahr = 4;
                    break;

            }
            return anzahlZahlungenEndjahr;
        }

        /// <summary>
        /// Searches for the yearly contribution that yields the target capital. Each pass derives a
        /// schedule for a trial capital, computes the end value that schedule actually reaches, and
        /// scales the trial capital by target/actual. Example: target 100000 with an actual 95000
        /// gives a factor of about 1.0526, so the next trial is about 105263. The returned capital
        /// is the target, not the reached value, and the contribution is the first year's amount.
        /// </summary>
        public KapitalWerte getNoetigerBeitrag(decimal kapital, DateTimeJN versicherungsbeginn)
        {
            bool quit = false;
            IListJN<BetragDatum> versicherungsbeitraege = null;
            decimal versicherungskapital = MathUtilsJN.roundDefault(kapital);
            // These two slots alternately hold the last two differences. Their initial 0 cannot
            // cause a false stop, because a difference of 0 already ends the loop through the
            // tolerance branch.
            decimal differenzAltAlt = 0;
            decimal differenzAlt = 0;
            int differenzMerker = 0;

            ProduktVarianten rentenprodukt = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getBerechnungsparameter().getRentenprodukteParameter().getPrivateRente();
            ProduktVariante produktvariante = getProduktvariante(szenario.getRentenversicherung().getTarif());
            decimal prozentRendite = rentenprodukt.getVariante(produktvariante).getBruttorendite();
            decimal verwaltungskosten = rentenprodukt.getVariante(produktvariante).getVerwaltungskosten();
            decimal abschluesskosten = rentenprodukt.getVariante(produktvariante).getAbschlusskosten();
            int verteilung = rentenprodukt.getVariante(produktvariante).getVerteilung();

            int zahlungenEndjahr = getAnzahlzahlungenEndjahr(szenario.getRentenversicherung().getZahlungsweise());
            DateTimeJN versicherungsende = versicherungsbeginn.addYears(szenario.getDarlehensangaben().getLaufzeit() - 1);

            do
            {
                versicherungsbeitraege = getNoetigerBeitrag_Vorlaeufig(zahlungenEndjahr, versicherungskapital, prozentRendite, versicherungsbeginn.getYear(), versicherungsende.getYear(), szenario.getRentenversicherung().getZahlungsweise());

                decimal endKapitalwert = getEndKapitalwertEinerZahlungsreiheEndJahr(versicherungsbeginn,
                                    versicherungsende,
                                    versicherungsbeitraege,
                                    prozentRendite,
                                    false,
                                    0,
                                    verwaltungskosten,
                                    false,
                                    0,
                                    abschluesskosten,
                                    verteilung,
                                    false,
                                    szenario.getRentenversicherung().getZahlungsweise(),
                                    zahlungenEndjahr,
                                    0,
                                    0,
                                    false,
                                    true);

                // A difference within ±1 is accepted. An end value of 0 also ends the loop, which
                // prevents a division by zero in the correction factor.
                decimal differenz = kapital - endKapitalwert;
                if (Math.Abs(differenz) > 1 && endKapitalwert != 0)
                {
                    // A difference repeating one of the two remembered values means the search is
                    // cycling or stuck, so it stops with the current schedule.
                    if ( (differenzAltAlt == differenz) || (differenzAlt == differenz))
                    {
                        quit = true;
                    }
                    else
                    {

                        // differenzMerker toggles between 0 and 1 so that successive differences
                        // go into the two slots in turn.
                        if (differenzMerker == 0)
                        {
                            differenzAltAlt = differenz;
                            differenzMerker++;
                        }
                        else
                        {
                            differenzAlt = differenz;
                            differenzMerker = 0;
                        }

                        decimal korrekturFaktor = kapital / endKapitalwert;
                        versicherungskapital = versicherungskapital * korrekturFaktor;
                        versicherungskapital = MathUtilsJN.roundDefault(versicherungskapital);
                    }
                }
                else 
                {
                    quit = true;
                }
            } while (!quit);

            KapitalWerte kapitalWerte = new KapitalWerte();
            kapitalWerte.setIllustriertesKapital(kapital);
            kapitalWerte.setPrognostiziertesKapital(kapital);
            // Requires the schedule to contain at least one year; an empty list would fail here.
            kapitalWerte.setBeitrag(versicherungsbeitraege.get(0).getBetragswert());

            return kapitalWerte;

        }

        /// <summary>
        /// False, so callers do not enforce a minimum contribution with this connector.
        /// </summary>
        public bool isCheckForMindestbeitrag()
        {
            return false;
        }

        public void Dispose()
        {
            //not needed
        }

        public void startBerechnung()
        {
            //not needed
        }

        public void stopBerechnung()
        {
            //not needed
        }

        /// <summary>
        /// Takes the scenario from the current customer in the application context. The cast fails
        /// if that scenario is not a BRASANORSzenario.
        /// </summary>
        public void setData()
        {
            szenario = (BRASANORSzenario)((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getSzenario();
        }
        /// <summary>
        /// Gets a yearly contribution schedule for the trial capital from FinancialRechner, with
        /// the years running from 1 January of the start year to 1 January of the end year. Only
        /// the last year's amount is then adjusted.
        /// </summary>
        private IListJN<BetragDatum> getNoetigerBeitrag_Vorlaeufig(int zahlungenEndjahr, decimal noetigerKapitalbedarfAltersversorgungsLuecke, decimal rendite, int beginnJahr, int endJahr, Zahlungsweise zahlungsweise)
        {
            IListJN<BetragDatum> versicherungsbeitraege = null;
          
            versicherungsbeitraege = getNoetigeZahlungsreiheFuerEndkapitalAlleJahre(new DateTimeJN(beginnJahr, 1, 1), new DateTimeJN(endJahr, 1, 1),
                noetigerKapitalbedarfAltersversorgungsLuecke, rendite, 0.0m, true, zahlungsweise);

            // The last entry is adjusted only when the list has exactly one entry per year, so its
            // index is endJahr − beginnJahr.
            if (versicherungsbeitraege.size() > 0 && versicherungsbeitraege.size() == endJahr - beginnJahr +1 )
            {
                decimal endbeitrag = versicherungsbeitraege.get(endJahr - beginnJahr).getBetragswert();
                // Scales the last year by payments per year/12, then divides by 12, rounds and
                // multiplies by 12 again. Example: 1200 with quarterly payment becomes 1200·4/12 =
                // 400, then about 400 after the /12, rounding and ×12 steps. With monthly payment
                // it stays 1200.
                versicherungsbeitraege.get(endJahr - beginnJahr).setBetragswert(MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(endbeitrag * zahlungenEndjahr / 12.0m) / 12.0m) * 12.0m);
            }
            return versicherungsbeitraege;
        }
    }
}
