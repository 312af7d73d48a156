/*
 * Computes one pension channel per VIPA and writes the results into a shared
 * VersorgungswegeOutput. The entry method creates that output, runs the per-VIPA pipeline for
 * VIPA.V, and runs it for VIPA.P only when the VIPA.V person is married. Unless only VIPA.V is
 * requested, it then combines the results through RechnerGesamt. The pipeline first stores the
 * current VIPA, its Personen data and its output section in fields, and every later step reads
 * these. The steps then run in a fixed order: savings phase (supplied by the subclass), sums,
 * capital value, interest, payout phase, tax deduction, efficiency and return.
 */
using System;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using ZaldeNor.Calc_Financial;

namespace ZaldeNor.Calc_Base_Versorgungswege.Rechner
{
    public abstract class AbstractRechnerVersorgungsweg : Rechnerbasis
    {
        /// <summary>
        /// Person data of the VIPA being computed; each per-VIPA run replaces it with the input's
        /// data for that VIPA.
        /// </summary>
        private Personen myPersonendaten = new Personen();
        /// <summary>
        /// Current VIPA; present-value discounting, month counting and savings lookups use it to
        /// fetch person data from the input.
        /// </summary>
        private VIPA vipaMaster;
        /// <summary>
        /// Output section of the current VIPA that all pipeline steps fill; berechneRendite passes
        /// this field on directly.
        /// </summary>
        private Versorgungsweg myOutputVersorgung;
        private static readonly ILog LOG = LogManager.getLogger(typeof(AbstractRechnerVersorgungsweg));

        protected AbstractRechnerVersorgungsweg()
            : base()
        {
            this.setMyPersonendaten(new Personen());
        }

        /// <summary>
        /// Subclass hook called once per payout year. It receives that year's gross pension, the
        /// supported share of the capital value, the unisex end date and that year's social
        /// insurance burden, and returns the taxable amount.
        /// </summary>
        protected abstract decimal getSteuerpflichtigeRenteJahrI(int jahr, decimal bruttoRenteJahrI, decimal gefoerderterAnteilKapitalwertRentenBeginnjahr, DateTimeJN unisexEndDatum, decimal sozialVersicherung);

        /// <summary>
        /// Subclass hook that must fill the savings-phase rows of the current output section,
        /// because sums, interest and efficiency are all built from those rows.
        /// </summary>
        protected abstract void berechneAnsparphase();

        public void setMyPersonendaten(Personen value)
        {
            this.myPersonendaten = value;
        }

        public Personen getMyPersonendaten()
        {
            return this.myPersonendaten;
        }

        public void setMyOutputVersorgung(Versorgungsweg value)
        {
            this.myOutputVersorgung = value;
        }

        public Versorgungsweg getMyOutputVersorgung()
        {
            return this.myOutputVersorgung;
        }

        public void setVipa(VIPA value)
        {
            this.vipaMaster = value;
        }

        public VIPA getVipa()
        {
            return this.vipaMaster;
        }

        /// <summary>
        /// Replaces any earlier output with a fresh one linked to the input, so results from a
        /// previous call are not carried over.
        /// </summary>
        protected VersorgungswegeOutput berechneVersorgungsweg()
        {
            this.setOutput(new VersorgungswegeOutput());
            this.getOutput().setInput(this.getInput());

            // With only VIPA.V requested, neither VIPA.P nor the combined totals are computed.
            if (this.getInput().isBerechneOnlyVI())
            {
                this.berechneVersorgungsweg(VIPA.V);
            }
            else
            {
                this.berechneVersorgungsweg(VIPA.V);
                // VIPA.P is computed only when the family status of VIPA.V is VERHEIRATET.
                if (Familienstand.VERHEIRATET == this.getInput().getPersonVI().getFamilienstand())
                {
                    this.berechneVersorgungsweg(VIPA.P);
                }

                // Combining runs only after the per-VIPA sections exist, because RechnerGesamt
                // receives the filled output.
                RechnerGesamt rechnerGesamt = new RechnerGesamt(this.getInput(), this.getOutput());
                rechnerGesamt.berechneGesamtOutput();
            }

            return this.getOutput();
        }

