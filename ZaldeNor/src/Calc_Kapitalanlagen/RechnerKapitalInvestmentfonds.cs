/*
 * Computes, for a fund savings plan, the capital in the pension start year together with yearly
 * fund income, upfront and final tax deductions and Vorabpauschale figures.
 * berechneKapitalWertRentenBeginnJahr is the main entry point: it stores the Versorgungsweg in a
 * field, rebuilds one ErtragInvestmentfonds item per year, builds three yearly capital series (all
 * contributions, contributions up to 2008, contributions from 2009) and then fills the
 * Kapitalwerte with derived results. Most private getters are not pure: they write their value
 * into the matching yearly item or into the shared output, and several later getters read what
 * earlier ones stored, so the call order in the entry method matters. The final payout tax is
 * either taken from RechnerSteuerpflichtLV (Rententyp CoCoin) or derived here from capital,
 * contributions and thesaurised income.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_SteuerpflichtLV.Output;
using Common_Base_Calc.Types.Enums;
using ListHelperBC = Common_Base_Calc.Util.ListHelper;
using MathUtilsJN = EvraRia.Util.MathUtilsJN;
using DateTimeJN = EvraRia.Util.DateTimeJN;
using FinHelper = ZaldeNor.Calc_Financial.FinancialRechner;

namespace ZaldeNor.Calc_Kapitalanlagen
{
    /// <summary>
    /// Input, output and VIPA are handed to the RechnerKapital base and read back through getInput,
    /// getOutput and getVipa; this class only overrides the Rentenbeginn capital calculation.
    /// </summary>
    public class RechnerKapitalInvestmentfonds : Calc_Base_Versorgungswege.Rechner.RechnerKapital
    {
        // Anfang Variablen -Felder-

        private Versorgungsweg versorgungsweg;
        /// <summary>
        /// Yearly capital over all contributions at the net rate, cached for the lazy getter below
        /// and for the per-year income getters.
        /// </summary>
        private Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe kapitalWertVorEndSteuerabschlagAlleJahre;
        /// <summary>
        /// Yearly capital over contributions from 2009 only, with the series starting no earlier
        /// than 1 January 2009.
        /// </summary>
        private Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe kapitalWertVorEndSteuerabschlagAb2009AlleJahre;
        /// <summary>
        /// Yearly capital over contributions up to 2008; later years carry a zero contribution, so
        /// this capital keeps compounding on interest alone.
        /// </summary>
        private Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe kapitalwertAusBestand2008AlleJahre;

        // Ende Variablen -Felder-

        // Anfang Konstruktoren

        public RechnerKapitalInvestmentfonds(VersorgungswegeInput input, VersorgungswegeOutput output, VIPA vipa)
            : base(input, output, vipa)
        {
        }

        // Ende Konstruktoren

        // Anfang Methoden
        // Anfang private Methoden
        private void initErtragInvestmentfonds()
        {
            // Clears and rebuilds the per-year list so that a repeated run starts fresh: one item
            // per calendar year from the Beitragsbeginn year to the end year of the savings phase
            // inclusive, e.g. 2005 to 2030 gives 26 items. getErtragInvestmentfondsItemJahrI finds
            // items by index in this list, so it must be built before any per-year getter runs.
            versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre().clear();
            for (int aktJahr = getInput().getPersonendaten(getVipa()).getBeitragsbeginn().getYear();
                 aktJahr <= getInput().getPersonendaten(getVipa()).getStartdatumAnsparphaseEndjahr().getYear(); aktJahr++)
            {
                versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre().add(new ErtragInvestmentfonds(aktJahr));
            }
        }

        /// <summary>
        /// Runs the whole calculation for one Versorgungsweg and returns its after-tax capital in
        /// the pension start year, also storing every intermediate sum in its Kapitalwerte.
        /// </summary>
        public override decimal berechneKapitalWertRentenBeginnJahr(Versorgungsweg versorgungsweg1)
        {
            versorgungsweg = versorgungsweg1;
            initErtragInvestmentfonds();
            // Start value of the relevant tax rate; the CoCoin branch of getEndSteuerabschlag
            // replaces it later with the rate from the LV result.
            versorgungsweg1.getKapitalwerte().setRelevanterSteuersatz(getInput().getAbschlagsSteuersatzGesamt());
            // This series must exist first: the Rentenbeginn capital, the yearly income and the
            // Ablaufleistung passed to the LV calculation all read it.
            kapitalWertVorEndSteuerabschlagAlleJahre = getKapitalwertVorEndSteuerabschlagAlleJahre();
            // Stored in Kapitalwerte here because getVorabpauschaleJahrI reads the previous year's
            // capital from Kapitalwerte, not from the field.
            versorgungsweg1.getKapitalwerte().setKapitalWertVorEndSteuerabschlagAlleJahre(kapitalWertVorEndSteuerabschlagAlleJahre);
            kapitalWertVorEndSteuerabschlagAb2009AlleJahre = getKapitalwertVorEndSteuerabschlagAb2009AlleJahre();
            // Also writes the value into the output, where
            // getKapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr later reads it back.
            versorgungsweg1.getKapitalwerte().setKapitalwertVorEndSteuerabschlagRentenbeginnJahr(getKapitalwertVorEndSteuerabschlagRentenbeginnJahr());
            // Must be set before any 2008-stock getter runs, since the lazy getter for it reads
            // this field.
            kapitalwertAusBestand2008AlleJahre = getKapitalwertAusBestand2008AlleJahreIntern();

            // Uses the Rentenbeginn capital computed above as Ablaufleistung, so it cannot move
            // before those steps.
            OutputSteuerpflichtLV osteuerpflichtLV = berechneSteuerpflichtLV();
            versorgungsweg1.getKapitalwerte().setTeilfreistellung(osteuerpflichtLV.getTeilfreistellung());
            versorgungsweg1.getKapitalwerte().setSteuerpflichtigerErtrag(osteuerpflichtLV.getSteuerpflichtigerErtrag());
            versorgungsweg1.getKapitalwerte().setSteuerfreierErtrag(osteuerpflichtLV.getSteuerfreierErtrag());
            versorgungsweg1.getKapitalwerte().setSteuerfreierErtragNachTeilfreistellung(osteuerpflichtLV.getSteuerfreierErtragNachTeilfreistellung());
            versorgungsweg1.getKapitalwerte().setSteuerpflichtigerAnteil(osteuerpflichtLV.getSteuerpflichtigerAnteil());
            // Final tax comes before the other payout figures; in the CoCoin case it also
            // overwrites the relevant tax rate set above.
            versorgungsweg1.getKapitalwerte().setEndSteuerabschlag(getEndSteuerabschlag(osteuerpflichtLV));
            versorgungsweg1.getKapitalwerte().setErtragEndSteuerabschlagSteuerfrei(getErtragEndSteuerabschlagSteuerfrei(osteuerpflichtLV));
            versorgungsweg1.getKapitalwerte().setErtragEndSteuerabschlag(getErtragEndSteuerabschlag(osteuerpflichtLV));
            versorgungsweg1.getKapitalwerte().setErtragVorTeilfreistellung(getErtragVorTeilfreistellung(osteuerpflichtLV));
            versorgungsweg1.getKapitalwerte().setErtragNachTeilfreistellung(getErtragNachTeilfreistellung(osteuerpflichtLV));
            versorgungsweg1.getKapitalwerte().setErtragEndSteuerabschlagNachTeilfreistellung(
                getErtragEndSteuerabschlagNachTeilfreistellung(osteuerpflichtLV));
            // Each of these sums recomputes every yearly item and overwrites its fields, so
            // whichever runs last leaves its values in the items.
            versorgungsweg1.getKapitalwerte().setSummeErtragThesauriertAlleJahre(getSummeErtragThesauriert());
            versorgungsweg1.getKapitalwerte().setSummeErtragThesauriert(getSummeErtragThesauriertAb2009());
            versorgungsweg1.getKapitalwerte().setSummeErtragThesauriertOhneBestand2008(getSummeErtragThesauriertOhneBestand2008());
            versorgungsweg1.getKapitalwerte().setZinsAnsparphaseNachSofortSteuer(getZinsAnsparphaseNachSofortSteuer());
            // Already computes the Hochrechnung sum internally; the call below recomputes the same
            // per-year figures for storage in Kapitalwerte.
            versorgungsweg1.getKapitalwerte().setKapitalwertRentenBeginnJahr(getKapitalwertRentenbeginnJahr(osteuerpflichtLV));
            versorgungsweg1.getKapitalwerte().setSummeVorabpauschale(getSummeVorabpauschale());
            versorgungsweg1.getKapitalwerte().setSummeSteuerVorabpauschale(getSummeSteuerVorabpauschale());
            versorgungsweg1.getKapitalwerte().setSummeHochrechnungSteuerVorabpauschale(getSummeHochrechnungSteuerVorabpauschale());
            // Runs last because the final year's item needs the after-tax capital stored just
            // above.
            fillKapitalErtragInvestmentfonds();
            return versorgungsweg1.getKapitalwerte().getKapitalwertRentenBeginnJahr();
        }

        /// <summary>
        /// Returns the cached series and recomputes it only when it holds no years, e.g. after an
        /// empty savings phase; it expects the field to have been assigned by
        /// berechneKapitalWertRentenBeginnJahr.
        /// </summary>
        public Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe getKapitalWertVorEndSteuerabschlagAlleJahre()
        {
            if ((kapitalWertVorEndSteuerabschlagAlleJahre.getAlleJahre().size() == 0))
            {
                kapitalWertVorEndSteuerabschlagAlleJahre = getKapitalwertVorEndSteuerabschlagAlleJahre();
            }
            return kapitalWertVorEndSteuerabschlagAlleJahre;
        }

        /// <summary>
        /// Same lazy pattern for the series over contributions from 2009.
        /// </summary>
        public Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe getKapitalWertVorEndSteuerabschlagAb2009AlleJahre()
        {
            if ((kapitalWertVorEndSteuerabschlagAb2009AlleJahre.getAlleJahre().size() == 0))
            {
                kapitalWertVorEndSteuerabschlagAb2009AlleJahre = getKapitalwertVorEndSteuerabschlagAb2009AlleJahre();
            }
            return kapitalWertVorEndSteuerabschlagAb2009AlleJahre;
        }

        /// <summary>
        /// Same lazy pattern for the 2008-stock series, recomputed through the private builder.
        /// </summary>
        public Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe getKapitalwertAusBestand2008AlleJahre()
        {
            if ((kapitalwertAusBestand2008AlleJahre.getAlleJahre().size() == 0))
            {
                kapitalwertAusBestand2008AlleJahre = getKapitalwertAusBestand2008AlleJahreIntern();
            }
            return kapitalwertAusBestand2008AlleJahre;
        }

        /// <summary>
        /// Takes the capital of the last year of the all-contribution series, stores it in the
        /// output and returns it; with no savings years it returns 0 and leaves the output
        /// untouched.
        /// </summary>
        private decimal getKapitalwertVorEndSteuerabschlagRentenbeginnJahr()
        {
            if (versorgungsweg.getAnsparphase().size() == 0)
            {
                return 0;
            }
            getOutput().setKapitalwertVorEndSteuerabschlagRentenbeginnJahr(getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(
                getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().size() - 1).getKapitalwert());
            return getOutput().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }

        /// <summary>
        /// Last-year capital of the 2008-stock series, or 0 without savings years; unlike the total
        /// value it is not written to the output.
        /// </summary>
        private decimal getKapitalwertAusBestand2008RentenbeginnJahr()
        {
            if (versorgungsweg.getAnsparphase().size() == 0)
            {
                return 0;
            }
            return getKapitalwertAusBestand2008AlleJahre().getAlleJahre().get(getKapitalwertAusBestand2008AlleJahre().getAlleJahre().size() - 1).getKapitalwert();
        }

        /// <summary>
        /// Projects the capital at the end of 2008 forward with the net growth rate. For a pension
        /// start in 2030 the exponent is 2030 - 1 - 2008 = 21, so with a 3% growth rate the 2008
        /// value is multiplied by 1.03^21.
        /// </summary>
        private decimal getKapitalAusWertsteigerungAb2009()
        {
            decimal renditeWertsteigerung = 1 + getRenditeWertsteigerung();
            int anzahlJahre = getInput().getPersonendaten(getVipa()).getRentenbeginnDatum().getYear() - 1 - 2008;
            // Math.Pow works on double, so the factor carries double precision before being cast
            // back to decimal.
            decimal exponentialAusdruck = (decimal)Math.Pow((double)renditeWertsteigerung, anzahlJahre);
            return ListHelperBC.getJahresWertEndKapitalwertEinerZahlungsreihe(getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre(), 2008) *
                   exponentialAusdruck;
        }

        /// <summary>
        /// Interest reduced by the full upfront deduction factor, e.g. interest 0.05 and factor 0.4
        /// give 0.05 * 0.6 = 0.03; unlike getZinsAnsparphaseNachSofortSteuer the tax rate does not
        /// enter here.
        /// </summary>
        private decimal getRenditeWertsteigerung()
        {
            return getInput().getZinsAnsparphase() * (1 - getInput().getFaktorSofortSteuerabschlag());
        }

        /// <summary>
        /// Capital from 2009 contributions, taken as the total Rentenbeginn capital minus the
        /// projected 2008 capital. It reads the total from the output, so
        /// getKapitalwertVorEndSteuerabschlagRentenbeginnJahr must have stored it first.
        /// </summary>
        private decimal getKapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr()
        {
            if (versorgungsweg.getAnsparphase().size() == 0)
            {
                return 0;
            }
            getOutput().setKapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr(getOutput().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr() -
                                                                                 getKapitalAusWertsteigerungAb2009());
            return getOutput().getKapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr();
        }

        /// <summary>
        /// Interest after tax on the part subject to upfront deduction: with interest 0.05, total
        /// deduction rate 0.25 and factor 0.4 it is 0.05 * (1 - 0.1) = 0.045. It reads the interest
        /// from the input, which the known-capital branches overwrite beforehand.
        /// </summary>
        private decimal getZinsAnsparphaseNachSofortSteuer()
        {
            return getInput().getZinsAnsparphase() * (1 - getInput().getAbschlagsSteuersatzGesamt() * getInput().getFaktorSofortSteuerabschlag());
        }

        /// <summary>
        /// Builds the yearly capital series over all contributions, or an empty one without savings
        /// years. Without a known end capital it runs the series at the net rate with all cost
        /// rates; with a known end capital it searches a rate that reproduces that capital with all
        /// costs set to zero, then pins the last year to the known value.
        /// </summary>
        public Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe getKapitalwertVorEndSteuerabschlagAlleJahre()
        {
            if (versorgungsweg.getAnsparphase().size() == 0)
            {
                return new Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe();
            }
            // Contributions go in twice: as amount-year pairs for the series and negated in a
            // cash-flow array for the internal rate of return.
            EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Finance.BetragDatum> beitragVonBis = new EvraRia.Collection.ListJN
                <Common_Base_Calc.Types.Finance.BetragDatum>();
            var zahlungsweise = getInput().getPersonendaten(getVipa()).getZahlungsweise();
            decimal[] inDecimalArr = new decimal[versorgungsweg.getAnsparphase().size()];
            for (int i = 0; i < versorgungsweg.getAnsparphase().size(); i++)
            {
                var item = new Common_Base_Calc.Types.Finance.BetragDatum(versorgungsweg.getAnsparphase().get(i).getSparleistung(), versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr());
                inDecimalArr[i] = -versorgungsweg.getAnsparphase().get(i).getSparleistung();
                beitragVonBis.add(item);
            }
            Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe retVal;
            if ((!getInput().getPersonendaten(getVipa()).isKapitalwertRentenBeginnjahrIstBekannt()))
            {
                decimal zinsAnsparphase = getZinsAnsparphaseNachSofortSteuer();
                // The series ends on 1 January of the last savings year and uses the net rate from
                // getZinsAnsparphaseNachSofortSteuer.
                retVal = FinHelper.getEndKapitalwertEinerZahlungsreiheAlleJahre(getInput().getPersonendaten(getVipa()).getBeitragsbeginn(),
                                                                                new DateTimeJN(versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr(), 1, 1),
                                                                                beitragVonBis, zinsAnsparphase, false, 0, getInput().getVerwaltungskostenSatz(), false, 0, 
                                                                                getInput().getAbschlusskostenSatz(), getInput().getAnzahlVerteiljahre(), getInput().isBerechnungNachschuessig(),
                                                                                zahlungsweise, getInput().getPersonendaten(getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr(), 
                                                                                getInput().getAusgabeaufschlagSatz(), versorgungsweg.getAnteilEinmalzahlungBeginnjahr(),
                                                                                false, true);
                // Second run with the same arguments but the plain input interest; only its
                // intra-year rates are used below.
                Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe retValEinmalzahlung = FinHelper.getEndKapitalwertEinerZahlungsreiheAlleJahre(
                    getInput().getPersonendaten(getVipa()).getBeitragsbeginn(),new DateTimeJN(versorgungsweg.getAnsparphase().get(
                    versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr(), 1, 1),
                    beitragVonBis, getInput().getZinsAnsparphase(), false, 0, getInput().getVerwaltungskostenSatz(), false, 0,
                    getInput().getAbschlusskostenSatz(), getInput().getAnzahlVerteiljahre(), getInput().isBerechnungNachschuessig(), zahlungsweise,
                    getInput().getPersonendaten(getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr(), getInput().getAusgabeaufschlagSatz(), 
                    versorgungsweg.getAnteilEinmalzahlungBeginnjahr(), false, true);
                // getErtragsZuwachsJahrI multiplies yearly contributions by these intra-year
                // rates, so they come from the plain interest while the capital itself grows at
                // the net rate.
                retVal.setZinsUnterjaehrig(retValEinmalzahlung.getZinsUnterjaehrig());
                retVal.setZinsUnterjaehrigMitAnteilEinmalbeitrag(retValEinmalzahlung.getZinsUnterjaehrigMitAnteilEinmalbeitrag());
                // Records the rate this branch ran the series with.
                versorgungsweg.setBruttorenditeAnsparphase(zinsAnsparphase);
            }
            else
            {
                // The known end capital is added as inflow to the last year, e.g. ten years of
                // -1000 with the last entry becoming -1000 + 12000 = 11000.
                inDecimalArr[versorgungsweg.getAnsparphase().size() - 1] += getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt();
                decimal interneRendite = FinHelper.getInternerZinsfuss(inDecimalArr);
                // A non-positive rate is set to 0; the loop then takes its first run as final,
                // because it only adjusts while the rate is non-zero.
                if (interneRendite <= 0)
                {
                    interneRendite = 0;
                }
                // Writes the starting rate into the shared input, where later interest reads pick
                // it up; the loop below changes only the local copy.
                getInput().setZinsAnsparphase(interneRendite);
                bool zinsOk = false;
                do
                {
                    //Bei einem Fehler im Berechnungsprozess könnte es zu einer Endlosschleife kommen
                    retVal = FinHelper.getEndKapitalwertEinerZahlungsreiheAlleJahre(getInput().getPersonendaten(getVipa()).getBeitragsbeginn(),
                                                                                    new DateTimeJN(versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr(), 1, 1),
                                                                                    beitragVonBis, interneRendite, false, 0, 0, false, 0, 0, 5, 
                                                                                    getInput().isBerechnungNachschuessig(), zahlungsweise,
                                                                                    getInput().getPersonendaten(getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr(), 0, 0, false, true);
                    // The loop ends once the reached end capital lies within 1 of the known
                    // capital.
                    decimal kapitalWertAbweichung = getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt() - retVal.getKapitalwertEndjahr();
                    if ((Math.Abs(kapitalWertAbweichung) > 1) && interneRendite != 0)
                    {
                        decimal kapitalWertFaktorAnsparphase;
                        if (retVal.getKapitalwertEndjahr() != 0 &&
                            getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt() != 0)
                        {
                            // Ratio of wanted to reached capital, e.g. 110000 / 100000 = 1.1.
                            kapitalWertFaktorAnsparphase = (getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt() /
                                                            retVal.getKapitalwertEndjahr());
                        }
                        else
                        {
                            // When either value is 0 the known capital itself is used as the
                            // factor.
                            kapitalWertFaktorAnsparphase = getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt();
                        }
                        decimal kapitalWertSteigerungProzent = kapitalWertFaktorAnsparphase - 1;
                        // Spreads the relative gap over the savings years: 10 years with 6 paying
                        // months in the last give 10 + 0.5 - 1 = 9.5, so 0.1 / 9.5 is about 0.0105
                        // and a rate of 0.04 becomes about 0.0404.
                        decimal anzahlJahreGesamt = (versorgungsweg.getAnsparphase().size() +
                                                     (getInput().getPersonendaten(getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr() / 12m)) - 1;
                        decimal festgestellteSteigerung = kapitalWertSteigerungProzent / anzahlJahreGesamt;
                        decimal kapitalWertBasisMitSteigerung = festgestellteSteigerung + 1;
                        //Jetzt die Anpassung an das Beitrags-Schwankungsverhalten 
                        interneRendite *= kapitalWertBasisMitSteigerung;
                    }
                    else
                    {
                        zinsOk = true;
                    }
                } while ((!zinsOk));
                // The gap left within the tolerance is removed by setting both the end value and
                // the last year's capital to the known amount.
                retVal.setKapitalwertEndjahr(getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt());
                retVal.getAlleJahre().get(retVal.getAlleJahre().size() - 1).setKapitalwert(getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt());
                // Records the rate the search ended with.
                versorgungsweg.setBruttorenditeAnsparphase(interneRendite);
            }
            return retVal;
        }

        /// <summary>
        /// Series limited to contributions paid up to 2008. Later years stay in the list with
        /// amount 0, so the list covers every savings year and the 2008 capital keeps compounding
        /// to the end. With a known end capital, the rate is solved from the up-to-2008 cash flows
        /// plus the full known capital and written to the input.
        /// </summary>
        private Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe getKapitalwertAusBestand2008AlleJahreIntern()
        {
            if (versorgungsweg.getAnsparphase().size() == 0)
            {
                return new Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe();
            }
            EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Finance.BetragDatum> beitragVonBis = new EvraRia.Collection.ListJN
                <Common_Base_Calc.Types.Finance.BetragDatum>();
            decimal zinsAnsparphase;
            bool berechnungNachschuessig = getInput().isBerechnungNachschuessig();
            var zahlungsweise = getInput().getPersonendaten(getVipa()).getZahlungsweise();
            decimal[] inDecimalArr = new decimal[versorgungsweg.getAnsparphase().size()];
            for (int i = 0; i < versorgungsweg.getAnsparphase().size(); i++)
            {
                Common_Base_Calc.Types.Finance.BetragDatum item;
                if (versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr() <= 2008)
                {
                    item = new Common_Base_Calc.Types.Finance.BetragDatum(versorgungsweg.getAnsparphase().get(i).getSparleistung(),versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr());
                    inDecimalArr[i] = -versorgungsweg.getAnsparphase().get(i).getSparleistung();
                }
                else
                {
                    item = new Common_Base_Calc.Types.Finance.BetragDatum(0, versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr());
                    inDecimalArr[i] = 0;
                }
                beitragVonBis.add(item);
            }
            if (getInput().getPersonendaten(getVipa()).isKapitalwertRentenBeginnjahrIstBekannt())
            {
                inDecimalArr[versorgungsweg.getAnsparphase().size() - 1] +=
                    getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt();
                zinsAnsparphase = FinHelper.getInternerZinsfuss(inDecimalArr);
                getInput().setZinsAnsparphase(zinsAnsparphase);
                // A known capital switches this series to payments in arrears with a
                // single-payment pattern.
                berechnungNachschuessig = true;
                zahlungsweise = Zahlungsweise.Einmalzahlung;
            }
            // Replaces any solved rate with the net rate, which reads the interest just stored in
            // the input.
            zinsAnsparphase = getZinsAnsparphaseNachSofortSteuer();
            return FinHelper.getEndKapitalwertEinerZahlungsreiheAlleJahre(
                getInput().getPersonendaten(getVipa()).getBeitragsbeginn(),
                new DateTimeJN(versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr(), 1, 1),
                beitragVonBis, zinsAnsparphase, false, 0, getInput().getVerwaltungskostenSatz(), false, 0, getInput().getAbschlusskostenSatz(),
                getInput().getAnzahlVerteiljahre(), berechnungNachschuessig, zahlungsweise, 
                getInput().getPersonendaten(getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr(), getInput().getAusgabeaufschlagSatz(), 
                versorgungsweg.getAnteilEinmalzahlungBeginnjahr(), false, true);
        }

        /// <summary>
        /// Series limited to contributions from 2009. Unlike the 2008 series, earlier years are
        /// left out of the pair list entirely, and their cash-flow entries stay 0; the
        /// known-capital handling matches the 2008 series.
        /// </summary>
        public Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe getKapitalwertVorEndSteuerabschlagAb2009AlleJahre()
        {
            if (versorgungsweg.getAnsparphase().size() == 0)
            {
                return new Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe();
            }
            EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Finance.BetragDatum> beitragVonBis = new EvraRia.Collection.ListJN
                <Common_Base_Calc.Types.Finance.BetragDatum>();
            decimal zinsAnsparphase;
            bool berechnungNachschuessig = getInput().isBerechnungNachschuessig();
            var zahlungsweise = getInput().getPersonendaten(getVipa()).getZahlungsweise();
            decimal[] inDecimalArr = new decimal[versorgungsweg.getAnsparphase().size()];
            for (int i = 0; i < versorgungsweg.getAnsparphase().size(); i++)
            {
                if (versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr() >= 2009)
                {
                    var item = new Common_Base_Calc.Types.Finance.BetragDatum(versorgungsweg.getAnsparphase().get(i).getSparleistung(), versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr());
                    inDecimalArr[i] = -versorgungsweg.getAnsparphase().get(i).getSparleistung();
                    beitragVonBis.add(item);
                }
            }
            if (getInput().getPersonendaten(getVipa()).isKapitalwertRentenBeginnjahrIstBekannt())
            {
                inDecimalArr[versorgungsweg.getAnsparphase().size() - 1] +=
                    getInput().getPersonendaten(getVipa()).getKapitalwertRentenBeginnjahrBekannt();
                zinsAnsparphase = FinHelper.getInternerZinsfuss(inDecimalArr);
                getInput().setZinsAnsparphase(zinsAnsparphase);
                berechnungNachschuessig = true;
                zahlungsweise = Zahlungsweise.Einmalzahlung;
            }
            zinsAnsparphase = getZinsAnsparphaseNachSofortSteuer();
            // The start is 1 January of the later of the Beitragsbeginn year and 2009, e.g.
            // Beitragsbeginn 2005 gives 2009 and 2012 gives 2012.
            int startjahr = Math.Max(getInput().getPersonendaten(getVipa()).getBeitragsbeginn().getYear(), 2009);
            return FinHelper.getEndKapitalwertEinerZahlungsreiheAlleJahre(
                new DateTimeJN(startjahr, 1, 1),
                new DateTimeJN(versorgungsweg.getAnsparphase().get(versorgungsweg.getAnsparphase().size() - 1).getEinzahlungsjahr(), 1, 1),
                beitragVonBis, zinsAnsparphase, false, 0, getInput().getVerwaltungskostenSatz(), false, 0, getInput().getAbschlusskostenSatz(),
                getInput().getAnzahlVerteiljahre(), berechnungNachschuessig, zahlungsweise, getInput().getPersonendaten(getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr(), 
                getInput().getAusgabeaufschlagSatz(), versorgungsweg.getAnteilEinmalzahlungBeginnjahr(), false, true);
        }

        /// <summary>
        /// Fund income of one year, rounded to cents and stored in that year's item. In arrears it
        /// is the previous year-end capital times interest, e.g. 20000 * 0.05 = 1000.00. In
        /// advance, the Beitragsbeginn year uses only that year's contributions after costs times
        /// the intra-year rate including the single-payment share, and later years add previous
        /// capital times interest to contributions times the plain intra-year rate.
        /// </summary>
        private decimal getErtragsZuwachsJahrI(int jahr)
        {
            decimal ertragsZuwachs;
            if (getInput().isBerechnungNachschuessig())
            {
                ertragsZuwachs = getKapitalwertVorEndSteuerabschlagVorjahr(jahr) * getInput().getZinsAnsparphase();
            }
            else if (jahr == getInput().getPersonendaten(getVipa()).getBeitragsbeginn().getYear())
            {
                ertragsZuwachs = ListHelperBC.getJahresWertNachKosten(getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre(), jahr) *
                                 getKapitalWertVorEndSteuerabschlagAlleJahre().getZinsUnterjaehrigMitAnteilEinmalbeitrag();
            }
            else
            {
                ertragsZuwachs = (getKapitalwertVorEndSteuerabschlagVorjahr(jahr) * getInput().getZinsAnsparphase() + ListHelperBC.
                                                                                                                           getJahresWertNachKosten(
                                                                                                                               getKapitalWertVorEndSteuerabschlagAlleJahre().
                                                                                                                                   getAlleJahre(),
                                                                                                                               jahr) *
                                  getKapitalWertVorEndSteuerabschlagAlleJahre().getZinsUnterjaehrig());
            }
            ertragsZuwachs = MathUtilsJN.round(ertragsZuwachs, 2);
            getErtragInvestmentfondsItemJahrI(jahr).setErtragsZuwachs(ertragsZuwachs);
            return ertragsZuwachs;
        }

        /// <summary>
        /// Up to 2008 this equals the regular income and also writes it into the item; from 2009 it
        /// is the previous 2008-stock capital times interest, neither rounded nor stored.
        /// </summary>
        private decimal getErtragsZuwachsAusBestand2008JahrI(int jahr)
        {
            decimal ertragsZuwachs;            
            if (jahr <= 2008)
            {
                ertragsZuwachs = getErtragsZuwachsJahrI(jahr);
            }
            else
            {
                ertragsZuwachs = getKapitalwertAusBestand2008Vorjahr(jahr) * getInput().getZinsAnsparphase();
            }
            return ertragsZuwachs;
        }

        /// <summary>
        /// Income minus its part subject to upfront deduction, stored in the item; with income 1000
        /// and factor 0.4 that is 1000 - 400 = 600.
        /// </summary>
        private void getErtragWertsteigerungJahrI(int jahr)
        {
            decimal ertragWertsteigerung = getErtragsZuwachsJahrI(jahr) - getErtragsSofortSteuerabschlagJahrI(jahr);
            getErtragInvestmentfondsItemJahrI(jahr).setErtragWertsteigerung(ertragWertsteigerung);
        }

        /// <summary>
        /// Year-end capital of the previous year in the all-contribution series, used as the
        /// interest base in arrears.
        /// </summary>
        public decimal getKapitalwertVorEndSteuerabschlagVorjahr(int jahr)
        {
            return ListHelperBC.getJahresWertEndKapitalwertEinerZahlungsreihe(getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre(), jahr - 1);
        }

        /// <summary>
        /// Previous year-end capital in the 2008-stock series, the interest base for 2008-stock
        /// income from 2009.
        /// </summary>
        public decimal getKapitalwertAusBestand2008Vorjahr(int jahr)
        {
            return ListHelperBC.getJahresWertEndKapitalwertEinerZahlungsreihe(getKapitalwertAusBestand2008AlleJahre().getAlleJahre(), jahr - 1);
        }

        /// <summary>
        /// Part of the income subject to upfront deduction, income times factor and rounded, e.g.
        /// 1000 * 0.4 = 400.00; stored in the item.
        /// </summary>
        private decimal getErtragsSofortSteuerabschlagJahrI(int jahr)
        {
            decimal ertragsSofortSteuerabschlag = getErtragsZuwachsJahrI(jahr) * getInput().getFaktorSofortSteuerabschlag();
            ertragsSofortSteuerabschlag = MathUtilsJN.round(ertragsSofortSteuerabschlag, 2);
            getErtragInvestmentfondsItemJahrI(jahr).setErtragSofortSteuerabschlag(ertragsSofortSteuerabschlag);
            return ertragsSofortSteuerabschlag;
        }
        /// <summary>
        /// 2008-stock counterpart, without rounding or storing.
        /// </summary>
        private decimal getErtragSofortSteuerabschlagAusBestand2008JahrI(int jahr)
        {
            return getErtragsZuwachsAusBestand2008JahrI(jahr) * getInput().  getFaktorSofortSteuerabschlag();
        }

        /// <summary>
        /// Tax on the deducted part at the total rate, e.g. 400 * 0.25 = 100, unrounded. It also
        /// refreshes the Wertsteigerung field, so one call rewrites several fields of the item.
        /// </summary>
        private decimal getSofortSteuerabschlagJahrI(int jahr)
        {
            decimal sofortSteuerabschlag = getErtragsSofortSteuerabschlagJahrI(jahr) * getInput().getAbschlagsSteuersatzGesamt();
            getErtragInvestmentfondsItemJahrI(jahr).setSofortSteuerabschlag(sofortSteuerabschlag);
            getErtragWertsteigerungJahrI(jahr);
            return sofortSteuerabschlag;
        }

        /// <summary>
        /// 2008-stock counterpart of the upfront tax, nothing stored.
        /// </summary>
        private decimal getSofortSteuerabschlagAusBestand2008JahrI(int jahr)
        {
            return getErtragSofortSteuerabschlagAusBestand2008JahrI(jahr)* getInput().getAbschlagsSteuersatzGesamt();
        }

        /// <summary>
        /// Income kept in the fund after upfront tax, income * factor * (1 - rate): 400 - 100 = 300
        /// in the example above.
        /// </summary>
        private decimal getErtragThesauriertJahrI(int jahr)
        {
            decimal ertragThesauriert = getErtragsSofortSteuerabschlagJahrI(jahr) - getSofortSteuerabschlagJahrI(jahr);
            getErtragInvestmentfondsItemJahrI(jahr).setErtragThesauriert(ertragThesauriert);
            return ertragThesauriert;
        }

        /// <summary>
        /// 2008-stock counterpart, unrounded and not stored.
        /// </summary>
        private decimal getErtragThesauriertAusBestand2008JahrI(int jahr)
        {
            return getErtragSofortSteuerabschlagAusBestand2008JahrI(jahr) - getSofortSteuerabschlagAusBestand2008JahrI(jahr);
        }

        /// <summary>
        /// Thesaurised income minus its 2008-stock share; up to 2008 both chains start from the
        /// same income, so the difference comes only from the cent rounding in the regular chain.
        /// </summary>
        private decimal getErtragThesauriertOhneBestand2008JahrI(int jahr)
        {
            decimal ertragThesauriertOhneBestand2008 = getErtragThesauriertJahrI(jahr) - getErtragThesauriertAusBestand2008JahrI(jahr);
            getErtragInvestmentfondsItemJahrI(jahr).setErtragThesauriertOhneBestand2008(ertragThesauriertOhneBestand2008);
            return ertragThesauriertOhneBestand2008;
        }

        /// <summary>
        /// Sum over items from 2009 on, also written to the output; each iteration recomputes and
        /// rewrites that year's item fields.
        /// </summary>
        private decimal getSummeErtragThesauriertAb2009()
        {
            decimal ertragThesauriert = 0;
            foreach (ErtragInvestmentfonds item in versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre())
            {
                if (item.getJahr() >= 2009)
                {
                    ertragThesauriert += getErtragThesauriertJahrI(item.getJahr());
                }
            }
            getOutput().setSummeErtragThesauriert(ertragThesauriert);
            return ertragThesauriert;
        }

        /// <summary>
        /// Same sum over all item years, returned without writing to the output.
        /// </summary>
        private decimal getSummeErtragThesauriert()
        {
            decimal ertragThesauriert = 0;
            foreach (ErtragInvestmentfonds item in versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre())
            {
                ertragThesauriert += getErtragThesauriertJahrI(item.getJahr());
            }
            return ertragThesauriert;
        }

        /// <summary>
        /// Sum of thesaurised income without the 2008 stock over all item years, also written to
        /// the output.
        /// </summary>
        private decimal getSummeErtragThesauriertOhneBestand2008()
        {
            decimal ertragThesauriert = 0;
            foreach (ErtragInvestmentfonds item in versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre())
            {
                ertragThesauriert += getErtragThesauriertOhneBestand2008JahrI(item.getJahr());
            }
            getOutput().setSummeErtragThesauriertOhneBestand2008(ertragThesauriert);
            return ertragThesauriert;
        }

        /// <summary>
        /// Vorabpauschale of one year. It is computed only for the four Rententyp values listed and
        /// not for the pension start year of the person taken from getPersonVI; otherwise 0 is
        /// stored. Base interest after the flat deduction is applied to the previous year-end
        /// capital, to the contribution after surcharge weighted with the monthly factor, and in
        /// the first savings year to the remainder weighted with the annual factor; the result is
        /// capped at the year's income and rounded.
        /// </summary>
        private decimal getVorabpauschaleJahrI(int jahr)
        {
            decimal vorabpauschale = 0;
            if (getInput().getRententyp() == Rententyp.JarenMinAlter ||
                getInput().getRententyp() == Rententyp.JarenMinAlterMin50 ||
                getInput().getRententyp() == Rententyp.JahrenFixmonatsgenau ||
                getInput().getRententyp() == Rententyp.JahrenFixmonatsgenauMin50)
            {
                int startJahrRente = getInput().getPersonVI().getStartdatumAnsparphaseEndjahr().getYear();
                var einmalzahlungAnteilBeginnjahr = versorgungsweg.getAnteilEinmalzahlungBeginnjahr();
                decimal ausgabeaufschlagJahrI = getAusgabeaufschlagJahrI(jahr);
                if (jahr != startJahrRente)
                {
                    //Steuerpflichtig-Anteil - "Vorherberechnung"
                    var sparleistungJahrI = ListHelperBC.getJahresItem(versorgungsweg.getAnsparphase(), jahr).getSparleistung();
                    decimal sparleistungBeginnjahr = 0;
                    decimal sparAbzueglichAbschluss = 0;
                    decimal sparleistungRest = 0;
                    decimal sparAbzueglichAbschlussRest = 0;
                    // First savings year: contribution and surcharge are split by the
                    // single-payment share, e.g. contribution 1200 and share 0.25 give round(1200
                    // * 0.75) = 900.00 and a remainder of 300, each reduced by its matching part
                    // of the surcharge.
                    if (versorgungsweg.getAnsparphase().size() > 0 && jahr == versorgungsweg.getAnsparphase().get(0).getEinzahlungsjahr())
                    {
                        //Einmalzahlung zum Beginn
                        decimal ausgabeaufschlagBeginnjahr = MathUtilsJN.round(ausgabeaufschlagJahrI * (1 - einmalzahlungAnteilBeginnjahr), 2);
                        decimal ausgabeaufschlagRest = ausgabeaufschlagJahrI - ausgabeaufschlagBeginnjahr;
                        //Zum 01.01.
                        sparleistungBeginnjahr = MathUtilsJN.round(sparleistungJahrI * (1 - einmalzahlungAnteilBeginnjahr), 2);
                        sparAbzueglichAbschluss = sparleistungBeginnjahr - ausgabeaufschlagBeginnjahr;
                        //Der Rest, der im Laufe des Jahres dazukommt.
                        sparleistungRest = sparleistungJahrI - sparleistungBeginnjahr;
                        sparAbzueglichAbschlussRest = sparleistungRest - ausgabeaufschlagRest;
                    }
                    else
                    {
                        // Other years put the whole contribution after surcharge into the term
                        // with the monthly factor, and the remainder term stays 0.
                        sparleistungRest = sparleistungJahrI;
                        sparAbzueglichAbschluss = sparleistungRest - ausgabeaufschlagJahrI;
                    }
                    // The monthly factor is used for every year whatever payment mode the contract
                    // has.
                    decimal faktorVorabpauschaleAlleJahre = getZahlungsfaktorVorabpauschale(Zahlungsweise.Monatszahlung);
                    decimal faktorVorabpauschaleJahr1 = getZahlungsfaktorVorabpauschale(Zahlungsweise.Jaehrlich);
                    // Previous year-end capital comes from the series stored in Kapitalwerte,
                    // rounded to cents.
                    decimal kapitalEndeVorjahr = MathUtilsJN.round(ListHelperBC.getJahresWertEndKapitalwertEinerZahlungsreihe(
                        versorgungsweg.getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre(), jahr - 1), 2);
                    // Example with capital 10000, base interest 0.02, flat deduction 0.3 and no
                    // contributions: 10000 * 0.02 * 0.7 = 140.
                    vorabpauschale = kapitalEndeVorjahr *
                                     getInput().getBasiszinsVorabpauschale() * (1 - getInput().getWkPauschaleBasiszins()) +
                                     sparAbzueglichAbschluss * faktorVorabpauschaleAlleJahre *
                                     getInput().getBasiszinsVorabpauschale() * (1 - getInput().getWkPauschaleBasiszins()) +
                                     sparAbzueglichAbschlussRest * faktorVorabpauschaleJahr1 *
                                     getInput().getBasiszinsVorabpauschale() * (1 - getInput().getWkPauschaleBasiszins());
                    // Capped at the year's income, e.g. 140 against an income of 90 gives 90; this
                    // call also rewrites the income field of the item.
                    vorabpauschale = Math.Min(vorabpauschale, getErtragsZuwachsJahrI(jahr));
                    vorabpauschale = MathUtilsJN.round(vorabpauschale, 2);
                }
            }
            getErtragInvestmentfondsItemJahrI(jahr).setVorabpauschale(vorabpauschale);
            return vorabpauschale;
        }

        /// <summary>
        /// Sums the Vorabpauschale over all item years, rewriting each item's value.
        /// </summary>
        private decimal getSummeVorabpauschale()
        {
            decimal summeVorabschlag = 0;
            foreach (ErtragInvestmentfonds item in versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre())
            {
                summeVorabschlag += getVorabpauschaleJahrI(item.getJahr());
            }
            return summeVorabschlag;
        }

        /// <summary>
        /// Maps a payment mode to the fixed weight used above: Monatszahlung, Vierteljaehrlich and
        /// Halbjaehrlich each have their own constant below 1, and any other mode gets 1.
        /// </summary>
        private decimal getZahlungsfaktorVorabpauschale(Zahlungsweise zahlungsweise)
        {
            switch (zahlungsweise)
            {
                case Zahlungsweise.Monatszahlung:
                    return 0.5416666666666666666666666667m;
                case Zahlungsweise.Vierteljaehrlich:
                    return 0.2083333333333333333333333333m;
                case Zahlungsweise.Halbjaehrlich:
                    return 0.125m;
                default: //Jahreswert!
                    return 1.0m;
            }
        }

        /// <summary>
        /// Tax on the Vorabpauschale after partial exemption at the total deduction rate, rounded:
        /// 100 * 0.7 * 0.25 = 17.50. It recomputes and restores the Vorabpauschale first.
        /// </summary>
        private decimal getSteuerVorabpauschaleJahrI(int jahr)
        {
            decimal vorabpauschale = getVorabpauschaleJahrI(jahr);
            decimal steuerVorabpauschale = 0;
            steuerVorabpauschale = vorabpauschale * (1 - getInput().getSatzTeilfreistellung()) * getInput().getAbschlagsSteuersatzGesamt();
            steuerVorabpauschale = MathUtilsJN.round(steuerVorabpauschale, 2);
            getErtragInvestmentfondsItemJahrI(jahr).setSteuerVorabpauschale(steuerVorabpauschale);
            return steuerVorabpauschale;
        }

        /// <summary>
        /// Sums the Vorabpauschale tax over all item years, rewriting both per-year fields on the
        /// way.
        /// </summary>
        private decimal getSummeSteuerVorabpauschale()
        {
            decimal summeSteuerVorabschlag = 0;
            foreach (ErtragInvestmentfonds item in versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre())
            {
                summeSteuerVorabschlag += getSteuerVorabpauschaleJahrI(item.getJahr());
            }
            return summeSteuerVorabschlag;
        }

        /// <summary>
        /// Compounds one year's Vorabpauschale tax to the pension start year at interest after the
        /// total tax rate: paid in 2025 with start 2030 it grows 5 years by 1 + 0.05 * 0.75 =
        /// 1.0375 each; a year at or after the start year gets exponent 0 and keeps its value.
        /// Math.Pow is evaluated in double.
        /// </summary>
        private decimal getHochrechnungSteuerVorabpauschaleJahrI(int jahr)
        {
            int startJahrRente = getInput().getPersonVI().getStartdatumAnsparphaseEndjahr().getYear();
            int hochrechnungJahre = Math.Max(startJahrRente - jahr, 0);
            decimal steuerVorabpauschale1 = getSteuerVorabpauschaleJahrI(jahr);
            decimal hochrechnungSteuerVorabpauschale = 0;
            hochrechnungSteuerVorabpauschale = steuerVorabpauschale1 *
                                               (decimal)Math.Pow(
                                                   (double)(1 + getInput().getZinsAnsparphase() * (1 - getInput().getAbschlagsSteuersatzGesamt())),
                                                   hochrechnungJahre);
            hochrechnungSteuerVorabpauschale = MathUtilsJN.round(hochrechnungSteuerVorabpauschale, 2);
            getErtragInvestmentfondsItemJahrI(jahr).setHochrechnungSteuerVorabpauschale(hochrechnungSteuerVorabpauschale);
            return hochrechnungSteuerVorabpauschale;
        }

        /// <summary>
        /// Sums the compounded taxes over all item years; this sum is deducted from the
        /// Rentenbeginn capital.
        /// </summary>
        private decimal getSummeHochrechnungSteuerVorabpauschale()
        {
            decimal summeHochrechnungSteuerVorabschlag = 0;
            foreach (ErtragInvestmentfonds item in versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre())
            {
                summeHochrechnungSteuerVorabschlag += getHochrechnungSteuerVorabpauschaleJahrI(item.getJahr());
            }
            return summeHochrechnungSteuerVorabschlag;
        }

        /// <summary>
        /// Stores in each year's item the capital for that year: the pre-tax series value at the
        /// same index, except the last savings year, which gets the after-tax Rentenbeginn capital.
        /// Assumes the items, the savings phase and the capital series share one index per year.
        /// </summary>
        private void fillKapitalErtragInvestmentfonds()
        {
            for (int index = 0; index < versorgungsweg.getAnsparphase().size(); index++)
            { //Die Ansparphase hier nehmen, da es so schon bekannt ist 
                var ertragitem = versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(index);
                decimal kapital;
                if (index == versorgungsweg.getAnsparphase().size() - 1)
                {
                    kapital = versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
                }
                else
                {
                    kapital = versorgungsweg.getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(index).getKapitalwert();
                }
                ertragitem.setKapital(kapital);
            }
        }

        /// <summary>
        /// Surcharge contained in a gross contribution, contribution minus contribution / (1 +
        /// rate), rounded: 1050 at rate 0.05 gives 1050 - 1000 = 50.00. Stored in the item.
        /// </summary>
        private decimal getAusgabeaufschlagJahrI(int jahr)
        {
            decimal ausgabeaufschlag = 0;
            decimal sparleistungsJahr = ListHelperBC.getJahresItem(versorgungsweg.getAnsparphase(), jahr).getSparleistung();
            ausgabeaufschlag = sparleistungsJahr - sparleistungsJahr / (1 + getInput().getAusgabeaufschlagSatz());
            ausgabeaufschlag = MathUtilsJN.round(ausgabeaufschlag, 2);
            getErtragInvestmentfondsItemJahrI(jahr).setAusgabeaufschlag(ausgabeaufschlag);
            return ausgabeaufschlag;
        }

        /// <summary>
        /// Sums the surcharge over all item years, rewriting each item's field.
        /// </summary>
        private decimal getSummeAusgabeaufschlag()
        {
            decimal summeAusgabeaufschlag = 0;
            foreach (ErtragInvestmentfonds item in versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre())
            {
                summeAusgabeaufschlag += getAusgabeaufschlagJahrI(item.getJahr());
            }
            return summeAusgabeaufschlag;
        }

        /// <summary>
        /// Builds the input for RechnerSteuerpflichtLV from every contribution with its year,
        /// Beitragsbeginn, pension start, birth date, the two tax rates and the pre-tax
        /// Rentenbeginn capital as Ablaufleistung.
        /// </summary>
        private OutputSteuerpflichtLV berechneSteuerpflichtLV()
        {
            Calc_SteuerpflichtLV.Input.InputSteuerpflichtLV input = new Calc_SteuerpflichtLV.Input.InputSteuerpflichtLV();
            for (int i = 0; i < versorgungsweg.getAnsparphase().size(); i++)
            {
                input.getBeitrag().add(new Common_Base_Calc.Types.Finance.BetragDatum
                                           (versorgungsweg.getAnsparphase().get(i).getSparleistung(), versorgungsweg.getAnsparphase().get(i).getEinzahlungsjahr()));
            }
            input.setStartJahr(getInput().getPersonendaten(getVipa()).getBeitragsbeginn());
            input.setAuszahlungsJahr(getInput().getPersonendaten(getVipa()).getRentenbeginnDatum());
            input.setAblaufleistung(getKapitalwertVorEndSteuerabschlagRentenbeginnJahr());
            input.setGeburtsdatum(getInput().getPersonendaten(getVipa()).getGeburtsdatum());
            input.setSteuersatz(getInput().getSteuersatzBeiKapitalauszahlung());
            input.setAbschlagSteuersatz(getInput().getAbschlagsSteuersatzGesamt());
            // For the four listed Rententyp values the partial exemption passed on is 0, otherwise
            // the input rate; the exemption getters below always use the input rate.
            if (getInput().getRententyp() == Rententyp.JarenMinAlter ||
                    getInput().getRententyp() == Rententyp.JarenMinAlterMin50 ||
                    getInput().getRententyp() == Rententyp.JahrenFixmonatsgenau ||
                    getInput().getRententyp() == Rententyp.JahrenFixmonatsgenauMin50)
            {
                input.setSatzTeilfreistellung(0.0m);
            }
            else
            {
                input.setSatzTeilfreistellung(getInput().getSatzTeilfreistellung());
            }

            return Calc_SteuerpflichtLV.RechnerSteuerpflichtLV.berechneSteuerpflichtLV(input);
        }

        /// <summary>
        /// Taxable gain at payout. CoCoin takes it from the LV result. A thesaurising fund uses
        /// pre-tax capital minus 2008-stock capital, contributions from 2009, thesaurised income
        /// without the 2008 stock and the Vorabpauschale sum, e.g. 100000 - 20000 - 50000 - 3000 -
        /// 1000 = 26000. Other funds start from the capital of 2009 contributions and subtract
        /// thesaurised income from 2009. Both non-CoCoin results are floored at 0.
        /// </summary>
        private decimal getErtragEndSteuerabschlag(OutputSteuerpflichtLV output)
        {
            decimal ertragEndSteuerabschlag;
            if (getInput().getRententyp() == Rententyp.CoCoin)
            {
                ertragEndSteuerabschlag = output.getSteuerpflichtigerErtrag();
            }
            else
            {
                if (getInput().isThesaurierenderFonds())
                {
                    ertragEndSteuerabschlag =
                        Math.Max( (getKapitalwertVorEndSteuerabschlagRentenbeginnJahr()
                                - getKapitalwertAusBestand2008RentenbeginnJahr()
                                - versorgungsweg.getAnsparphasesummen().getSummeSparleistungAb2009()
                                - getSummeErtragThesauriertOhneBestand2008()
                                - getSummeVorabpauschale()), 0);
                }
                else
                {
                    ertragEndSteuerabschlag = Math.Max(getKapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr()
                                                       - versorgungsweg.getAnsparphasesummen().getSummeSparleistungAb2009()
                                                       - getSummeErtragThesauriertAb2009()
                                                       - getSummeVorabpauschale(), 0);
                }
            }
            getOutput().setErtragEndSteuerabschlag(ertragEndSteuerabschlag);
            return ertragEndSteuerabschlag;
        }

        private decimal getErtragVorTeilfreistellung(OutputSteuerpflichtLV output)
        {
            // Income before partial exemption as reported by the LV result.
            return output.getSummeErtraege();
        }

        private decimal getErtragNachTeilfreistellung(OutputSteuerpflichtLV output)
        {
            // LV income minus its exemption, e.g. 10000 - 3000 = 7000.
            return output.getSummeErtraege() - output.getTeilfreistellung();
        }

        /// <summary>
        /// Taxable gain times (1 - partial exemption rate), e.g. 26000 * 0.7 = 18200; the rate is
        /// also stored on the output and on Kapitalwerte.
        /// </summary>
        private decimal getErtragEndSteuerabschlagNachTeilfreistellung(OutputSteuerpflichtLV output)
        {
            decimal ertragEndSteuerabschlag = getErtragEndSteuerabschlag(output);
            decimal teilfreistellungsfaktor = 1 - getInput().getSatzTeilfreistellung();
            decimal ertragEndSteuerabschlagNachTeilfreistellung = ertragEndSteuerabschlag * teilfreistellungsfaktor;
            getOutput().setSatzTeilfreistellung(getInput().getSatzTeilfreistellung());
            versorgungsweg.getKapitalwerte().setSatzTeilfreistellung(getInput().getSatzTeilfreistellung());
            getOutput().setErtragEndSteuerabschlagNachTeilfreistellung(ertragEndSteuerabschlagNachTeilfreistellung);
            return ertragEndSteuerabschlagNachTeilfreistellung;
        }

        /// <summary>
        /// Tax-free part at payout. CoCoin takes it from the LV result. A thesaurising fund adds
        /// the 2008-stock capital, the Vorabpauschale tax sum and the gain after exemption; other
        /// funds take pre-tax capital minus contributions from 2009, thesaurised income from 2009
        /// and the taxable gain.
        /// </summary>
        private decimal getErtragEndSteuerabschlagSteuerfrei(OutputSteuerpflichtLV output)
        {
            decimal ertragEndSteuerabschlagSteuerfrei;
            if (getInput().getRententyp() == Rententyp.CoCoin)
            {
                ertragEndSteuerabschlagSteuerfrei = output.getSteuerfreierErtrag();
            }
            else
            {
                if (getInput().isThesaurierenderFonds())
                {
                    ertragEndSteuerabschlagSteuerfrei = getKapitalwertAusBestand2008RentenbeginnJahr() + getSummeSteuerVorabpauschale() + getErtragEndSteuerabschlagNachTeilfreistellung(output);               
                }
                else
                {
                    ertragEndSteuerabschlagSteuerfrei = getKapitalwertVorEndSteuerabschlagRentenbeginnJahr()
                                                        - versorgungsweg.getAnsparphasesummen().getSummeSparleistungAb2009()
                                                        - getSummeErtragThesauriertAb2009()
                                                        - getErtragEndSteuerabschlag(output);
                }
            }
            getOutput().setErtragEndSteuerabschlagSteuerfrei(ertragEndSteuerabschlagSteuerfrei);
            return ertragEndSteuerabschlagSteuerfrei;
        }

        /// <summary>
        /// Final tax. CoCoin takes the amount, the relevant rate and the flag from the LV result,
        /// replacing the rate set at the start of the entry method; otherwise the exempted gain is
        /// taxed at the total rate, e.g. 18200 * 0.25 = 4550.
        /// </summary>
        private decimal getEndSteuerabschlag(OutputSteuerpflichtLV output)
        {
            decimal endSteuerabschlag;
            if (getInput().getRententyp() == Rententyp.CoCoin)
            {
                endSteuerabschlag = output.getSteuerHoehe();
                versorgungsweg.getKapitalwerte().setRelevanterSteuersatz(output.getRelevanterSteuersatz());
                versorgungsweg.getKapitalwerte().setRelevanterSteuersatzEntsprichtAbgeltungsteuersatz(output.isRelevanterSteuersatzEntsprichtAbgeltungsteuersatz());
            }
            else
            {
                endSteuerabschlag = getErtragEndSteuerabschlagNachTeilfreistellung(output) * getInput().getAbschlagsSteuersatzGesamt();
            }
            
            getOutput().setEndSteuerabschlag(endSteuerabschlag);
            return endSteuerabschlag;
        }

        /// <summary>
        /// Pre-tax capital minus final tax minus compounded Vorabpauschale tax, e.g. 100000 - 4550
        /// - 500 = 94950; CoCoin uses the after-tax payout from the LV result.
        /// </summary>
        private decimal getKapitalwertRentenbeginnJahr(OutputSteuerpflichtLV output)
        {
            if (getInput().getRententyp() == Rententyp.CoCoin)
            {
                return output.getAblaufleistungNachSteuern();
            }
            return getKapitalwertVorEndSteuerabschlagRentenbeginnJahr() - getEndSteuerabschlag(output) -
                   getSummeHochrechnungSteuerVorabpauschale();
        }

        /// <summary>
        /// Finds a year's item by the index ListHelperBC derives from the Beitragsbeginn year and
        /// the requested year, which expects the list built by initErtragInvestmentfonds.
        /// </summary>
        private ErtragInvestmentfonds getErtragInvestmentfondsItemJahrI(int jahr)
        {
            return versorgungsweg.getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(
                    ListHelperBC.getAktJahrAsIndex(getInput().getPersonendaten(getVipa()).getBeitragsbeginn().getYear(), jahr));
        }

        // Ende private Methoden

        // Ende Methoden
    }
}
