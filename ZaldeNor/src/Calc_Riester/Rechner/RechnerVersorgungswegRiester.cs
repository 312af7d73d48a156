/*
 * Calculates the accumulation phase of a Riester-type pension path year by year and supplies the
 * payout-phase hooks that the base class AbstractRechnerVersorgungsweg calls from
 * berechneVersorgungsweg. The constructor stores the input and builds four helper calculators that
 * all read that same input object. For each contribution year, berechneAnsparphase derives a
 * payment factor for partial years, takes the own contribution and allowance from the helpers
 * according to the combination and the calculated person, then the tax saving, total subsidy, net
 * contribution and its present value, and appends one Ansparphase record. On the payout side, the
 * gross pension at pension start comes either from a known pension or from converting the capital
 * value into an annuity, and it is then raised year by year by the pension increase.
 */
using ZaldeNor.Calc_Base_Versorgungswege;
using ZaldeNor.Calc_Base_Versorgungswege.Rechner;
using ZaldeNor.Calc_Financial;
using Common_Base_Calc.Util;
using System;
using System.Linq;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Kernparameter = ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;
using EvraRia.Util;

namespace ZaldeNor.Calc_Riester.Rechner
{
    public class RechnerVersorgungswegRiester : AbstractRechnerVersorgungsweg
    {
        /// <summary>
        /// Helper calculators, each built once in the constructor from the input set there;
        /// RechnerZulagen builds its own separate RechnerMindesteigenbeitrag, so this instance is
        /// not shared with it.
        /// </summary>
        private readonly RechnerEigenbeitrag myRechnerEigenbeitrag;
        private readonly RechnerZulagen myRechnerZulagen;
        private readonly RechnerSteuerersparnis myRechnerSteuerersparnis;
        private readonly RechnerMindesteigenbeitrag myRechnerMindesteigenbeitrag;

        #region Konstruktoren
        public RechnerVersorgungswegRiester(VersorgungswegeInput riesterInput)
        {
            // setInput must come first, because each helper below is handed getInput() and so
            // receives the input passed to this constructor.
            setInput(riesterInput);
            myRechnerEigenbeitrag = new RechnerEigenbeitrag(getInput());
            myRechnerZulagen = new RechnerZulagen(getInput());
            myRechnerSteuerersparnis = new RechnerSteuerersparnis(getInput());
            myRechnerMindesteigenbeitrag = new RechnerMindesteigenbeitrag(getInput());
        }
        #endregion

        /// <summary>
        /// Public entry point; the base class drives the calculation and calls back into
        /// berechneAnsparphase and the pension overrides below.
        /// </summary>
        public VersorgungswegeOutput berechneRiester()
        {
            return berechneVersorgungsweg();
        }
        
        /// <summary>
        /// Returns the share of year jahr that counts for contributions, 1 by default. Without the
        /// Zahlungsfaktor flag, a factor is set only under PruefwertImAnsparmonat, and only when
        /// the end-year anchor date moved into jahr plus 12 months compares above -1 against
        /// pension start; it is then months with saving in the end year divided by 12 (7 months
        /// gives 7/12 ≈ 0.583). With the flag, the contribution start year and the year of start
        /// plus contribution duration get their own factors. If both years coincide, the end-year
        /// value wins because it is assigned second.
        /// </summary>
        private decimal getZahlungsfaktorRelevant(int jahr, VIPA vipa)
        {
            decimal zahlungsfaktorRelevant = 1;
            if (!getInput().getPersonendaten(vipa).isRiesterBerechnungMitZahlungsfaktor())
            {
                if (getInput().getSetzungAnsparjahre() == SetzungAnsparjahre.PruefwertImAnsparmonat)
                {
                    DateTimeJN STDAnsparEnde = DateTimeJN.newValidatedDateTime(jahr, getInput().getPersonendaten(vipa).getStartdatumAnsparphaseEndjahr().getMonth(), getInput().getPersonendaten(vipa).getStartdatumAnsparphaseEndjahr().getDay());
                    if (STDAnsparEnde.addMonths(12).compareDate(getInput().getPersonendaten(vipa).getRentenbeginnDatum()) > -1)
                    {
                        zahlungsfaktorRelevant = getInput().getPersonendaten(vipa).getAnzahlMonateMitSparleistungAnsparEndjahr() / (decimal)(12.0);

                    }
                }
            }
            else
            {
                if (jahr == getInput().getPersonendaten(vipa).getBeitragsbeginn().getYear())
                {
                    zahlungsfaktorRelevant = getZahlungsfaktorBeitragsBeginnjahr(vipa);

                }
                if (jahr == getInput().getPersonendaten(vipa).getBeitragsbeginn().addYears(getInput().getPersonendaten(vipa).getBeitragszahlungsDauer()).getYear())
                {
                    zahlungsfaktorRelevant = getZahlungsfaktorBeitragsEndjahr(vipa);
                }
            }

            return zahlungsfaktorRelevant;
        }