        protected void berechneVersorgungsweg(VIPA vipa)
        {
            this.setMyPersonendaten(new Personen());

            // The VIPA, person data and output section must be set before any step runs, because
            // every step reads them through the getters.
            this.setVipa(vipa);
            this.setMyPersonendaten(this.getInput().getPersonendaten(vipa));
            this.setMyOutputVersorgung(this.getOutput().getVersorgung(vipa));
            // An empty Kapitalwerte is attached before the savings phase; berechneKapitalWert
            // later replaces it with the computed one.
            this.getOutput().getVersorgung(vipa).setKapitalwerte(new Kapitalwerte());

            DateTimeJN unisexEndDatum = this.getInput().getPersonendaten(vipa).getUnisexEnddatum();
            // Order matters: sums need the savings rows, interest needs both sums and capital
            // values, the payout phase needs the capital value, and efficiency needs both phase
            // lists and the sums.
            this.berechneAnsparphase();
            this.berechneAnteilEinmalzahlungBeginnjahr();
            this.berechneSummen();
            this.berechneKapitalWert(vipa);
            this.berechneSummeZinsen();
            this.berechneLeistungsPhase(unisexEndDatum);
            this.berechneSteuerAbschlagVersorgungsweg();
            this.berechneWertsteigerung();
            this.berechneRendite(unisexEndDatum);
        }

        /// <summary>
        /// Default builds the capital values from the input, the whole output, the current section
        /// and the VIPA; subclasses may override it.
        /// </summary>
        protected virtual void berechneKapitalWert(VIPA vipa)
        {
            this.getMyOutputVersorgung().setKapitalwerte(new Kapitalwerte(this.getInput(), this.getOutput(), this.getMyOutputVersorgung(), vipa));
        }

        private void berechneSummeZinsen()
        {
            // Interest is the capital value at pension start less everything paid in or granted,
            // e.g. 50,000 − 30,000 net contributions − 8,000 tax savings − 2,000 other support =
            // 10,000.
            this.getMyOutputVersorgung().setSummeZinsen(this.getMyOutputVersorgung().getKapitalwerte().getKapitalwertRentenBeginnJahr() - this.getMyOutputVersorgung().getAnsparphasesummen().getSummeNettobeitrag() - this.getMyOutputVersorgung().getAnsparphasesummen().getSummeSteuerersparnis() - this.getMyOutputVersorgung().getAnsparphasesummen().getSummeSonstigeFoerderung());
        }

        protected void berechneSteuerAbschlagVersorgungsweg()
        {
            // Sets the tax deduction of the current section to 0.
            this.getMyOutputVersorgung().setSteuerAbschlagVersorgungsweg(0);
        }

        private void berechneRendite(DateTimeJN unisexEndDatum)
        {
            RechnerRendite.berechneRendite(this.myOutputVersorgung, this.getInput(), this.getVipa(), unisexEndDatum);
        }

        /// <summary>
        /// Totals the present values of net contributions and net pensions, then sets the
        /// efficiency (Wirkungsgrad) as their ratio.
        /// </summary>
        private void berechneWertsteigerung()
        {
            // Both totals are reset before summing so that a repeated run does not add to old
            // values.
            this.getMyOutputVersorgung().setSummeBarwertNettobeitrag(0);
            foreach (Ansparphase ansparphase in this.getMyOutputVersorgung().getAnsparphase())
            {
                this.getMyOutputVersorgung().setSummeBarwertNettobeitrag(this.getMyOutputVersorgung().getSummeBarwertNettobeitrag() + ansparphase.getBarwertNettobeitrag());
            }

            this.getMyOutputVersorgung().setSummeBarwertNettorente(0);
            foreach (Leistungsphase leistungsphaseJahrI in this.getMyOutputVersorgung().getLeistungsphase())
            {
                this.getMyOutputVersorgung().setSummeBarwertNettorente(this.getMyOutputVersorgung().getSummeBarwertNettorente() + leistungsphaseJahrI.getBarwertNettorente());
            }

            // The zero test uses the undiscounted net contribution sum from the savings totals,
            // not the discounted sum that is later used as the divisor.
            if (this.getMyOutputVersorgung().getAnsparphasesummen().getSummeNettobeitrag() == 0 && this.getMyOutputVersorgung().getAnsparphasesummen().getSummeSparleistung() > 0)
            {
                // return a value that makes it clear that the result is not evaluable:
                this.getMyOutputVersorgung().setWirkungsgrad(9.9999m);
            }
            else if (this.getMyOutputVersorgung().getAnsparphasesummen().getSummeNettobeitrag() == 0 && this.getMyOutputVersorgung().getAnsparphasesummen().getSummeSparleistung() == 0)
            {
                // With no savings and no net contribution, efficiency is 0.
                this.getMyOutputVersorgung().setWirkungsgrad(0);
            }
            else
            {
                try
                {
                    // Example: 12,000 discounted net pension / 10,000 discounted net contributions
                    // = 1.2. Decimal division by zero or an overflow throws, so the catch below
                    // falls back to 9.9999.
                    this.getMyOutputVersorgung().setWirkungsgrad(this.getMyOutputVersorgung().getSummeBarwertNettorente() / this.getMyOutputVersorgung().getSummeBarwertNettobeitrag());
                }
                catch (Exception e)
                {
                    LOG.debug("Could not devide summeBarwertNettorente by summeBarwertNettobeitrag. Setting default value: 9.9999m", e);
                    this.getMyOutputVersorgung().setWirkungsgrad(9.9999m);
                }
            }
        }

