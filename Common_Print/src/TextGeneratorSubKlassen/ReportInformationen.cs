/*
 * Fills a text template's placeholders for one customer. PrintData stores the customer from the
 * report basis in the kunde field, then writes dates, hides or keeps marker-bounded blocks and
 * sets assumption values. One Renditen object feeds four private helpers that write rates, running
 * costs, acquisition costs and distribution years per product group and variant. Marginal tax
 * rates come from a tax calculation for each year from the calculation year until the year before
 * the main person's death year, and pension figures come from a GRV calculation per person. Code
 * reading the field relies on PrintData having set it first.
 */
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Print.TextGenerators;
using Common_Base.Config;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.GRV.Input;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Adapter.GRV;
using Common_Core.UserConfig;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;

namespace Common_Print.TextGeneratorSubKlassen
{
    /// <summary>
    /// Klasse die die verschiedenen Bestandteile des Reports befüllt. z.B. das Deckblatt
    /// Könnte natürlich noch feiner unterteilt werden, aber das brauchen wir nicht...
    /// </summary>
    public sealed class ReportInformationen
    {
        /// <summary>
        /// Holds the customer of the most recent PrintData call. It stays null until the first call
        /// and is replaced on every later one, so a reused instance reports on whichever customer
        /// was passed last. SetAnnahmenGesetzlicheRente reads it both through getKunde and
        /// directly.
        /// </summary>
        private Kunde kunde;

        /// <summary>
        /// Plain accessor for the field; calling it before PrintData has run returns null.
        /// </summary>
        private Kunde getKunde()
        {
            return kunde;
        }