        /// <summary>
        /// Share of the first contribution year that is paid, or 1 when a special payment at the
        /// start is set. Monthly: (12 − month + 1)/12, so an April start gives 9/12 = 0.75.
        /// Quarterly: months 4–6 give 0.75, 7–9 give 0.5 and 10–12 give 0.25. Half-yearly: a start
        /// after June gives 0.5. Any other case, including quarterly starts in months 1–3, stays 1.
        /// </summary>
        private decimal getZahlungsfaktorBeitragsBeginnjahr(VIPA vipa)
        {
            decimal zahlungsfaktorRelevantBerhaupt = 1;
            if (!getInput().getPersonendaten(vipa).isSonderzahlungZuBeginn())
            {
                if (getInput().getPersonendaten(vipa).getZahlungsweise() == Zahlungsweise.monatlich)
                {
                    zahlungsfaktorRelevantBerhaupt = (12 - getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() + 1) / (decimal)12;
                }
                if (getInput().getPersonendaten(vipa).getZahlungsweise() == Zahlungsweise.viertelJaehrlich)
                {
                    if (getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() > 3 && getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() <= 6)
                    {
                        zahlungsfaktorRelevantBerhaupt = (decimal).75;
                    }
                    if (getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() > 6 && getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() <= 9)
                    {
                        zahlungsfaktorRelevantBerhaupt = (decimal).5;
                    }
                    if (getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() > 9)
                    {
                        zahlungsfaktorRelevantBerhaupt = (decimal).25;
                    }
                }
                if (getInput().getPersonendaten(vipa).getZahlungsweise() == Zahlungsweise.halbjaehrlich && getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() > 6)
                {
                    zahlungsfaktorRelevantBerhaupt = (decimal).5;
                }
            }
            return zahlungsfaktorRelevantBerhaupt;
        }

        /// <summary>
        /// Share of the last contribution year that is paid; a January start always yields 1, and
        /// the special-payment flag is not consulted here. Monthly is the complement of the
        /// start-year share, so an April start gives 1 − 9/12 = 0.25. Quarterly maps months 4–6,
        /// 7–9 and 10–12 to 0.25, 0.5 and 0.75, while February and March stay 1. Half-yearly after
        /// June gives 0.5.
        /// </summary>
        private decimal getZahlungsfaktorBeitragsEndjahr(VIPA vipa)
        {
            if (getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() == 1)
            {
                return 1;
            }
            decimal zahlungsfaktorRelevant = 1;
            if (getInput().getPersonendaten(vipa).getZahlungsweise() == Zahlungsweise.monatlich)
            {
                zahlungsfaktorRelevant = 1 - (12 - getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() + 1) / (decimal)12;
            }
            if (getInput().getPersonendaten(vipa).getZahlungsweise() == Zahlungsweise.viertelJaehrlich)
            {
                if (getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() > 3 && getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() <= 6)
                {
                    zahlungsfaktorRelevant = (decimal).25;
                }
                if (getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() > 6 && getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() <= 9)
                {
                    zahlungsfaktorRelevant = (decimal).5;
                }
                if (getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() > 9)
                {
                    zahlungsfaktorRelevant = (decimal).75;
                }
            }
            if (getInput().getPersonendaten(vipa).getZahlungsweise() == Zahlungsweise.halbjaehrlich && getInput().getPersonendaten(vipa).getBeitragsbeginn().getMonth() > 6)
            {
                zahlungsfaktorRelevant = (decimal).5;
            }
            return zahlungsfaktorRelevant;
        }