        /// <summary>
        /// Share of the one-off contribution in the savings of the contribution-start year; the
        /// default is 0.
        /// </summary>
        private void berechneAnteilEinmalzahlungBeginnjahr()
        {
            this.getMyOutputVersorgung().setAnteilEinmalzahlungBeginnjahr(0);

            if (this.getMyPersonendaten().isSparleistungFuerAlleJahreGegeben())
            {
                // When yearly savings are given as a list, the value for the contribution-start
                // year is used as the divisor.
                decimal summeSparleistungBeginnJahr = ListHelper.getJahresWertBetragDatum(this.getMyPersonendaten().getSparleistungAlleJahre(), this.getMyPersonendaten().getBeitragsbeginn().getYear());
                if (0 == summeSparleistungBeginnJahr)
                {
                    // prevent division by zero
                    this.getMyOutputVersorgung().setAnteilEinmalzahlungBeginnjahr(1);
                }
                else
                {
                    // Example: one-off 5,000 / first-year savings 6,200 ≈ 0.806.
                    this.getMyOutputVersorgung().setAnteilEinmalzahlungBeginnjahr(this.getMyPersonendaten().getEinmalBeitragSparleistung() / summeSparleistungBeginnJahr);
                }
            }
            else
            {
                // Otherwise the Betrag of the savings is read for the contribution-start year.
                if (this.getMyPersonendaten().getSparleistung().getBetragJahrI(this.getMyPersonendaten().getBeitragsbeginn().getYear()) == 0)
                {
                    this.getMyOutputVersorgung().setAnteilEinmalzahlungBeginnjahr(1); // Special case

                    // For RURUP_BASIS_IMMATERIELL, zero first-year savings gives a share of 0
                    // instead of the special value 1.
                    if (this.getInput().getRententyp() == Rententyp.RURUP_BASIS_IMMATERIELL && 0 == this.getMyPersonendaten().getSparleistung().getBetragJahrI(this.getMyPersonendaten().getBeitragsbeginn().getYear()))
                    {
                        this.getMyOutputVersorgung().setAnteilEinmalzahlungBeginnjahr(0);
                    }
                }
                else
                {
                    // Ratio of the Betrag's one-off contribution to its value in the start year,
                    // e.g. 3,000 / 4,000 = 0.75.
                    this.getMyOutputVersorgung().setAnteilEinmalzahlungBeginnjahr(this.getMyPersonendaten().getSparleistung().getEinmalbeitrag() / this.getMyPersonendaten().getSparleistung().getBetragJahrI(this.getMyPersonendaten().getBeitragsbeginn().getYear()));
                }
            }
        }