        /// <summary>
        /// Entry point for the whole report section. The assignment of the field must stay first,
        /// because later steps that use getKunde, and SetAnnahmenGesetzlicheRente, depend on it.
        /// The other steps are independent writes into the template, except in the tax section,
        /// where the raw current-year marginal rate must be used for the capital payout rate before
        /// it is overwritten by the combined current rate.
        /// </summary>
        public void PrintData(TXTextGenReportBasis textGenReportBasis)
        {
            kunde = textGenReportBasis.getKunde();

            // The two flags decide the visibility of the GRV blocks further down; each is set only
            // when the person has a statutory old-age pension and that person's first GRV entry
            // reports isBerechnet as true.
            bool hasGRVVI = false;
            bool hasGRVPA = false;
            // Read once here and reused by SetRenditen and by the two cost helpers and the
            // distribution helper, so all of them describe the same parameter set.
            var renditen = getKunde().getBerechnungsparameter().getRenditen();
            // The && short-circuits, so get(0) on the main person's GRV list is only reached when
            // hatGesetzlicheAltersrente is true; otherwise hasGRVVI stays false.
            if (getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.VP)
                && getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GRV, VIPA.VP).get(0).isBerechnet())
            {
                // A main person whose first GRV entry is not calculated leaves the flag false even
                // with a pension present, which hides that person's annex block below.
                hasGRVVI = true;
            }
            // The partner check additionally requires isVerheiratet, evaluated first, so for a
            // single customer the partner's pension data is never read.
            if (getKunde().isVerheiratet() && getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.PA)
                && getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GRV, VIPA.PA).get(0).isBerechnet())
            {
                // Mirrors the main-person check for the partner, reading the partner's GRV list
                // only after marriage and pension were both confirmed.
                hasGRVPA = true;
            }


            // Both date placeholders come from the application context's calculation date, not
            // from the consultation date written further down.
            textGenReportBasis.setTxCTextIfExists("<varAktuellesJahr>", AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString());
            textGenReportBasis.setTxCTextIfExists("<varDatum>", AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString());
            // (char)12 is the form-feed control character; concatenating it with an empty string
            // turns the char into a one-character string for the placeholder.
            textGenReportBasis.setTxCTextIfExists("<varSeitenumbruch>", (char)12 + "");

            // Starts with the older legal-status date and switches to the newer one only when
            // compareDate of the calculation date against the newer date returns zero or a
            // positive value; otherwise the older date is printed.
            DateTimeJN dtRechtsstand = ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstand();
            if (AppContextProvider.getApplicationContext().getBerechnungsdatum().compareDate(ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstandNeu()) >= 0)
            {
                // The newer date replaces the default only inside this branch; its getter is
                // called again here rather than reusing the value from the comparison.
                dtRechtsstand = ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstandNeu();
            }
            // Printed with toShortDateString, the same short form used for the calculation date
            // and the consultation date.
            textGenReportBasis.setTxCTextIfExists("<varDatumRechtsstand>", dtRechtsstand.toShortDateString());

            // Consultation date from the customer's scenario, which can differ from the
            // calculation date used for the placeholders above.
            textGenReportBasis.setTxCTextIfExists("<varBerDat>", getKunde().getSzenario().getBeratungsDatum().toShortDateString());

            // The third argument is the hide condition. The shared GRV block disappears only when
            // neither person has a calculated statutory pension; for a married couple where only
            // the partner has one, it stays visible together with the partner annex while the main
            // person's annex on the next line is hidden.
            textGenReportBasis.hideTxCTextConditional("<varGRVStart>", "<varGRVEnde>", !hasGRVVI && !hasGRVPA);
            textGenReportBasis.hideTxCTextConditional("<varGRVAnnVIStart>", "<varGRVAnnVIEnde>", !hasGRVVI);
            // The partner annex follows hasGRVPA alone, which is already false for a single
            // customer because of the marriage check above.
            textGenReportBasis.hideTxCTextConditional("<varGRVAnnPAStart>", "<varGRVAnnPAEnde>", !hasGRVPA);

            // For a single customer only the main person's flag counts; the married branch
            // recomputes it as an OR over both persons, so a changed life expectancy for either
            // spouse is enough.
            bool lebenserwartungGeaendert = getKunde().getInteressent().getGrunddaten().isLebenserwartungGeaendert();
            if (getKunde().isVerheiratet())
            {
                lebenserwartungGeaendert = getKunde().getInteressent().getGrunddaten().isLebenserwartungGeaendert() ||
                    getKunde().getEhegatte().getGrunddaten().isLebenserwartungGeaendert();
            }
            // The default-life-expectancy block is hidden as soon as the flag is true, so it is
            // shown only when nobody's life expectancy was changed.
            textGenReportBasis.hideTxCTextConditional("<varLebenserwartungDefaultJaStart>", "<varLebenserwartungDefaultJaEnde>", lebenserwartungGeaendert);

            // The stored increase is multiplied by 12 before euro formatting, so a stored 100
            // enters the formatter as 1200. Both values come from the user's presets for new
            // customers, not from this customer's data.
            textGenReportBasis.setTxCTextIfExists("<varSteigerungGRVWest>", FormatJN.EUROWert(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest() * 12m));
            textGenReportBasis.setTxCTextIfExists("<varSteigeruzngGRVOst>", FormatJN.EUROWert(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst() * 12m));

            // Writes the return and interest placeholders from the Renditen object read above; it
            // does not read the customer field.
            SetRenditen(renditen, textGenReportBasis);

            // Each variant label is written only when EnumTextPairProvider returns a pair for it;
            // for a null result this method writes nothing to that placeholder. The provider is
            // asked twice per variant, once for the check and once for the text.
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.V1) != null)
            {
                // The variant number in the placeholder name equals the enum member used for the
                // lookup, here V1, and the same holds for the five blocks below.
                textGenReportBasis.setTxCTextIfExists("<varBezeichnungProduktVariante1>", EnumTextPairProvider.getEnumTextPair(ProduktVariante.V1).getText());
            }
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.V2) != null)
            {
                textGenReportBasis.setTxCTextIfExists("<varBezeichnungProduktVariante2>", EnumTextPairProvider.getEnumTextPair(ProduktVariante.V2).getText());
            }
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.V3) != null)
            {
                textGenReportBasis.setTxCTextIfExists("<varBezeichnungProduktVariante3>", EnumTextPairProvider.getEnumTextPair(ProduktVariante.V3).getText());
            }
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.V4) != null)
            {
                textGenReportBasis.setTxCTextIfExists("<varBezeichnungProduktVariante4>", EnumTextPairProvider.getEnumTextPair(ProduktVariante.V4).getText());
            }
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.V5) != null)
            {
                textGenReportBasis.setTxCTextIfExists("<varBezeichnungProduktVariante5>", EnumTextPairProvider.getEnumTextPair(ProduktVariante.V5).getText());
            }
            // V6 is the last label; the six labels correspond to the six variants per product
            // group that the Renditen helpers write.
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.V6) != null)
            {
                textGenReportBasis.setTxCTextIfExists("<varBezeichnungProduktVariante6>", EnumTextPairProvider.getEnumTextPair(ProduktVariante.V6).getText());
            }

            // The hide condition is the constant false here, so this call keeps the block
            // regardless of customer data.
            textGenReportBasis.hideTxCTextConditional("<varBAVSozversicherungsfreiJaStart>", "<varBAVSozversicherungsfreiJaEnde>", false);

            // Verwaltungskosten
            SetVerwaltungskosten(renditen, textGenReportBasis);

            //Abschlusskosten
            SetAbschlusskosten(renditen, textGenReportBasis);

            //Verteiljahre
            SetVerteiljahre(renditen, textGenReportBasis);

            // Social-insurance key parameters are looked up for the calculation year. The
            // contribution rate goes to the percent formatter unscaled, while both contribution
            // ceilings are multiplied by 12 before euro formatting, so 7000 enters the formatter
            // as 84000.
            IKernparameterSV kernparameterSV = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            textGenReportBasis.setTxCTextIfExists("<varBeitragGRV>", FormatJN.ProzentWert(kernparameterSV.getBeitragssatzRV()));
            textGenReportBasis.setTxCTextIfExists("<varBBGGRVWest>", FormatJN.EUROWert(kernparameterSV.getBBGGRV_West() * 12m));
            textGenReportBasis.setTxCTextIfExists("<varBBGGRVOst>", FormatJN.EUROWert(kernparameterSV.getBBGGRV_Ost() * 12m));


            // Grenzsteuersätze, berechnen durch Steuer verweben...
            decimal grenzsteuersatzHeute = -1;
            // Starting values matter when the loop never reaches the calculation year: the
            // withholding rate then stays 0, the current marginal rate keeps the -1 from its
            // declaration, the list stays empty, and all three are passed on to SteuerUtil as they
            // are.
            decimal abgeltungsteuersatz = 0;
            IListJN<BetragDatum> grenzsteuersaetze = new ListJN<BetragDatum>();
            // Runs from the calculation year up to, but not including, the year of the main
            // person's death date. Example: calculation year Y, pension start Y+20 and death year
            // Y+45 give 45 iterations; the first captures the current rates and the last 25, Y+20
            // to Y+44, add their marginal rates to the list. If the death year is not after Y, no
            // iteration runs.
            for (int year = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
                year < kunde.getGrunddatenOutputs().getTodesDatum(VIPA.VP).getYear(); year++)
            {
                // Each year gets its own tax input and service built from the customer and that
                // year; nothing is carried over between iterations.
                IInputSteuer gmSteuerInput = new InputSteuer(kunde, year);
                SteuerService gmSteuerService = new SteuerService(gmSteuerInput);
                // Only the first iteration matches the calculation year, so the withholding rate
                // and the current marginal rate both come from that year's output.
                if (year == AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                {
                    // Both current-year rates are read from the same output object of this
                    // iteration.
                    abgeltungsteuersatz = gmSteuerService.getOutput().getAbgeltungsteuersatz();
                    grenzsteuersatzHeute = gmSteuerService.getOutput().getGrenzsteuersatz();
                }
                // Years from the pension start year on go into the list as rate and year pairs, in
                // ascending order because the loop counts upward; years before the pension start
                // are calculated but add nothing to the list.
                if (year >= kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear())
                    grenzsteuersaetze.add(new BetragDatum(gmSteuerService.getOutput().getGrenzsteuersatz(), year));
            }

            // This must run before the next line, which overwrites grenzsteuersatzHeute with the
            // combined current rate; the capital payout rate is derived from the raw marginal rate
            // of the calculation year.
            decimal grenzsteuersatzKapitalauszahlung = SteuerUtil.getGrenzsteuersatzKapitalauszahlung(getKunde(), grenzsteuersatzHeute);
            grenzsteuersatzHeute = SteuerUtil.getGrenzsteuersatzGesamtHeute(getKunde(), grenzsteuersatzHeute);
            // The rate in old age is derived from the whole list of yearly rates gathered in the
            // loop, which is empty when the pension start year lies at or beyond the death year.
            decimal grenzsteuersatzImAlter = SteuerUtil.getGrenzsteuersatzGesamtImAlter(getKunde(), grenzsteuersaetze);

            // grenzsteuersatzHeute now holds the combined value returned by SteuerUtil, not the
            // raw rate from the loop.
            textGenReportBasis.setTxCTextIfExists("<varGrenzsteuersatzGesamtHeute>", FormatJN.ProzentWert(grenzsteuersatzHeute));
            textGenReportBasis.setTxCTextIfExists("<varGrenzsteuersatzGesamtImAlter>", FormatJN.ProzentWert(grenzsteuersatzImAlter));
            // The withholding tax rate printed here is taken unchanged from the calculation year's
            // tax output, without passing through SteuerUtil.
            textGenReportBasis.setTxCTextIfExists("<varAbschlagsteuersatzGesamt>", FormatJN.ProzentWert(abgeltungsteuersatz));

            // Tax key parameters are built for the main person's pension start year, not the
            // calculation year. The basic allowance is requested with the scenario's inflation
            // rate cast to double.
            KernparameterSTUtil kernparameterST = new KernparameterSTUtil(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear());
            textGenReportBasis.setTxCTextIfExists("<varGrundfreibetragRentenphase>", FormatJN.EUROWert(kernparameterST.getGrundfreibetrag((double)getKunde().getSzenario().getRentenbedarf().getInflation())));
            // The capital payout rate computed earlier from the raw current marginal rate is
            // written only here.
            textGenReportBasis.setTxCTextIfExists("<varGrenzsteuersatzKapitalauszahlung>", FormatJN.ProzentWert(grenzsteuersatzKapitalauszahlung));

            // The private health and care insurance increase until retirement is always printed.
            textGenReportBasis.setTxCTextIfExists("<varSteigerungPKVbisRentenbeginn_{VI}>", FormatJN.ProzentWert(getKunde().getInteressent().getSozialversicherungsdaten().getSteigerungPrivateKrankenPflegeVersicherung()));
            // After retirement the call chooses between the same rate and 0 formatted as a
            // percentage, depending on the person's setting for considering the increase in old
            // age.
            textGenReportBasis.setTxCTextConditional("<varSteigerungPKVabRentenbeginn_{VI}>", getKunde().getInteressent().getSozialversicherungsdaten().isBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter(), FormatJN.ProzentWert(getKunde().getInteressent().getSozialversicherungsdaten().getSteigerungPrivateKrankenPflegeVersicherung()), FormatJN.ProzentWert(0));

            // The wage-tax block is hidden when the main person is not liable to wage tax; the
            // next line hides the class IV block for every tax class other than IV.
            textGenReportBasis.hideTxCTextConditional("<varVIIstLohnsteuerpflichtigStart>", "<varVIIstLohnsteuerpflichtigEnde>", !getKunde().getInteressent().isLohnsteuerpflichtig());
            textGenReportBasis.hideTxCTextConditional("<varSTKLIstVierStart>", "<varSTKLIstVierEnde>", getKunde().getInteressent().getLohnsteuerklasse() != Lohnsteuerklasse.IV);
            // The tax class is shown through its text pair label from the same
            // EnumTextPairProvider used for the product variant names.
            textGenReportBasis.setTxCTextIfExists("<varSTKL_{VI}>", EnumTextPairProvider.getEnumTextPair(getKunde().getInteressent().getLohnsteuerklasse()).getText());
            // Printed with three decimals and the current culture's separators; for example 0.9876
            // becomes 0.988.
            textGenReportBasis.setTxCTextIfExists("<varFaktorF>", getKunde().getFaktorF().ToString("N3"));
            // Annual allowance and addition amounts are divided by 12 for a monthly figure, so
            // 1200 prints as 100.
            textGenReportBasis.setTxCTextIfExists("<varLZZFREIB_{VI}>", FormatJN.EUROWertLong(getKunde().getInteressent().getLohnsteuerfreibetrag() / 12m));
            textGenReportBasis.setTxCTextIfExists("<varLZZHINZU_{VI}>", FormatJN.EUROWertLong(getKunde().getInteressent().getLohnsteuerhinzurechnungsbetrag() / 12m));
            // Sum of child allowances with one decimal, so 1.5 stays 1.5 and 2 becomes 2.0.
            textGenReportBasis.setTxCTextIfExists("<varZKF_{VI}>", getKunde().getSummeKinderFreibetraege(VIPA.VP).ToString("N1"));

            // Partner placeholders are filled only for a married customer. For a single customer
            // the else branch hides the partner's tax block, and the partner's other placeholders
            // receive no value from this method.
            if (getKunde().isVerheiratet())
            {
                // The partner's tax block is hidden when the spouse is not liable to wage tax,
                // mirroring the main person's line above; there is no partner tax class IV block
                // in this method.
                textGenReportBasis.hideTxCTextConditional("<varPAIstLohnsteuerpflichtigStart>", "<varPAIstLohnsteuerpflichtigEnde>", !getKunde().getEhegatte().isLohnsteuerpflichtig());
                textGenReportBasis.setTxCTextIfExists("<varSTKL_{PA}>", EnumTextPairProvider.getEnumTextPair(getKunde().getEhegatte().getLohnsteuerklasse()).getText());
                // Partner amounts are divided by 12 in the same way as the main person's.
                textGenReportBasis.setTxCTextIfExists("<varLZZFREIB_{PA}>", FormatJN.EUROWertLong(getKunde().getEhegatte().getLohnsteuerfreibetrag() / 12m));
                textGenReportBasis.setTxCTextIfExists("<varLZZHINZU_{PA}>", FormatJN.EUROWertLong(getKunde().getEhegatte().getLohnsteuerhinzurechnungsbetrag() / 12m));
                // Child allowances are summed separately for the partner through VIPA.PA.
                textGenReportBasis.setTxCTextIfExists("<varZKF_{PA}>", getKunde().getSummeKinderFreibetraege(VIPA.PA).ToString("N1"));
            }
            else
            {
                // Hidden unconditionally for an unmarried customer, so the template shows no
                // partner tax section.
                textGenReportBasis.hideTxCTextConditional("<varPAIstLohnsteuerpflichtigStart>", "<varPAIstLohnsteuerpflichtigEnde>", true);
            }

            // Statutory pension assumptions run for the main person always and for the partner
            // only when married, matching the partner handling above.
            SetAnnahmenGesetzlicheRente(textGenReportBasis, VIPA.VP);
            if (getKunde().isVerheiratet())
            {
                SetAnnahmenGesetzlicheRente(textGenReportBasis, VIPA.PA);
            }
        }

        /// <summary>
        /// Writes the statutory pension assumption placeholders for one person, identified by a
        /// suffix appended to every placeholder name. The per-person block is hidden when the
        /// person has no statutory old-age pension; otherwise the block for the chosen input method
        /// is kept and the contribution years and earnings points from a fresh GRV calculation are
        /// written. Unlike the flags in PrintData, this check does not look at isBerechnet, so the
        /// per-person block can be shown while the annex block stays hidden.
        /// </summary>
        private void SetAnnahmenGesetzlicheRente(TXTextGenReportBasis txTextGenReportBasis, VIPA vipa)
        {
            // Any value other than PA keeps the main person's suffix, so VIPA.VP yields names such
            // as varGRVStart_{VI} and VIPA.PA yields varGRVStart_{PA}.
            string s = "_{VI}";
            if (vipa == VIPA.PA)
            {
                s = "_{PA}";
            }

            bool hasGrv = getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(vipa);
            // Without a statutory old-age pension the whole per-person block is hidden and nothing
            // else in this method runs.
            txTextGenReportBasis.hideTxCTextConditional("<varGRVStart" + s + ">", "<varGRVEnde" + s + ">", !hasGrv);

            if (hasGrv)
            {
                // Only the first GRV entry is used, and the explicit cast throws an
                // InvalidCastException if that entry is of another type.
                GesetzlicheRente grv = (GesetzlicheRente)getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GRV, vipa).get(0);

                // Each of the three blocks is hidden unless the person's input method equals its
                // own value, so at most one of them remains visible; if the method has another
                // value, all three are hidden.
                txTextGenReportBasis.hideTxCTextConditional("<varStartVorgabeGesetzlicheRenteBerechnung" + s + ">", "<varEndeVorgabeGesetzlicheRenteBerechnung" + s + ">",
                    grv.getVorgabeGesetzlicheRente() != VorgabeGesetzlicheRente.BERECHNUNG);
                txTextGenReportBasis.hideTxCTextConditional("<varStartVorgabeGesetzlicheRenteRenteninformation" + s + ">", "<varEndeVorgabeGesetzlicheRenteRenteninformation" + s + ">",
                    grv.getVorgabeGesetzlicheRente() != VorgabeGesetzlicheRente.RENTENINFORMATION);
                txTextGenReportBasis.hideTxCTextConditional("<varStartVorgabeGesetzlicheRenteIndividuell" + s + ">", "<varEndeVorgabeGesetzlicheRenteIndividuell" + s + ">",
                    grv.getVorgabeGesetzlicheRente() != VorgabeGesetzlicheRente.INDIVIDUELL);

                // School and university years after age 17 come from the person's basic data and
                // are printed with the default ToString.
                txTextGenReportBasis.setTxCTextIfExists("<varSchulHochschulJahreNach17Lebensjahr" + s + ">", getKunde().getPerson(vipa).getGrunddaten().getAnzahlSchulHochschuljahreUeber17().ToString());

                // A new GRV input is built from the shared customer and this person, and a new
                // GRVService computes the output whose four figures follow.
                IInputGRV inputGRV = new InputGRV(kunde, vipa);
                ZaldeNor.GRV.Output.IOutputGRV grvOutput = new GRVService(inputGRV).getOutputGRV();
                // Past and total contribution years and the earnings points for past and all years
                // are read from the same output object, so they belong to one calculation.
                txTextGenReportBasis.setTxCTextIfExists("<varVergangeneBeitragsjahre" + s + ">", grvOutput.getVergangeneBeitragsjahre().ToString());
                // Earnings points use four fixed decimals, so 12.345678 becomes 12.3457; the year
                // counts are printed with the default ToString.
                txTextGenReportBasis.setTxCTextIfExists("<varEntgeltpunkteVergangeneJahre" + s + ">", grvOutput.getEntgeltpunkteVergangeneJahre().ToString("F4"));
                txTextGenReportBasis.setTxCTextIfExists("<varGesamteBeitragsjahre" + s + ">", grvOutput.getGesamteBeitragsjahre().ToString());
                txTextGenReportBasis.setTxCTextIfExists("<varEntgeltpunkteGesamteJahre" + s + ">", grvOutput.getEntgeltpunkteGesamteJahre().ToString("F4"));

                // The standard p format multiplies by 100 and appends the culture's percent sign,
                // typically with two decimals, so 0.015 appears as 1.50 percent; this value does
                // not go through FormatJN.ProzentWert like the other percentages of this class.
                txTextGenReportBasis.setTxCTextIfExists("<varSteigerungGesetzlicheRente" + s + ">", getKunde().getPerson(vipa).getSozialversicherungsdaten().getSteigerungGesetzlicheRente().ToString("p"));
            }
        }

        #region Annahme: Renditen
        /// <summary>
        /// Annahmen: Renditen setzen
        /// </summary>
        /// <param name="renditen"></param>
        /// <param name="txTextGenReportBasis"></param>
        private void SetRenditen(Renditen renditen, TXTextGenReportBasis txTextGenReportBasis)
        {
            #region Annahmen: Rentenprodukte

            //<varVerrentungszins>
            txTextGenReportBasis.setTxCTextIfExists("<varVerrentungszins>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBruttoVerrentungsZinssatz()));
            //<varSERZins{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varSERZins1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getSERZins1()));
            // SERZins2 and SERZins3 follow the pattern of SERZins1: the number in the placeholder
            // equals the number in the getter name, and each value goes to FormatJN.ProzentWert
            // unchanged.
            txTextGenReportBasis.setTxCTextIfExists("<varSERZins2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getSERZins2()));
            txTextGenReportBasis.setTxCTextIfExists("<varSERZins3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getSERZins3()));
            //<varRenditeBasisrenteProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeBasisrenteProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante1().getBruttorendite()));
            // Basisrente variants 2 to 6 use the gross return of the variant with the same number
            // as the placeholder suffix; each product group below repeats this six-variant
            // pattern.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeBasisrenteProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante2().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeBasisrenteProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante3().getBruttorendite()));
            // Every line walks getRentenprodukteParameter, the product group and the numbered
            // variant anew; no intermediate object is kept in a local.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeBasisrenteProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante4().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeBasisrenteProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante5().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeBasisrenteProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante6().getBruttorendite()));
            //<varRenditePrivateRenteProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePrivateRenteProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante1().getBruttorendite()));
            // PrivateRente group with the same six-variant layout, read from getPrivateRente.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePrivateRenteProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante2().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePrivateRenteProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante3().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePrivateRenteProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante4().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePrivateRenteProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante5().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePrivateRenteProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante6().getBruttorendite()));
            //<varRenditeRiesterProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeRiesterProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante1().getBruttorendite()));
            // Riester group, likewise six variants, each taking getBruttorendite of its own
            // variant.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeRiesterProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante2().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeRiesterProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante3().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeRiesterProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante4().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeRiesterProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante5().getBruttorendite()));
            // Last Riester value; the occupational pension groups that follow all come from
            // getters prefixed BAV_.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeRiesterProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante6().getBruttorendite()));
            //<varRenditebAVProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditebAVProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().getBruttorendite()));
            // Values from getBAV_DV go to placeholders whose stem is bAV with a lower-case b here,
            // whereas the distribution and cost helpers use BAV for the same getter, so a template
            // must use the spelling of the method that fills the placeholder.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditebAVProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditebAVProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditebAVProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditebAVProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditebAVProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().getBruttorendite()));
            //<varRenditePKProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePKProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().getBruttorendite()));
            // For BAV_PK, BAV_PF, BAV_UK and BAV_DZ the BAV_ prefix is dropped in the placeholder
            // stem, leaving PK, PF, UK and DZ.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePKProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePKProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePKProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePKProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePKProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().getBruttorendite()));
            //<varRenditePFProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePFProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePFProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePFProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePFProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePFProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().getBruttorendite()));
            // PF group ends here; UK and DZ follow with the same structure.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditePFProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().getBruttorendite()));
            //<varRenditeUKProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeUKProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeUKProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeUKProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeUKProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeUKProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeUKProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().getBruttorendite()));
            //<varRenditeDZProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeDZProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().getBruttorendite()));
            // DZ is the last of the eight pension product groups, each contributing six return
            // placeholders, 48 in all.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeDZProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeDZProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeDZProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().getBruttorendite()));
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeDZProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().getBruttorendite()));
            // Last pension product value of this method; the capital product section after it
            // reads from getKapitalprodukteParameter instead.
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeDZProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().getBruttorendite()));

            #endregion

            #region Annahmen: Kapitalprodukte

            //// Kapitalprodukte
            //<varRenditeKapitalLebensversicherung>
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeKapitalLebensversicherung>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getLVProduktvariante1().getBruttorendite()));
            //<varRenditeFondsgebundeneLebensversicherung>
            //Rendite des Fonds für fondsgebundene Lebensversicherung (brutto vor Kosten)
            txTextGenReportBasis.setTxCTextIfExists("<varRenditeFondsgebundeneLebensversicherung>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getLVProduktvariante2().getBruttorendite()));
            //<varVorsteuerrenditeMischfonds>
            //Vorsteuerrendite (39f Abs. 3 EStG) des Mischfonds (Rendite aus Reports)
            txTextGenReportBasis.setTxCTextIfExists("<varVorsteuerrenditeMischfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds4().getBruttorendite()));
            //<varVorsteuerrenditeRentenfonds>
            //Vorsteuerrendite (39f Abs. 3 EStG) des Rentenfonds (Rendite aus Reports)
            txTextGenReportBasis.setTxCTextIfExists("<varVorsteuerrenditeRentenfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds2().getBruttorendite()));
            //<varVorsteuerrenditeAktienfonds>
            //Vorsteuerrendite (39f Abs. 3 EStG) des Aktienfonds (Rendite aus Reports)
            txTextGenReportBasis.setTxCTextIfExists("<varVorsteuerrenditeAktienfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds1().getBruttorendite()));
            //<varVorsteuerrenditeOffeneImmobilienfonds>
            //Vorsteuerrendite (39f Abs. 3 EStG) des OIF (Rendite aus Reports)
            txTextGenReportBasis.setTxCTextIfExists("<varVorsteuerrenditeOffeneImmobilienfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds3().getBruttorendite()));

            //<varSatzTeilfreistellungAktienfonds> Anteil des Wertzuwachses / der Ausschüttung, nachdem
            //Wert nach Abzug der Teilfreistellung 
            txTextGenReportBasis.setTxCTextIfExists("<varSatzTeilfreistellungAktienfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds1().getSatzTeilfreistellung()));
            //<varSatzTeilfreistellungRentenfonds>
            txTextGenReportBasis.setTxCTextIfExists("<varSatzTeilfreistellungRentenfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds2().getSatzTeilfreistellung()));
            //<varSatzTeilfreistellungOffeneImmobilienfonds>
            txTextGenReportBasis.setTxCTextIfExists("<varSatzTeilfreistellungOffeneImmobilienfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds3().getSatzTeilfreistellung()));
            //<varSatzTeilfreistellungMischfonds>
            txTextGenReportBasis.setTxCTextIfExists("<varSatzTeilfreistellungMischfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds4().getSatzTeilfreistellung()));

            //<varSteuerpflichtigerAnteilAktienfonds>
            txTextGenReportBasis.setTxCTextIfExists("<varSteuerpflichtigerAnteilAktienfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds1().getSteuerpflichtigAnteil()));
            //<varSteuerpflichtigerAnteilRentenfonds>
            txTextGenReportBasis.setTxCTextIfExists("<varSteuerpflichtigerAnteilRentenfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds2().getSteuerpflichtigAnteil()));
            //<varSteuerpflichtigerAnteilOffeneImmobilienfonds>
            txTextGenReportBasis.setTxCTextIfExists("<varSteuerpflichtigerAnteilOffeneImmobilienfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds3().getSteuerpflichtigAnteil()));
            
            //<varAusgabeaufschlagAktienfonds>
            txTextGenReportBasis.setTxCTextIfExists("<varAusgabeaufschlagAktienfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds1().getAusgabeaufschlag()));
            //<varAusgabeaufschlagRentenfonds>
            txTextGenReportBasis.setTxCTextIfExists("<varAusgabeaufschlagRentenfonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds2().getAusgabeaufschlag()));
            //<varAusgabeaufschlagImmofonds>
            txTextGenReportBasis.setTxCTextIfExists("<varAusgabeaufschlagImmofonds>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getInvestmentfonds3().getAusgabeaufschlag()));

            //<varBasiszinsVorabpauschale>
            txTextGenReportBasis.setTxCTextIfExists("<varBasiszinsVorabpauschale>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getBasiszinsVorabpauschale()));

			// The fund placeholders above are read per fund object: Investmentfonds1 feeds the
			// Aktienfonds names, 2 the Rentenfonds names, 3 the open real-estate and Immofonds
			// names and 4 the Mischfonds names. The withdrawal-plan values here come directly from
			// the capital product parameters instead.
			txTextGenReportBasis.setTxCTextIfExists("<varBruttorenditeEntnahmeplan>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getBruttorenditeEntnahmeplan()));
            // This placeholder receives the same getBruttorenditeEntnahmeplan value as the one
            // above.
            txTextGenReportBasis.setTxCTextIfExists("<varBruttorenditeRentenfondsEntnahmeplan>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getBruttorenditeEntnahmeplan()));

			// The surcharge for the withdrawal plan is its own parameter, separate from the
			// per-fund Ausgabeaufschlag values read from Investmentfonds1 to 3.
			txTextGenReportBasis.setTxCTextIfExists("<varAusgabeaufschlagRentenfondsEntnahmeplan>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getAusgabeaufschlagSatzEntnahmeplan()));

                
            #endregion
        }
        #endregion


        #region Annahmen: Verteiljahre
        /// <summary>
        /// Annahmen: Verteiljahre
        /// </summary>
        /// <param name="renditen"></param>
        /// <param name="txTextGenReportBasis"></param>
        private void SetVerteiljahre(Renditen renditen, TXTextGenReportBasis txTextGenReportBasis)
        {
            #region Annahmen: Rentenprodukte
            //<varVerteiljahreBasisrenteProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBasisrenteProduktvariante1>", renditen.getRentenprodukteParameter().getBasisrente().getVariante1().getVerteilung().ToString());
            // Distribution values are written with their own ToString rather than through
            // FormatJN, so their appearance depends solely on the type returned by getVerteilung.
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBasisrenteProduktvariante2>", renditen.getRentenprodukteParameter().getBasisrente().getVariante2().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBasisrenteProduktvariante3>", renditen.getRentenprodukteParameter().getBasisrente().getVariante3().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBasisrenteProduktvariante4>", renditen.getRentenprodukteParameter().getBasisrente().getVariante4().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBasisrenteProduktvariante5>", renditen.getRentenprodukteParameter().getBasisrente().getVariante5().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBasisrenteProduktvariante6>", renditen.getRentenprodukteParameter().getBasisrente().getVariante6().getVerteilung().ToString());
            //<varVerteiljahrePrivateRenteProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePrivateRenteProduktvariante1>", renditen.getRentenprodukteParameter().getPrivateRente().getVariante1().getVerteilung().ToString());
            // PrivateRente variants 2 to 6 follow the Basisrente layout above.
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePrivateRenteProduktvariante2>", renditen.getRentenprodukteParameter().getPrivateRente().getVariante2().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePrivateRenteProduktvariante3>", renditen.getRentenprodukteParameter().getPrivateRente().getVariante3().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePrivateRenteProduktvariante4>", renditen.getRentenprodukteParameter().getPrivateRente().getVariante4().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePrivateRenteProduktvariante5>", renditen.getRentenprodukteParameter().getPrivateRente().getVariante5().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePrivateRenteProduktvariante6>", renditen.getRentenprodukteParameter().getPrivateRente().getVariante6().getVerteilung().ToString());
            //<varVerteiljahreRiesterProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreRiesterProduktvariante1>", renditen.getRentenprodukteParameter().getRiester().getVariante1().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreRiesterProduktvariante2>", renditen.getRentenprodukteParameter().getRiester().getVariante2().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreRiesterProduktvariante3>", renditen.getRentenprodukteParameter().getRiester().getVariante3().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreRiesterProduktvariante4>", renditen.getRentenprodukteParameter().getRiester().getVariante4().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreRiesterProduktvariante5>", renditen.getRentenprodukteParameter().getRiester().getVariante5().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreRiesterProduktvariante6>", renditen.getRentenprodukteParameter().getRiester().getVariante6().getVerteilung().ToString());
            //<varVerteiljahreBAVProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBAVProduktvariante1>", renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().getVerteilung().ToString());
            // Here getBAV_DV feeds placeholders with the upper-case stem BAV, unlike the
            // lower-case bAV used for the same getter in SetRenditen.
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBAVProduktvariante2>", renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBAVProduktvariante3>", renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBAVProduktvariante4>", renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBAVProduktvariante5>", renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreBAVProduktvariante6>", renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().getVerteilung().ToString());
            //<varVerteiljahrePKProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePKProduktvariante1>", renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().getVerteilung().ToString());
            // BAV_PK, and the PF, UK and DZ groups after it, keep the short stems PK, PF, UK and
            // DZ as in SetRenditen.
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePKProduktvariante2>", renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePKProduktvariante3>", renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePKProduktvariante4>", renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePKProduktvariante5>", renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePKProduktvariante6>", renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().getVerteilung().ToString());
            //<varVerteiljahrePFProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePFProduktvariante1>", renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePFProduktvariante2>", renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePFProduktvariante3>", renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePFProduktvariante4>", renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePFProduktvariante5>", renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahrePFProduktvariante6>", renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().getVerteilung().ToString());
            //<varVerteiljahreUKProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreUKProduktvariante1>", renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreUKProduktvariante2>", renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreUKProduktvariante3>", renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreUKProduktvariante4>", renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreUKProduktvariante5>", renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreUKProduktvariante6>", renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().getVerteilung().ToString());
            //<varVerteiljahreDZProduktvariante{X}>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreDZProduktvariante1>", renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().getVerteilung().ToString());
            // After the DZ group only the two life insurance placeholders remain, read from
            // LVProduktvariante1 and LVProduktvariante2; this method writes no distribution values
            // for the investment funds.
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreDZProduktvariante2>", renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreDZProduktvariante3>", renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreDZProduktvariante4>", renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreDZProduktvariante5>", renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().getVerteilung().ToString());
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreDZProduktvariante6>", renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().getVerteilung().ToString());
            #endregion Annahmen: Rentenprodukte

            #region Annahmen: Kapitalprodukte
            //<varVerteiljahreKapitalLebensversicherung>
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreKapitalLebensversicherung>", renditen.getKapitalprodukteParameter().getLVProduktvariante1().getVerteilung().ToString());
            //<varVerteiljahreFondsgebundeneLebensversicherung> Verteilungsjahre
            txTextGenReportBasis.setTxCTextIfExists("<varVerteiljahreFondsgebundeneLebensversicherung>", renditen.getKapitalprodukteParameter().getLVProduktvariante2().getVerteilung().ToString());
            #endregion Annahmen: Kapitalprodukte

       
                
        }
        #endregion

        #region  Annahmen Allgemeine Daten: Abschlusskosten
        /// <summary>
        /// Annahmen Allgemeine Daten: Abschlusskosten
        /// </summary>
        /// <param name="renditen"></param>
        /// <param name="txTextGenReportBasis"></param>
        private void SetAbschlusskosten(Renditen renditen, TXTextGenReportBasis txTextGenReportBasis)
        {
            #region Annahmen Allgemeine Daten: Abschlusskosten - Rentenprodukte

            //varAbschlusskostenBasisrenteProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBasisrenteProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante1().getAbschlusskosten()));
            // Acquisition costs follow the same group and variant layout as the returns, taking
            // getAbschlusskosten of each variant and formatting it with FormatJN.ProzentWert.
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBasisrenteProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante2().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBasisrenteProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante3().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBasisrenteProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante4().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBasisrenteProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante5().getAbschlusskosten()));
            // Basisrente ends with variant 6; PrivateRente and Riester follow in the same order as
            // in SetRenditen.
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBasisrenteProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante6().getAbschlusskosten()));
            //varAbschlusskostenPrivateRenteProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPrivateRenteProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante1().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPrivateRenteProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante2().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPrivateRenteProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante3().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPrivateRenteProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante4().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPrivateRenteProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante5().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPrivateRenteProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante6().getAbschlusskosten()));
            //varAbschlusskostenRiesterProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenRiesterProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante1().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenRiesterProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante2().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenRiesterProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante3().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenRiesterProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante4().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenRiesterProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante5().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenRiesterProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante6().getAbschlusskosten()));
            //varAbschlusskostenBAVProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBAVProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().getAbschlusskosten()));
            // getBAV_DV uses the BAV stem here, matching SetVerteiljahre and SetVerwaltungskosten.
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBAVProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBAVProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBAVProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBAVProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenBAVProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().getAbschlusskosten()));
            //varAbschlusskostenPKProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPKProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPKProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPKProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPKProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPKProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPKProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().getAbschlusskosten()));
            //varAbschlusskostenPFProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPFProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPFProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPFProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPFProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPFProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenPFProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().getAbschlusskosten()));
            //varAbschlusskostenUKProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenUKProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenUKProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenUKProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenUKProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenUKProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenUKProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().getAbschlusskosten()));
            //varAbschlusskostenDZProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenDZProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().getAbschlusskosten()));
            // DZ closes the 48 pension product placeholders of this method; the two life insurance
            // values follow, again from LVProduktvariante1 and LVProduktvariante2.
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenDZProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenDZProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenDZProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenDZProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().getAbschlusskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenDZProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().getAbschlusskosten()));
            #endregion

            #region Annahmen Allgemeine Daten: Abschlusskosten - Kapitalprodukte
            //varAbschlusskostenKapitalLebensversicherung
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenKapitalLebensversicherung>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getLVProduktvariante1().getAbschlusskosten()));
            //varAbschlusskostenFondsgebundeneLebensversicherung
            txTextGenReportBasis.setTxCTextIfExists("<varAbschlusskostenFondsgebundeneLebensversicherung>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getLVProduktvariante2().getAbschlusskosten()));
            #endregion
        }
        #endregion

        #region Annahmen Allgemeine Daten: Laufende Kosten
        /// <summary>
        /// Annahmen Allgemeine Daten: Laufende Kosten
        /// </summary>
        /// <param name="renditen"></param>
        /// <param name="txTextGenReportBasis"></param>
        private void SetVerwaltungskosten(Renditen renditen, TXTextGenReportBasis txTextGenReportBasis)
        {
            #region Annahmen Allgemeine Daten: Laufende Kosten - Rentenprodukte
            //varVerwaltungskostenBasisrenteProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBasisrenteProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante1().getVerwaltungskosten()));
            // Running costs use getVerwaltungskosten of each variant, percent-formatted, with the
            // same placeholder stems as SetAbschlusskosten but the Verwaltungskosten prefix.
            // PrintData calls this helper before SetAbschlusskosten and SetVerteiljahre.
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBasisrenteProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante2().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBasisrenteProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante3().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBasisrenteProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante4().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBasisrenteProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante5().getVerwaltungskosten()));
            // Basisrente running costs end here; the remaining groups follow the order Basisrente,
            // PrivateRente, Riester, BAV_DV, BAV_PK, BAV_PF, BAV_UK, BAV_DZ used by all four
            // Renditen helpers.
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBasisrenteProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBasisrente().getVariante6().getVerwaltungskosten()));
            //varVerwaltungskostenPrivateRenteProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPrivateRenteProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante1().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPrivateRenteProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante2().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPrivateRenteProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante3().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPrivateRenteProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante4().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPrivateRenteProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante5().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPrivateRenteProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getPrivateRente().getVariante6().getVerwaltungskosten()));
            //varVerwaltungskostenRiesterProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenRiesterProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante1().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenRiesterProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante2().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenRiesterProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante3().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenRiesterProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante4().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenRiesterProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante5().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenRiesterProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getRiester().getVariante6().getVerwaltungskosten()));
            //varVerwaltungskostenBAVProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBAVProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().getVerwaltungskosten()));
            // BAV_DV maps to the BAV stem, as in the acquisition cost helper.
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBAVProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBAVProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBAVProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBAVProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenBAVProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().getVerwaltungskosten()));
            //varVerwaltungskostenPKProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPKProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPKProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPKProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPKProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPKProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPKProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().getVerwaltungskosten()));
            //varVerwaltungskostenPFProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPFProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPFProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPFProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPFProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPFProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenPFProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().getVerwaltungskosten()));
            //varVerwaltungskostenUKProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenUKProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenUKProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenUKProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenUKProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenUKProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenUKProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().getVerwaltungskosten()));
            //varVerwaltungskostenDZProduktvariante{X}
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenDZProduktvariante1>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenDZProduktvariante2>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenDZProduktvariante3>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenDZProduktvariante4>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().getVerwaltungskosten()));
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenDZProduktvariante5>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().getVerwaltungskosten()));
            // Last pension product running cost value; only the two life insurance placeholders
            // remain.
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenDZProduktvariante6>", FormatJN.ProzentWert(renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().getVerwaltungskosten()));
            #endregion

            #region Annahmen Allgemeine Daten: Laufende Kosten - Kapitalprodukte
            //varVerwaltungskostenKapitalLebensversicherung
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenKapitalLebensversicherung>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getLVProduktvariante1().getVerwaltungskosten()));
            //varVerwaltungskostenFondsgebundeneLebensversicherung
            txTextGenReportBasis.setTxCTextIfExists("<varVerwaltungskostenFondsgebundeneLebensversicherung>", FormatJN.ProzentWert(renditen.getKapitalprodukteParameter().getLVProduktvariante2().getVerwaltungskosten()));
            #endregion
        }
        #endregion

    }
}