        protected override void berechneAnsparphase()
        {
            // An accumulation phase already present in the person data is copied to the output as
            // is, and no yearly calculation runs.
            if (getInput().getPersonendaten(getVipa()).getAnsparphase() != null && getInput().getPersonendaten(getVipa()).getAnsparphase().size() > 0)
            {
                getMyOutputVersorgung().setAnsparphase(getInput().getPersonendaten(getVipa()).getAnsparphase());
                return;
            }
            // Both bounds are inclusive, so a start in 2020 and an end year of 2050 produce 31
            // records, appended in year order.
            for (int i = getInput().getPersonendaten(getVipa()).getBeitragsbeginn().getYear();
                i <= getInput().getPersonendaten(getVipa()).getStartdatumAnsparphaseEndjahr().getYear(); i++)
            {
                int anzahlMonateMitBeitrag = getAnzahlMonateMitSparleistungJahrI(i);
                decimal eigenbeitragJahrI;
                decimal zulageJahrI;
                decimal sparleistungFoerderfaehig = new decimal(0);
                decimal sparleistungMaxmimalFoerderbar = new decimal(0);
                // Both factors stay 1 unless the condition below applies; the partner factor is
                // only used for the tax saving.
                decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger = 1;
                decimal zahlungsfaktorRelevantJahrI_MittelbarFoerderfaehiger = 1;

                // Factors are derived when reduction is requested or when the Zahlungsfaktor flag
                // is off. With the flag on and no reduction, full years are assumed even though
                // getZahlungsfaktorRelevant would handle that flag.
                if (getInput().isBerechneMitKuerzung() || !getInput().getPersonendaten(getVipa()).isRiesterBerechnungMitZahlungsfaktor())
                {
                    zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger = getZahlungsfaktorRelevant(i, getVipa());
                    // The partner factor needs a non-single status and partner data returned for
                    // the person from CommonUtils.invert; otherwise it stays 1.
                    if (getInput().getPersonendaten(getVipa()).getFamilienstand() != Familienstand.ledig && getInput().getPersonendaten(CommonUtils.invert(getVipa())) != null)
                    {
                        zahlungsfaktorRelevantJahrI_MittelbarFoerderfaehiger = getZahlungsfaktorRelevant(i, CommonUtils.invert(getVipa()));
                    }
                }

                // For IPG and BetreuteRiesterrente, both saving figures stay 0.
                if (getInput().getKombination(getVipa()) != RiesterKombination.IPG && getInput().getKombination(getVipa()) != RiesterKombination.BetreuteRiesterrente)
                {
                    // Sparleistungen
                    sparleistungFoerderfaehig = getSparleistungJahrI(i, getMyPersonendaten().getSparleistung(), zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
                    sparleistungMaxmimalFoerderbar = getSparleistungMaximalFoerderbarJahrI(i, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
                }
                // isStandard is passed only to the own-contribution helper; the allowance calls
                // below always pass true for the starter bonus.
                bool isStandard = getInput().getPersonendaten(getVipa()).getRiesterauswahl() == Riesterauswahl.Standard;
                // Eigenbeiträge und Zulagen nach §79
                if (getInput().getKombination(getVipa()) == RiesterKombination.BasisRente || getInput().getKombination(getVipa()) == RiesterKombination.Riester)
                {
                    eigenbeitragJahrI = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(getVipa(), i, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, isStandard);
                    zulageJahrI = myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(getVipa(), i, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, true);
                }
                else if (getInput().getKombination(getVipa()) == RiesterKombination.IPG || getInput().getKombination(getVipa()) == RiesterKombination.BetreuteRiesterrente)
                {
                    // These combinations carry no own contribution or allowance, so the gross
                    // contribution is 0 and the share calculation below falls back to an own share
                    // of 1.
                    eigenbeitragJahrI = 0;
                    zulageJahrI = 0;
                }
                else if (getInput().getBerechnetePerson(getVipa()) == RiesterBerechnetePerson.Gegenseitige)
                { // Sonderfall gegenseitige Betroffenheit
                    // In the mutual case the mittelbar helpers are asked with this person, but
                    // still with this person's own payment factor.
                    eigenbeitragJahrI = myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(getVipa(), i, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
                    zulageJahrI = myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(getVipa(), i, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
                }
                else
                {
                    // Every other combination is treated like BasisRente and Riester above.
                    eigenbeitragJahrI = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(getVipa(), i, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, isStandard);
                    zulageJahrI = myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(getVipa(), i, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, true);
                }
                
                decimal bruttobeitrag = getBruttobeitrag(eigenbeitragJahrI, zulageJahrI);
                // Steuerliche Folgen bilden (Sonderausgabenabzug etc.)
                decimal steuerersparnisJahrI = new decimal(0);
                decimal gesamtfoerderung = new decimal(0);
                decimal relativeFoerderung = new decimal(0);
                decimal nettobeitrag = new decimal(0);
                decimal nettoBeitragBarwert = new decimal(0);

                // The tax saving, subsidy, net contribution and present value stay 0 for IPG and
                // BetreuteRiesterrente.
                if (getInput().getKombination(getVipa()) != RiesterKombination.IPG && getInput().getKombination(getVipa()) != RiesterKombination.BetreuteRiesterrente)
                {
                    // Ertragssteuern
                    steuerersparnisJahrI = myRechnerSteuerersparnis.getSteuerersparnisJahrI(i, getVipa(), zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, zahlungsfaktorRelevantJahrI_MittelbarFoerderfaehiger);
                    gesamtfoerderung = getGeamtFoerderungJahrI(zulageJahrI, steuerersparnisJahrI);
                    relativeFoerderung = getFoerderQuoteJahrI(gesamtfoerderung, bruttobeitrag);
                    // Nettobeiträge und -barwert einmalig
                    nettobeitrag = getNettobeitrag(bruttobeitrag, gesamtfoerderung);
                    nettoBeitragBarwert = getBarWertNettobeitrag(i, nettobeitrag);
                }

                decimal zulagenanteil = new decimal(0);
                decimal sonderausgabenabzugsanteil = new decimal(0);
                // Guarding against a zero gross contribution avoids dividing by zero. Example:
                // gross 1000, allowance 175 and tax saving 125 give shares of 0.175 and 0.125,
                // leaving an own share of 0.7.
                if (bruttobeitrag > 0)
                {
                    zulagenanteil = zulageJahrI / bruttobeitrag;
                    sonderausgabenabzugsanteil = steuerersparnisJahrI / bruttobeitrag;
                }

                decimal eigenbeitragsanteil = 1 - zulagenanteil - sonderausgabenabzugsanteil;

                // Passes gross and net contribution to getGesamtFoerderung, and the result is
                // stored as the person's contribution in the record.
                decimal personenbeitrag = getGesamtFoerderung(bruttobeitrag, nettobeitrag);
                // The allowance is the product's other subsidy, the own contribution the net
                // contribution before the tax saving, and the eligible saving the tax-deductible one.
                Ansparphase ansparphaseJahr = new Ansparphase(i, bruttobeitrag, sparleistungMaxmimalFoerderbar, steuerersparnisJahrI, gesamtfoerderung, zulageJahrI, nettobeitrag, eigenbeitragJahrI,
                        relativeFoerderung, new decimal(0), new decimal(0), nettoBeitragBarwert, zulagenanteil, sonderausgabenabzugsanteil, eigenbeitragsanteil, personenbeitrag, new decimal(0),
                        new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0),
                        sparleistungFoerderfaehig, anzahlMonateMitBeitrag, Rententyp.Riester_oder_Basisrente, new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0));
                // The record is handed to berechneErsparnis before it is appended to the output
                // list.
                berechneErsparnis(ansparphaseJahr);
                getMyOutputVersorgung().getAnsparphase().add(ansparphaseJahr);
            }
        }

        /// <summary>
        /// Highest saving that can be subsidised in jahr. A person who is not eligible gets 0,
        /// except in the mutual case outside NurGRV, where it is that person's mittelbar own
        /// contribution plus allowance. A married eligible person whose partner is mutual and not
        /// NurGRV gets the maximum special-expense deduction plus the partner's Sockelbetrag, minus
        /// the partner's mittelbar contribution and allowance. Note that this path uses this
        /// person's factor. Everyone else gets the plain maximum deduction for the year.
        /// </summary>
        private decimal getSparleistungMaximalFoerderbarJahrI(int jahr, decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)
        {
            if (!getInput().getPersonendaten(getVipa()).isFoerderfaehig())
            {
                decimal sparleistungMaximalFoerderbar = new decimal(0);
                if (getInput().getBerechnetePerson(getVipa()) == RiesterBerechnetePerson.Gegenseitige && 
                        getInput().getPersonendaten(getVipa()).getRiesterauswahl() != Riesterauswahl.NurGRV)
                {
                    sparleistungMaximalFoerderbar = myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(getVipa(), jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)
                            + myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(getVipa(), jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
                }
                return sparleistungMaximalFoerderbar;
            }
            if (getInput().getPersonendaten(getVipa()).getFamilienstand() == Familienstand.verheiratet
                    && getInput().getBerechnetePerson(CommonUtils.invert(getVipa())) == RiesterBerechnetePerson.Gegenseitige
                        && getInput().getPersonendaten(CommonUtils.invert(getVipa())).getRiesterauswahl() != Riesterauswahl.NurGRV)
            {
                return Kernparameter.GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr) +
                    myRechnerMindesteigenbeitrag.getSockelbetrag_MittelbarFoerderfaehiger(CommonUtils.invert(getVipa())) -
                    (myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(CommonUtils.invert(getVipa()), jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger) +
                     myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(CommonUtils.invert(getVipa()), jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger));
            }
            return Kernparameter.GesetzlicheVorgaben.getMaximalerSonderausgabenabzug(jahr);
        }
        
        /// <summary>
        /// The Riester pension is taxed in full apart from social insurance; the capital value and
        /// end-date arguments do not enter the result.
        /// </summary>
        protected override decimal getSteuerpflichtigeRenteJahrI(int jahr, decimal bruttoRenteJahrI,
                decimal gefoerderterAnteilKapitalwertRentenBeginnjahr, DateTimeJN unisexEndDatum, decimal sozialVersicherung)
        {
            return bruttoRenteJahrI - sozialVersicherung;
        }

        /// <summary>
        /// An explicit per-year saving list takes priority. Otherwise the saving is own
        /// contribution plus allowance, using the mittelbar helpers in the mutual case and the
        /// unmittelbar ones with the starter bonus for everyone else.
        /// </summary>
        protected override decimal getSparleistungJahrI(int jahr, Betrag sparleistung, decimal zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)
        {
            if (getMyPersonendaten().isSparleistungFuerAlleJahreGegeben())
            {
                return ListHelper.getJahresWertBetragDatum(getMyPersonendaten().getSparleistungAlleJahre(), jahr);
            }
            decimal sparleistungJahr;
            if (getInput().getBerechnetePerson(getVipa()) == RiesterBerechnetePerson.Gegenseitige)
            {
                sparleistungJahr = myRechnerEigenbeitrag.getEigenbeitragJahrI_MittelbarFoerderfaehiger(getVipa(), jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger)
                        + myRechnerZulagen.getZulageJahrI_MittelbarFoerderfaehiger(getVipa(), jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger);
            }
            else
            {
                sparleistungJahr = myRechnerEigenbeitrag.getEigenbeitragJahrI_UnmittelbarFoerderfaehiger(getVipa(), jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, true)
                        + myRechnerZulagen.getZulageJahrI_UnmittelbarFoerderfaehiger(getVipa(), jahr, zahlungsfaktorRelevantJahrI_UnmittelbarFoerderfaehiger, true);
            }
		    return sparleistungJahr;
        }

        /// <summary>
        /// The gross contribution is own contribution plus allowance, with the tax saving not
        /// included.
        /// </summary>
        protected decimal getBruttobeitrag(decimal eigenbeitragJahrI, decimal zulageJahrI)
        {
            return eigenbeitragJahrI + zulageJahrI;
        }
        /// <summary>
        /// Gross pension in the pension start year, or 0 when the condition below fails.
        /// </summary>
        protected override decimal getBruttoRenteImRentenBeginnJahr(decimal kapitalWert, DateTimeJN unisexEndDatum)
        {
            decimal bruttoRentenbetrag = new decimal(0);
            // Because && binds tighter than ||, this holds when the capital value is positive, or
            // when a known gross pension is positive and flagged as known.
            if (kapitalWert > 0 || (getMyPersonendaten().getBruttorenteBekanntRentenbeginnjahr() > 0) && getMyPersonendaten().isBruttorenteIstBekannt())
            {
                DateTimeJN endDatum = unisexEndDatum;
                // A year before 1900 is treated as an unset date, and the person's pension end
                // date is used instead.
                if (endDatum.getYear() < 1900)
                {
                    endDatum = getMyPersonendaten().getRentenEndDatum();
                }
                if (getMyPersonendaten().isBruttorenteIstBekannt())
                {
                    if (getInput().isMindestauszahlungKapitalwert())
                    {
                        // The capital value is spread evenly over the whole years between pension
                        // start and end, and the higher of that and the known pension is capped at
                        // the capital value. Example: 60000 over 2030 to 2050 gives 3000; with a
                        // known 2500 the result is 3000.
                        decimal modifizierterKapitalWert = kapitalWert / (getMyPersonendaten().getRentenEndDatum().getYear() - getMyPersonendaten().getRentenbeginnDatum().getYear());
                        bruttoRentenbetrag = Math.Min(kapitalWert, Math.Max(getMyPersonendaten().getBruttorenteBekanntRentenbeginnjahr(), modifizierterKapitalWert));
                    }
                    else
                    {
                        // A known pension is capped at the capital value, so with a capital value
                        // of 0 the result is 0 even though the branch was entered.
                        bruttoRentenbetrag = Math.Min(kapitalWert, getMyPersonendaten().getBruttorenteBekanntRentenbeginnjahr());
                    }
                }
                else
                {
                    DateTimeJN rentenBeginn = getMyPersonendaten().getRentenbeginnDatum();
                    DateTimeJN rentenEnde = getMyPersonendaten().getRentenEndDatum();
                    // Converts the capital value into an annuity using payout-phase interest,
                    // pension increase, advance or arrears timing, payment mode and the intra-year
                    // interest settings. The end date chosen above is passed alongside the start
                    // and end dates.
                    bruttoRentenbetrag = FinancialRechner.getVerrentungEinesKapitalwertsBeginnJahr(
                                    rentenBeginn,
                                    rentenEnde,
                                    kapitalWert,
                                    getInput().getZinsLeistungsphase(),
                                    getInput().getPersonendaten(getVipa()).getRentensteigerung(),
                                    true,
                                    endDatum,
                                    getInput().isBerechnungNachschuessig(),	 // Verrentung vorschüssig/nachschüssig
                                    getInput().getPersonendaten(getVipa()).getZahlungsweise(),
                                    getInput().isBerechnungUnterjaehrig(),
                                    getInput().getUnterjaehrigeVerzinsungsart());
                }
            }
            return bruttoRentenbetrag;
        }

        protected override decimal getBruttoRenteJahrI(int jahr, decimal bruttoRenteRentenbeginnJahr)
        {
            // Raises the start-year pension by the pension increase from pension start up to 1
            // January of jahr.
            return FinancialRechner.getDynamisierungAnfangszahlung(getMyPersonendaten().getRentenbeginnDatum(), new DateTimeJN(jahr, 1, 1),
                        bruttoRenteRentenbeginnJahr, getInput().getPersonendaten(getVipa()).getRentensteigerung());
        }
        /// <summary>
        /// Standalone entry point that switches the current person to vipa and then evaluates the
        /// maximum subsidisable saving for the contribution start year. A payment factor of 0 is
        /// passed on to the helper calls in the mutual and partner branches.
        /// </summary>
        public decimal berechneSparleistungMaximalFoerderbar(VIPA vipa)
        {
            setMyPersonendaten(new Personen());
            this.setVipa(vipa);
            setMyPersonendaten(getInput().getPersonendaten(vipa));
            return getSparleistungMaximalFoerderbarJahrI(getMyPersonendaten().getBeitragsbeginn().getYear(), 0);
        }
    }
}