        /// <summary>
        /// Fills the real-contribution amounts and percentage shares of one savings-phase row from
        /// its net contribution, savings and total support.
        /// </summary>
        public void berechneErsparnis(Ansparphase ansparphase)
        {
            // Unless negative values are requested, real contributions are clamped at 0. Example:
            // net 1,000 with tax saving 1,200 gives 0 here and −200 in the other branch.
            if (!this.getInput().isErmittlungNegativerWert())
            {
                ansparphase.setRealbeitragNull_SteuerersparnisAlterseinkuenftegesetz(Math.Max(ansparphase.getNettobeitrag() - ListHelper.getJahresWertBetragDatum(this.getInput().getSteuerersparnisAlterseinkuenftegesetz(), ansparphase.getEinzahlungsjahr()), 0));
                // The total-saving variant subtracts the current year's total saving, the same
                // value for every year.
                ansparphase.setRealbeitragNull_GesamtErspanis(Math.Max(ansparphase.getNettobeitrag() - this.getInput().getGesamtErsparnisAktuellesJahr(), 0));
            }
            else
            {
                ansparphase.setRealbeitragNull_SteuerersparnisAlterseinkuenftegesetz(ansparphase.getNettobeitrag() - ListHelper.getJahresWertBetragDatum(this.getInput().getSteuerersparnisAlterseinkuenftegesetz(), ansparphase.getEinzahlungsjahr()));
                ansparphase.setRealbeitragNull_GesamtErspanis(ansparphase.getNettobeitrag() - this.getInput().getGesamtErsparnisAktuellesJahr());
            }

            // Product support share = total support / savings, or 0 when the savings are 0.
            decimal prozentProduktfoerderung = this.getProzentProduktfoerderung(ansparphase.getSparleistung(), ansparphase.getGesamtfoerderung());
            ansparphase.setProzentProduktfoerderung(prozentProduktfoerderung);

            // With zero savings, the real-contribution shares are zeroed and no tax-saving
            // percentage is computed, which avoids dividing by the savings.
            if (0 == ansparphase.getSparleistung())
            {
                ansparphase.setProzentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz(0);
                ansparphase.setProzentRealbeitrag_GesamtErspanis(0);
            }
            else
            {
                // Capped at 1 − product share so that product support plus tax saving never
                // exceeds 100 %. Example: savings 2,000, product share 0.25, saving 1,000 gives
                // min(0.75, 0.5) = 0.5.
                ansparphase.setProzent_SteuerersparnisAlterseinkuenftegesetz(Math.Min(1 - prozentProduktfoerderung,
                        ListHelper.getJahresWertBetragDatum(this.getInput().getSteuerersparnisAlterseinkuenftegesetz(), ansparphase.getEinzahlungsjahr()) / ansparphase.getSparleistung()));
                ansparphase.setProzent_GesamtErspanis(Math.Min(1 - prozentProduktfoerderung, this.getInput().getGesamtErsparnisAktuellesJahr() / ansparphase.getSparleistung()));
            }

            // Recomputed after either branch: real share = 1 − product share − tax-saving share,
            // at least 0. Example: 1 − 0.25 − 0.5 = 0.25.
            ansparphase.setProzentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz(Math.Max(1 - prozentProduktfoerderung - ansparphase.getProzent_SteuerersparnisAlterseinkuenftegesetz(), 0));
            ansparphase.setProzentRealbeitrag_GesamtErspanis(Math.Max(1 - prozentProduktfoerderung - ansparphase.getProzent_GesamtErspanis(), 0));
        }

        private decimal getProzentProduktfoerderung(decimal sparleistung, decimal gesamtfoerderung)
        {
            if (sparleistung == 0)
            {
                return 0;
            }
            else
            {
                return gesamtfoerderung / sparleistung;
            }
        }

        /// <summary>
        /// Builds one Leistungsphase row per year from the pension start year to the pension end
        /// year inclusive, starting from the gross pension derived from the capital value.
        /// </summary>
        private void berechneLeistungsPhase(DateTimeJN unisexEnddatum)
        {
            decimal kapitalWert = this.getMyOutputVersorgung().getKapitalwerte().getKapitalwertRentenBeginnJahr();

            decimal bruttoRenteRentenbeginnJahr = this.getBruttoRenteImRentenBeginnJahr(kapitalWert, unisexEnddatum);

            // Cleared first so that a recomputation does not append rows to old ones.
            this.getMyOutputVersorgung().getLeistungsphase().clear();

            // The supported share is computed once and passed to every year's taxable-pension
            // call.
            this.getMyOutputVersorgung().setGefoerderterAnteilKapitalwertRentenBeginnjahr(this.getGefoerderterAnteilKapitalwertRentenBeginnjahr(kapitalWert));

            for (int jahr = this.getMyPersonendaten().getRentenbeginnDatum().getYear(); jahr <= this.getMyPersonendaten().getRentenEndDatum().getYear(); jahr++)
            {
                decimal bruttoRenteJahrI = this.getBruttoRenteJahrI(jahr, bruttoRenteRentenbeginnJahr);

                int jahrZuordnungSozialversich;

                // In the start year of a pension that runs beyond it, social-insurance liability
                // is looked up for the following year. Example: start 2040, end 2060 gives 2041
                // for year 2040. A single-year pension uses its own year.
                if (jahr == this.getMyPersonendaten().getRentenbeginnDatum().getYear() && this.getMyPersonendaten().getRentenEndDatum().getYear() > this.getMyPersonendaten().getRentenbeginnDatum().getYear())
                {
                    jahrZuordnungSozialversich = jahr + 1;
                }
                else
                {
                    jahrZuordnungSozialversich = jahr;
                }

                decimal sozialversicherungPflichtigeRenteJahrI = this.getSozialversicherungPflichtigeRenteJahrI(jahrZuordnungSozialversich, bruttoRenteJahrI);
                // The burden itself is computed with the actual year, while liability used the
                // year chosen above.
                decimal sozialversicherungsbelastungJahrI = this.getSozialversicherungsbelastungJahrI(jahr, sozialversicherungPflichtigeRenteJahrI);

                decimal steuerpflichtigeRenteJahrI = this.getSteuerpflichtigeRenteJahrI(jahr, bruttoRenteJahrI, this.getMyOutputVersorgung().getGefoerderterAnteilKapitalwertRentenBeginnjahr(), unisexEnddatum, sozialversicherungsbelastungJahrI);

                decimal steuerbelastungJahrI = this.getSteuerbelastungImAlterJahrI(steuerpflichtigeRenteJahrI);

                // Combined deduction rate stays 0 when the gross pension is 0 or negative.
                // Example: (1,500 tax + 800 SI) / 10,000 = 0.23.
                decimal prozAbzugSteern = 0;

                if (0 < bruttoRenteJahrI)
                {
                    prozAbzugSteern = (steuerbelastungJahrI + sozialversicherungsbelastungJahrI) / bruttoRenteJahrI;

                }

                decimal nettoRenteJahrI = this.getNettoRente(bruttoRenteJahrI, steuerbelastungJahrI, sozialversicherungsbelastungJahrI);

                // barwertNettorenteJahrI = nettoRenteJahrI/inflation^(jahr-beitragsbeginn)
                decimal barwertNettorenteJahrI = this.getBarWertNettorente(jahr, nettoRenteJahrI);

                // Both values come from hooks that return 0 unless a subclass overrides them.
                decimal sparleistungImAlter = this.getSparleistungImAlterJahrI(jahr);

                decimal gesamteBeitragsentlastungImAlter = this.getGesamteBeitragsentlastungImAlterJahrI(bruttoRenteJahrI, sparleistungImAlter, jahr);

                // The delta of Versorgungsbezuege is looked up for the same year, and the last two
                // row values are passed as 0.
                Leistungsphase tmpLeistungsphase = new Leistungsphase(jahr,
                    bruttoRenteJahrI,
                    steuerbelastungJahrI,
                    sozialversicherungsbelastungJahrI,
                    prozAbzugSteern,
                    nettoRenteJahrI,
                    ListHelper.getJahresWertBetragDatum(this.getMyPersonendaten().getDeltaVersorgungsbezuege(), jahr),
                    barwertNettorenteJahrI,
                    gesamteBeitragsentlastungImAlter,
                    sparleistungImAlter,
                    0,
                    0);
                this.getMyOutputVersorgung().getLeistungsphase().add(tmpLeistungsphase);
            }
        }

        /// <summary>
        /// Default hook: no contribution relief in old age.
        /// </summary>
        protected virtual decimal getGesamteBeitragsentlastungImAlterJahrI(decimal bruttoRenteJahrI, decimal sparleistungImAlter, int jahr)
        {
            return 0;
        }

        /// <summary>
        /// Default hook: no savings during the payout phase.
        /// </summary>
        protected virtual decimal getSparleistungImAlterJahrI(int jahr)
        {
            return 0;
        }

        /// <summary>
        /// Default hook: no supported share of the capital value, passed on to the taxable-pension
        /// calculation.
        /// </summary>
        protected virtual decimal getGefoerderterAnteilKapitalwertRentenBeginnjahr(decimal kapitalwertRentenBeginnjahr)
        {
            return 0;
        }

        private decimal getNettoRente(decimal bruttoRenteJahrI, decimal steuerBelastungJahrI, decimal sozialversicherungJahrI)
        {
            return bruttoRenteJahrI - steuerBelastungJahrI - sozialversicherungJahrI;
        }

        private decimal getBarWertNettorente(int jahr, decimal nettoRenteJahrI)
        {
            // Discounts to the contribution-start year through double, because Math.Pow has no
            // decimal overload. Example: inflation 0.02 over 30 years gives 1.02^30 ≈ 1.811, so
            // 9,000 net becomes ≈ 4,969 after rounding.
            decimal inflation = 1 + this.getInput().getInflation();
            int diffAnsparendeRentenbezug = jahr - this.getInput().getPersonendaten(this.getVipa()).getBeitragsbeginn().getYear();

            decimal inflationHochDiff = (decimal)Math.Pow((double)inflation, diffAnsparendeRentenbezug);

            return MathUtilsJN.roundDefault(nettoRenteJahrI / inflationHochDiff);
        }

        /// <summary>
        /// Gross pension in the start year: 0 without capital and without a known pension, a known
        /// pension capped at the capital, or an annuity computed from the capital.
        /// </summary>
        protected virtual decimal getBruttoRenteImRentenBeginnJahr(decimal kapitalWert, DateTimeJN unisexEndDatum)
        {
            if (0 == kapitalWert && 0 == this.getMyPersonendaten().getBruttorenteBekanntRentenbeginnjahr())
            {
                return 0;
            }
            else if (this.getMyPersonendaten().isBruttorenteIstBekannt())
            {
                if (this.getInput().isMindestauszahlungKapitalwert())
                {
                    // Years of payout are end year − start year, at least 1, which also prevents
                    // division by zero when both fall in the same year.
                    decimal jahreVerrentung = Math.Max(this.getMyPersonendaten().getRentenEndDatum().getYear() - this.getMyPersonendaten().getRentenbeginnDatum().getYear(), 1);
                    decimal bruttorenteVollverrentung = MathUtilsJN.roundDefault(kapitalWert / jahreVerrentung);
                    // Example: capital 120,000 over 19 years gives 6,315.79; with a known 5,000
                    // the result is min(120,000, max(5,000, 6,315.79)) = 6,315.79.
                    return Math.Min(kapitalWert, Math.Max(this.getMyPersonendaten().getBruttorenteBekanntRentenbeginnjahr(), bruttorenteVollverrentung));
                }
                else
                {
                    return Math.Min(kapitalWert, this.getMyPersonendaten().getBruttorenteBekanntRentenbeginnjahr());
                }
            }
            else
            {
                // Annuitizes the capital with the payout interest rate, pension increase, payment
                // mode and intra-year settings; the end date is passed one year later.
                return FinancialRechner.getVerrentungEinesKapitalwertsBeginnJahr(this.getMyPersonendaten().getRentenbeginnDatum(), this.getMyPersonendaten().getRentenEndDatum().addYears(1), kapitalWert, this.getInput().getZinsLeistungsphase(), this.getMyPersonendaten().getRentensteigerung(),
                    true, unisexEndDatum, this.getInput().isBerechnungNachschuessig(), this.getInput().getPersonendaten(this.getVipa()).getZahlungsweise(),
                    this.getInput().isBerechnungUnterjaehrig(), this.getInput().getUnterjaehrigeVerzinsungsart());
            }
        }

        protected virtual decimal getBruttoRenteJahrI(int jahr, decimal bruttoRenteRentenbeginnJahr)
        {
            decimal bruttoRenteProJahrI;
            // The start-year pension is grown from the pension start to 1 January of the year,
            // using the increase rate and the increase-free years.
            bruttoRenteProJahrI = FinancialRechner.getDynamisierungAnfangszahlung(this.getMyPersonendaten().getRentenbeginnDatum(), new DateTimeJN(jahr, 1, 1), bruttoRenteRentenbeginnJahr,
                    this.getMyPersonendaten().getRentensteigerung(), this.getMyPersonendaten().getRentensteigerungsFreieJahre());
            return bruttoRenteProJahrI;
        }

        private decimal getSteuerbelastungImAlterJahrI(decimal steuerpflichtigeRenteJahrI)
        {
            // Tax = taxable pension × total marginal rate in old age, rounded. Example: 8,000 ×
            // 0.3 = 2,400.
            return MathUtilsJN.roundDefault(steuerpflichtigeRenteJahrI * this.getInput().getGrenzsteuersatzGesamtImAlter());
        }

        /// <summary>
        /// Returns a nonzero amount only when the person is not HAUPTBERUFLICH_EV, the year's GKV
        /// status is voluntary, and the input asks for the pension to be counted; in that case the
        /// full gross pension is returned.
        /// </summary>
        protected virtual decimal getSozialversicherungPflichtigeRenteJahrI(int jahr, decimal bruttoRenteJahrI)
        {
            if (Krankenversicherung.HAUPTBERUFLICH_EV == this.getMyPersonendaten().getStatusKrankenversicherung())
            {
                return 0;
            }

            if (VersicherungsstatusGKVPV.FREIWILLIG_VERSICHERT == this.getStatusGesetzlicheKrankenversicherungJahrI(jahr))
            {
                if (this.getInput().isBeruecksichtigungRenteBeiFreiwilligKrankenversichert())
                {
                    return bruttoRenteJahrI;
                }
                else
                {
                    return 0;
                }
            }

            return 0;
        }

        /// <summary>
        /// The first list entry for the year wins, and a year without an entry counts as
        /// voluntarily insured.
        /// </summary>
        private VersicherungsstatusGKVPV getStatusGesetzlicheKrankenversicherungJahrI(int jahr)
        {
            foreach (StatusGKV statusGKV in this.getMyPersonendaten().getStatusGesetzlicheKrankenversicherungList())
            {
                if (statusGKV.getJahr() == jahr)
                {
                    return statusGKV.getStatusGesetzlicheKrankenversicherung();
                }
            }

            return VersicherungsstatusGKVPV.FREIWILLIG_VERSICHERT;
        }

        protected virtual decimal getSozialversicherungsbelastungJahrI(int jahr, decimal sozialversicherungPflichtigeRente)
        {
            // Burden = liable pension × reduced full health and care rate, rounded.
            return MathUtilsJN.roundDefault(sozialversicherungPflichtigeRente * this.getMyPersonendaten().getVollerSatzKrankenPflegeversicherung_Ermaessigt());
        }

        /// <summary>
        /// Months with savings in a year: 12 for ALLE_VOLLJAHRE; otherwise 12 only if the year's
        /// anniversary date plus 12 months lies before the pension start.
        /// </summary>
        public int getAnzahlMonateMitSparleistungJahrI(int jahr)
        {
            if (SetzungAnsparjahre.ALLE_VOLLJAHRE == this.getInput().getSetzungAnsparjahre())
            {
                return 12;
            }
            else
            {
                DateTimeJN jahreswechselTag = DateTimeJN.newValidatedDateTime(jahr,
                       this.getInput().getPersonendaten(this.getVipa()).getStartdatumAnsparphaseEndjahr().getMonth(),
                       this.getInput().getPersonendaten(this.getVipa()).getStartdatumAnsparphaseEndjahr().getDay());
                // Example: anniversary on 1 March and pension start 2031-07-01. Year 2030 gives
                // 2031-03-01, which is earlier, so 12; year 2031 gives 2032-03-01, so the
                // configured end-year months are used.
                if (jahreswechselTag.addMonths(12).compareDate(this.getInput().getPersonendaten(this.getVipa()).getRentenbeginnDatum()) < 0)
                {
                    return 12;
                }
                else
                {
                    return this.getInput().getPersonendaten(this.getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr();
                }
            }
        }

        protected decimal getGesamtFoerderung(decimal sparleistung, decimal nettobeitrag)
        {
            // Total support = savings − net contribution, never below 0.
            return Math.Max(sparleistung - nettobeitrag, 0);
        }

        protected decimal getNettobeitragVorSteuerersparnis(decimal sparleistung, decimal sonstigeFoerderung)
        {
            // Not clamped, so other support larger than the savings yields a negative amount.
            return sparleistung - sonstigeFoerderung;
        }

        protected decimal getNettobeitrag(decimal sparleistungJahrI, decimal foerderungJahrI)
        {
            return Math.Max(sparleistungJahrI - foerderungJahrI, 0);
        }

        protected virtual decimal getSteuerErsparnisJahrI(int jahr, decimal sparleistungAbzugsgfaehigJahr)
        {
            // Tax saving = deductible savings × total marginal rate today, rounded. Example: 2,000
            // × 0.42 = 840.
            return MathUtilsJN.roundDefault(sparleistungAbzugsgfaehigJahr * this.getInput().getGrenzsteuersatzGesamtHeute());
        }

        protected decimal getGeamtFoerderungJahrI(decimal steuerersparnisJahrI, decimal sonstigeFoerderungJahrI)
        {
            // Sum of tax saving and other support, at least 0.
            return Math.Max(0, steuerersparnisJahrI + sonstigeFoerderungJahrI);

        }

        /// <summary>
        /// Support quota capped at 1, and 0 when the savings are 0. Example: 600 / 2,400 = 0.25;
        /// 3,000 / 2,400 gives 1.
        /// </summary>
        protected decimal getFoerderQuoteJahrI(decimal foerderungJahrI, decimal sparleistungJahrI)
        {
            if (sparleistungJahrI != 0)
            {
                return Math.Min(1, foerderungJahrI / sparleistungJahrI);
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// A given per-year list always wins; otherwise the Betrag counts only within the
        /// contribution duration.
        /// </summary>
        protected virtual decimal getSparleistungJahrI(int jahr, Betrag sparleistung, decimal zahlungsfaktorRelevantJahrIUnmittelbarFoerderfaehiger)
        {
            if (this.getMyPersonendaten().isSparleistungFuerAlleJahreGegeben())
            {
                return ListHelper.getJahresWertBetragDatum(this.getMyPersonendaten().getSparleistungAlleJahre(), jahr);
            }
            else
            {
                // Initialize:
                decimal sparleistungJahrI = 0;
                // Contribution years run from start to start + duration − 1. Example: start 2020
                // with duration 10 covers 2020 to 2029, and 2030 returns 0.
                if (jahr <= this.getInput().getPersonendaten(this.getVipa()).getBeitragsbeginn().getYear() + this.getInput().getPersonendaten(this.getVipa()).getBeitragszahlungsDauer() - 1)
                {
                    sparleistungJahrI = sparleistung.getBetragJahrI(jahr);
                }
                return sparleistungJahrI;
            }
        }

        /// <summary>
        /// Same inflation discounting to the contribution-start year as for net pensions, so both
        /// totals in the efficiency ratio share one base year.
        /// </summary>
        protected decimal getBarWertNettobeitrag(int jahr, decimal nettobeitrag)
        {
            decimal inflation = 1 + this.getInput().getInflation();
            int diffAnsparendeRentenbezug = jahr - this.getInput().getPersonendaten(this.getVipa()).getBeitragsbeginn().getYear();
            decimal inflationHochDiff = (decimal)Math.Pow((double)inflation, diffAnsparendeRentenbezug);
            return MathUtilsJN.roundDefault(nettobeitrag / inflationHochDiff);
        }

        private void berechneSummen()
        {
            // Totals are built from the savings-phase rows, so the subclass savings phase must
            // have run first.
            this.getMyOutputVersorgung().setAnsparphasesummen(new AnsparphaseSummen(this.getMyOutputVersorgung().getAnsparphase(), this.getInput(), this.getOutput()));
        }
    }
}
