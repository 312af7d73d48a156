/*
 * Builds the company-pension (bAV) result for the main person (VI) and, if married, the spouse
 * (PA). When the product variant is not forced onto the base path and berechneOBVARA is false, it
 * first fills the base input and gets a quote from the GNB engine for each person. It then writes
 * the engine's yearly amounts into each person's savings list and has berechneBAV add one BAVInput
 * per contribution year. Next it runs the base calculate step and overwrites the yearly capital
 * values with the engine's fund values. All person, scenario and age data come from getKunde(), so
 * these steps must run in this order on one shared input object.
 */
using System;
using System.Linq;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Products;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using EvraRia;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Core.Model.SzenarioDaten;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Base_Calc.Types;
using Common_Core.Model;
using ZaldeNor.Calc_Financial;
using BriroBex.Common;
using ZaldeNor.Calc_Financial.Types;
using ZaldeNor.Zeitdaten.Output;
using BriroBex.GNB;
using BriroBex;
using SyraNor.Quotes.QuariNia.Products.GNB;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using EvnoTo.Model.SzenarioDaten.ASt;
using ZaldeNor.Zeitdaten;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Input;

namespace EvnoTo.Calc_Mapper
{
    /// <summary>
    /// Overrides the core mapper's bAV calculation and otherwise uses the inherited helpers:
    /// fillBAVInput, calculate, getKunde, getRententyp and getDeltaVorsorgeaufwendungen.
    /// </summary>
    public class Calc_VersorgungswegBAV_Mapper : Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBAV_Mapper
    {
        /// <summary>
        /// Returns the base class result unchanged when berechneOBVARA is true, including when it
        /// is forced true just below. Otherwise it returns the output of calculate, with the yearly
        /// capital values replaced for the Modul_2_2_INOVESA variant.
        /// </summary>
        public override ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput berechneBetrieblicheAltersvorsorge(Betrag sparleistung, Betrag sparleistungPA, decimal zinsAnsparphase, decimal zinsLeistungsphase, int rentensteigerungsfreieJahre, DateTimeJN rentenbeginnjahr, DateTimeJN rentenbeginnjahrPA, bool berechneMitArbeitgeberFoerderung, decimal newBruttogehalt, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, VersorgungswegRente versorgungsweg, ProduktVariante? produktVariante, int beitragsZahlungsdauerVI, decimal einmalbeitragVI, int beitragsZahlungsdauerPA, decimal einmalbeitragPA, bool berechneOBVARA, DateTimeJN versicherungsBeginnVI, DateTimeJN versicherungsBeginnPA, Object customerParameterVI, Object customerParameterPA, bool beitragsZahlungsdauerKuerzenVI, bool beitragsZahlungsdauerKuerzenPA, SetzungAnsparjahre setzungAnsparjahre, IOutputZeitdaten zeitdatenAnsparphaseVI, IOutputZeitdaten zeitdatenAnsparphasePA, bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, bool bruttoumwandlung, decimal sparleistungVorgegeben, bool ignoreLeistungsphase, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // Modul_1 and Modul_2_1_CLAZE always take the standard calculation in the else branch,
            // whatever berechneOBVARA was passed in. Only the remaining variants run the
            // engine-based mapping below.
            if (produktVariante == ProduktVariante.Modul_1 || produktVariante == ProduktVariante.Modul_2_1_CLAZE)
            {
                berechneOBVARA = true;
            }
            if (!berechneOBVARA)
            {
                VersorgungswegeInput input = new VersorgungswegeInput();

                // The VI and PA person objects inside this input are changed in place by every
                // later step, so fillBAVInput must run first.
                input = fillBAVInput(sparleistung, sparleistungPA, zinsAnsparphase, zinsLeistungsphase, rentensteigerungsfreieJahre, input, rentenbeginnjahr, rentenbeginnjahrPA, berechneMitArbeitgeberFoerderung, newBruttogehalt, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, versorgungsweg, einmalbeitragVI, einmalbeitragPA, beitragsZahlungsdauerVI, beitragsZahlungsdauerPA, customerParameterVI, customerParameterPA, versicherungsBeginnVI, versicherungsBeginnPA, setzungAnsparjahre, zeitdatenAnsparphaseVI, zeitdatenAnsparphasePA, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, bruttoumwandlung, sparleistungVorgegeben, ignoreLeistungsphase, false, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

                #region Kapitalwert bestimmen

                // Starts as an empty result, so the checks of its Quote further down have an
                // object to read even when the validity check below fails and no engine call is
                // made.
                GNB_PrintOutput printResultViVerheiratet = new GNB_PrintOutput();
                // The number of accumulation years sizes both the per-year savings list built here
                // and the capital-value overwrite after calculate. It is cast to short because the
                // engine's yearly output is indexed by short.
                short kapitalwertViArrayCount = (short)zeitdatenAnsparphaseVI.getAnzahlJahreAnsparphase();

                // The engine is only called when ValidityCheck returns null or empty error text
                // for the VI's annual saving, retirement age, exact age at insurance start, whole
                // accumulation years and payments in the end year.
                if (String.IsNullOrEmpty(ValidityCheck.getErrorText(Rententyp.BetriebAltersvorsorge_gefoerdert, produktVariante, sparleistung.getBetragswert(), 0, getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI), getKunde().getInteressent().getAlterExakt(versicherungsBeginnVI), Beitragsvariante.Fixbeitrag, VIPA.VI, 0, false, getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV(), zeitdatenAnsparphaseVI.getAnzahlGanzeJahreAnsparphase(), zeitdatenAnsparphaseVI.getAnzahlZahlungenEndjahr(), false, false)))
                {
                    // For VI the engine runs for every variant that reaches this point and passes
                    // the check. For PA it runs only for Modul_2_2_INOVESA.
                    printResultViVerheiratet = this.berechneGNB(VIPA.VI, sparleistung, zahlungsweise, beitragsZahlungsdauerVI, einmalbeitragVI, versicherungsBeginnVI, customerParameterVI, beitragsZahlungsdauerKuerzenVI, versorgungsweg);

                    input.getPersonVI().setKapitalwertRentenBeginnjahrBekannt(printResultViVerheiratet.Quote.Output.MaturityValue);
                    // The known gross pension is set to twelve times the quote's projected value.
                    input.getPersonVI().setBruttorenteBekanntRentenbeginnjahr(printResultViVerheiratet.Quote.Output.Projected_AnnuityIndex_PremiumIndex * 12);
                }

                // Both flags are set whether or not the engine ran, so calculate treats the VI's
                // capital value and gross pension as given in every case.
                input.getPersonVI().setKapitalwertRentenBeginnjahrIstBekannt(true);
                input.getPersonVI().setBruttorenteIstBekannt(true);

                // The VI's pension increase is fixed at 1 percent per year here, whatever the
                // arguments say.
                input.getPersonVI().setRentensteigerung(0.01M);

                // With this flag set, the calculation reads savings from the per-year list, which
                // gets one entry per accumulation year below.
                input.getPersonVI().setSparleistungFuerAlleJahreGegeben(true);
                for (int i = 0; i < kapitalwertViArrayCount; i++)
                {
                    // Only Modul_2_2_INOVESA with a valid quote takes the engine's yearly amount;
                    // every other case records zero for that year.
                    if (produktVariante == ProduktVariante.Modul_2_2_INOVESA)
                    {
                        if (printResultViVerheiratet.Quote != null && printResultViVerheiratet.Quote.OutputValidationResult.IsValid)
                        {
                            
                            // The engine output is indexed from 1, so loop step i reads year i+1.
                            // With three accumulation years starting in year Y, the entries are
                            // Output[1..3] for years Y, Y+1 and Y+2.
                            input.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(printResultViVerheiratet.Quote.Output[((short)(i + 1))], versicherungsBeginnVI.getYear() + i));
                        } 
                        else
                        {
                            input.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsBeginnVI.getYear() + i));
                        }
                    }
                    else
                    {
                        input.getPersonVI().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsBeginnVI.getYear() + i));
                    }
                }

                // Must follow the loop above, because berechneBAV reads the per-year savings list
                // to build the yearly BAVInput entries.
                input = this.berechneBAV(input, VIPA.VI, zeitdatenAnsparphaseVI, beitragsZahlungsdauerVI);

                #endregion

                #region Kapitalwert bestimmen

                // Stays zero for an unmarried customer, so every PA loop further down, including
                // the capital-value overwrite, runs no steps.
                short kapitalwertPaArrayCount = 0;
                GNB_PrintOutput printResultPaVerheiratet = new GNB_PrintOutput();
                if (getKunde().isVerheiratet())
                {
                    kapitalwertPaArrayCount = (short)zeitdatenAnsparphasePA.getAnzahlJahreAnsparphase();


                    if (String.IsNullOrEmpty(ValidityCheck.getErrorText(Rententyp.BetriebAltersvorsorge_gefoerdert, produktVariante, sparleistungPA.getBetragswert(), 0, getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PA), getKunde().getEhegatte().getAlterExakt(versicherungsBeginnPA), Beitragsvariante.Fixbeitrag, VIPA.PA, 0, false, getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV(), zeitdatenAnsparphasePA.getAnzahlGanzeJahreAnsparphase(), zeitdatenAnsparphasePA.getAnzahlZahlungenEndjahr(), false, false)))
                    {
                        // Unlike the VI block, PA only gets an engine quote for Modul_2_2_INOVESA.
                        // Other variants keep the empty result, and every PA year then records
                        // zero savings.
                        if (produktVariante == ProduktVariante.Modul_2_2_INOVESA)
                        {
                            printResultPaVerheiratet = this.berechneGNB(VIPA.PA, sparleistungPA, zahlungsweise, beitragsZahlungsdauerPA, einmalbeitragPA, versicherungsBeginnPA, customerParameterPA, beitragsZahlungsdauerKuerzenPA, versorgungsweg);

                            input.getPersonPA().setKapitalwertRentenBeginnjahrBekannt(printResultPaVerheiratet.Quote.Output.MaturityValue);
                            input.getPersonPA().setBruttorenteBekanntRentenbeginnjahr(printResultPaVerheiratet.Quote.Output.Projected_AnnuityIndex_PremiumIndex * 12);
                        }
                    }

                    // As for VI, the known-value flags are set even when no quote was made.
                    input.getPersonPA().setKapitalwertRentenBeginnjahrIstBekannt(true);
                    input.getPersonPA().setBruttorenteIstBekannt(true);

                    // The same fixed 1 percent pension increase as for VI.
                    input.getPersonPA().setRentensteigerung(0.01M);

                    input.getPersonPA().setSparleistungFuerAlleJahreGegeben(true);
                    for (int i = 0; i < kapitalwertPaArrayCount; i++)
                    {
                        if (produktVariante == ProduktVariante.Modul_2_2_INOVESA)
                        {
                            if (printResultPaVerheiratet.Quote != null && printResultPaVerheiratet.Quote.OutputValidationResult.IsValid)
                            {
                                // The engine output is again read at the 1-based year i+1, and the
                                // year is counted from the PA's own insurance start.
                                input.getPersonPA().getSparleistungAlleJahre().add(new BetragDatum(printResultPaVerheiratet.Quote.Output[((short)(i + 1))], versicherungsBeginnPA.getYear() + i));
                            }
                            else
                            {
                                input.getPersonPA().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsBeginnPA.getYear() + i));
                            }
                        }
                        else
                        {
                            input.getPersonPA().getSparleistungAlleJahre().add(new BetragDatum(0, versicherungsBeginnPA.getYear() + i));
                        }
                    }

                    // Adds the PA's yearly BAVInput entries to the same input object before it is
                    // passed to calculate.
                    input = this.berechneBAV(input, VIPA.PA, zeitdatenAnsparphasePA, beitragsZahlungsdauerPA);

                #endregion
                }


                // Ausgabe aus der Berechnung der bAV
                VersorgungswegeOutput output = calculate(input);

                #region Kapitalwert neu setzen
                // Holds the VI's per-year capital values from the calculation result. The same
                // variable is later pointed at the PA list and then at the total list.
                ZaldeNor.Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe kapitalwertTemp = output.getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre();

                // The fund-value column is picked from the scenario's growth rate given as a
                // percentage. A growth of 0.06 is passed as 6.0 to getIndexOfRendite.
                short rolPercentageIndex = (short)CLHelper.getIndexOfRendite((double)(getWertentwicklung(false) * 100));

                // The loop relies on the calculated VI list holding at least
                // kapitalwertViArrayCount entries, because get(i) is called for each accumulation
                // year. The engine's fund value for year i+1 replaces the calculated capital value
                // of year i.
                for (int i = 0; i < kapitalwertViArrayCount; i++)
                {
                    if (produktVariante == ProduktVariante.Modul_2_2_INOVESA)
                    {
                        if (printResultViVerheiratet.Quote != null && printResultViVerheiratet.Quote.OutputValidationResult.IsValid)
                        {
                            kapitalwertTemp.getAlleJahre().get(i).setKapitalwert(printResultViVerheiratet.Quote.Output.get_FundValues(rolPercentageIndex, (short)(i + 1)));
                        }
                    }
                }

                // The PA and total capital values are only replaced for a married customer. For a
                // single customer the total list keeps the values from calculate.
                if (getKunde().isVerheiratet())
                {
                    kapitalwertTemp = output.getVersorgungPA().getKapitalwerte().getKapitalwertAlleJahre();

                    for (int i = 0; i < kapitalwertPaArrayCount; i++)
                    {
                        if (produktVariante == ProduktVariante.Modul_2_2_INOVESA)
                        {
                            if (printResultPaVerheiratet.Quote != null && printResultPaVerheiratet.Quote.OutputValidationResult.IsValid)
                            {
                                kapitalwertTemp.getAlleJahre().get(i).setKapitalwert(printResultPaVerheiratet.Quote.Output.get_FundValues(rolPercentageIndex, (short)(i + 1)));
                            }
                        }
                    }

                    // The total covers the longer of the two accumulation phases. With VI at 3
                    // years and PA at 5, years 0 to 2 sum both fund values and years 3 to 4 take
                    // the PA value alone.
                    int maximalJahreVI_PA = Math.Max(kapitalwertViArrayCount, kapitalwertPaArrayCount);

                    kapitalwertTemp = output.getVersorgungGesamt().getKapitalwerte().getKapitalwertAlleJahre();

                    for (int i = 0; i < maximalJahreVI_PA; i++)
                    {
                        // The total starts at zero each year, so years where a person is out of
                        // range or has no valid quote add nothing for that person.
                        decimal kapitalwertGesamt = 0;

                        if (produktVariante == ProduktVariante.Modul_2_2_INOVESA)
                        {
                            if (i < kapitalwertViArrayCount)
                            {
                                if (printResultViVerheiratet.Quote != null && printResultViVerheiratet.Quote.OutputValidationResult.IsValid)
                                {
                                    kapitalwertGesamt = kapitalwertGesamt + printResultViVerheiratet.Quote.Output.get_FundValues(rolPercentageIndex, (short)(i + 1));
                                }
                            }

                            if (i < kapitalwertPaArrayCount)
                            {
                                if (printResultPaVerheiratet.Quote != null && printResultPaVerheiratet.Quote.OutputValidationResult.IsValid)
                                {
                                    kapitalwertGesamt = kapitalwertGesamt + printResultPaVerheiratet.Quote.Output.get_FundValues(rolPercentageIndex, (short)(i + 1));
                                }
                            }
                        }
                        else
                        {
                            rolPercentageIndex = (short)CLHelper.getIndexOfRenditeGRP((double)(getWertentwicklung(true) * 100));
                        }

                        // Every year up to the longer phase is overwritten. For variants other
                        // than Modul_2_2_INOVESA the value written is zero.
                        kapitalwertTemp.getAlleJahre().get(i).setKapitalwert(kapitalwertGesamt);
                    }
                }
                #endregion


                return output;
            }
            else
            {
                // The base calculation also receives berechneOBVARA, which is true here either
                // from the caller or from the variant override above.
                return base.berechneBetrieblicheAltersvorsorge(sparleistung, sparleistungPA, zinsAnsparphase, zinsLeistungsphase, rentensteigerungsfreieJahre, rentenbeginnjahr, rentenbeginnjahrPA, berechneMitArbeitgeberFoerderung, newBruttogehalt, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, versorgungsweg, produktVariante, beitragsZahlungsdauerVI, einmalbeitragVI, beitragsZahlungsdauerPA, einmalbeitragPA, berechneOBVARA, versicherungsBeginnVI, versicherungsBeginnPA, customerParameterVI, customerParameterPA, beitragsZahlungsdauerKuerzenVI, beitragsZahlungsdauerKuerzenPA, setzungAnsparjahre, zeitdatenAnsparphaseVI, zeitdatenAnsparphasePA, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, bruttoumwandlung, sparleistungVorgegeben, ignoreLeistungsphase, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);
            }
        }

        /// <summary>
        /// Builds the engine's client record for VI or PA. Age is taken exactly at the given
        /// insurance start, and the person's other data comes from getKunde(). The remaining
        /// arguments are fixed values passed as they stand.
        /// </summary>
        private SyraNor.Quotes.QuariNia.Contacts.Client fillClient(DateTimeJN versicherungsbeginn, VIPA vipa)
        {
            SyraNor.Quotes.QuariNia.Contacts.Client client = CLHelper.generateClient(false,
                                                                                getKunde().getPerson(vipa).getAlterExakt(versicherungsbeginn),
                                                                                getKunde().getPerson(vipa).getGeschlecht(),
                                                                                getKunde().getPerson(vipa).isRaucher(),
                                                                                false,
                                                                                getKunde().getPerson(vipa).getTitel(),
                                                                                getKunde().getPerson(vipa).getVorname(),
                                                                                getKunde().getPerson(vipa).getName(),
                                                                                getKunde().getPerson(vipa).getGeburtsdatum(),
                                                                                getKunde().getAdresse(),
                                                                                getKunde().getKontaktdaten(),
                                                                                string.Empty,
                                                                                -1,
                                                                                -1,
                                                                                getKunde().isVerheiratet(),
                                                                                getKunde().getPerson(vipa).getBerufsgruppe(),
                                                                                string.Empty,
                                                                                string.Empty,
                                                                                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Undetermined,
                                                                                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.GraduationOrEquivalent,
                                                                                67
                                                                );


            return client;
        }

        /// <summary>
        /// Prepares one GNB_Input from the person, the savings amount and the pension route, then
        /// hands it with the offer parameters to Calc_GNB.berechne_GNB and returns that result.
        /// </summary>
        private GNB_PrintOutput berechneGNB(Common_Base_Calc.Types.Enums.VIPA vipa, Common_Base_Calc.Types.Finance.Betrag sparleistung, Common_Base_Calc.Types.Enums.Zahlungsweise zahlungsweise, int beitragsZahlungsdauer, decimal einmalbeitrag, DateTimeJN versicherungsbeginn, Object customerParameter, bool beitragsZahlungsdauerKuerzen, VersorgungswegRente versorgungsweg)
        {

            // The calculator type defaults to RetirementPlanner. The pension type from
            // getRententyp picks RetirementPlanner06 for BAV_GNB or RetirementPlannerV06 for
            // BAV_GP.
            GNB_Input gnbInput = new GNB_Input(Calculator_Types.RetirementPlanner);
            switch(getRententyp())
            {
                case Rententyp.BAV_GNB:
                    gnbInput = new GNB_Input(Calculator_Types.RetirementPlanner06);
                    break;

                case Rententyp.BAV_GP:
                    gnbInput = new GNB_Input(Calculator_Types.RetirementPlannerV06);
                    break;
            }

            // The engine calculates from a given premium amount, which is filled in below
            // according to the payment frequency.
            gnbInput.CalculationBasis = CalculationBasis.Amount;

            switch (zahlungsweise)
            {
                case Zahlungsweise.monatlich:
                    // The savings amount is annual, so the monthly premium is one twelfth, rounded
                    // to cents with halves away from zero. For example, 1000 gives 83.33.
                    gnbInput.CalculationBasisAmount = Math.Round(sparleistung.getBetragswert() / 12, 2, MidpointRounding.AwayFromZero);
                    gnbInput.PremiumFrequency = 0;
                    break;

                case Zahlungsweise.jaehrlich:
                    gnbInput.CalculationBasisAmount = Math.Round(sparleistung.getBetragswert(), 2, MidpointRounding.AwayFromZero);
                    // Yearly payment sends the full annual amount with frequency code 3. Any other
                    // Zahlungsweise leaves the amount and frequency at the GNB_Input defaults.
                    gnbInput.PremiumFrequency = 3;
                    break;
            }

            // The growth rate is passed as an index looked up from the percentage value, the same
            // lookup used later to pick fund-value columns.
            gnbInput.FundGrowthRate = CLHelper.getIndexOfRendite((double)(getWertentwicklung(false) * 100));
            // The "0.#%" format shows at most one decimal of the percentage. For example, 0.06
            // becomes "6%" and 0.065 becomes "6.5%", with the decimal sign following the current
            // culture.
            gnbInput.FundGrowthRateText = getWertentwicklung(false).ToString("0.#%");
            gnbInput.GuaranteedPeriod = getRentengarantiezeit(vipa, versorgungsweg);

            // Only an increase of exactly 0.0175 is sent as the text "BBG". Every other increase
            // is formatted as a whole percentage, so 0.03 gives "3%" and 0.0125 gives "1%".
            if (sparleistung.getSteigerung() == 0.0175M)
            {
                gnbInput.IndexationRate = "BBG";
            }
            else
            {
                gnbInput.IndexationRate = sparleistung.getSteigerung().ToString("0%");
            }

            // The insured person and the policy owner are both built from the same person's data.
            gnbInput.LifeAssured = fillClient(versicherungsbeginn, vipa);
            gnbInput.PolicyOwner = fillClient(versicherungsbeginn, vipa);
            gnbInput.PolicyStartDate = versicherungsbeginn.getDateTime();

            // Fixbeitrag maps to Fix, Garantiebeitrag to Turning and Einmalbeitrag to Scheduled.
            // Any other variant keeps the default premium type.
            switch (versorgungsweg.getBeitragsvariante())
            {
                case Beitragsvariante.Fixbeitrag:
                    gnbInput.PremiumType = PremiumType.Fix;
                    break;

                case Beitragsvariante.Garantiebeitrag:
                    gnbInput.PremiumType = PremiumType.Turning;
                    break;

                case Beitragsvariante.Einmalbeitrag:
                    gnbInput.PremiumType = PremiumType.Scheduled;
                    break;
            }

            // The retirement age, not a term in years, is passed as the retirement age or term.
            gnbInput.RetirementAgeOrTerm = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(vipa);


            short beitragsZahlungsDauerTemp = (short)beitragsZahlungsdauer;
            
            // For a retirement age above 75, the payment term is capped at the years left until
            // age 75 at insurance start. With retirement age 77, age 40 at start and a term of 40,
            // it becomes 35.
            if (getKunde().getGrunddatenOutputs().getRentenbeginnAlter(vipa) > 75)
            {
                int maximalePDZahlungsdauerAufGrundJahre = (75 - getKunde().getPerson(vipa).getAlterExakt(versicherungsbeginn));

                if (beitragsZahlungsdauer > maximalePDZahlungsdauerAufGrundJahre)
                {
                    beitragsZahlungsDauerTemp = (short)maximalePDZahlungsdauerAufGrundJahre;
                }
            }

            // The capped term is only sent when shortening is requested. Otherwise 0 is sent, and
            // the cap above has no effect.
            if (beitragsZahlungsdauerKuerzen)
            {
                gnbInput.ShortenedPremiumPaymentTerm = beitragsZahlungsDauerTemp;
            }
            else
            {
                gnbInput.ShortenedPremiumPaymentTerm = 0;
            }

            // The single premium is rounded to whole units before it is sent.
            gnbInput.SinglePremium = MathUtilsJN.round(einmalbeitrag, 0);

            // customerParameter is typed as Object and cast to OfferParameter here, so any other
            // runtime type throws InvalidCastException.
            GNB_PrintOutput printResult = Calc_GNB.berechne_GNB(gnbInput, (OfferParameter)customerParameter);

            return printResult;
        }

        /// <summary>
        /// Forwards to the pension route's guarantee period for the given person.
        /// </summary>
        private int getRentengarantiezeit(VIPA vipa, VersorgungswegRente versorgungsweg)
        {
            return versorgungsweg.getRentengarantiezeit(vipa);
        }

        /// <summary>
        /// Reads the general growth rate from the customer's scenario. The scenario types are
        /// compared exactly with GetType(), so a subclass of any listed type does not match and
        /// falls through to the default.
        /// </summary>
        private decimal getWertentwicklung(bool isGRP)
        {
            if (getKunde().getSzenario().GetType() == typeof(ZenveLin))
            {
                return ((ZenveLin)getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            else if (getKunde().getSzenario().GetType() == typeof(BrabeTo))
            {
                return ((BrabeTo)getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            else if (getKunde().getSzenario().GetType() == typeof(RuerupSzenarioCL))
            {
                return ((RuerupSzenarioCL)getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            else if (getKunde().getSzenario().GetType() == typeof(JalteBex))
            {
                return ((JalteBex)getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            else if (getKunde().getSzenario().GetType() == typeof(AStRechnerSzenarioCL))
            {
                return ((AStRechnerSzenarioCL)getKunde().getSzenario()).getWertentwicklung().getWertentwicklungAllgemein();
            }
            // Used when the scenario is none of the five listed types.
            return 0.06M;
        }

        /// <summary>
        /// Adds one BAVInput per calendar year, from the contribution start year through the end
        /// year of the accumulation phase, to the given person's list and returns the same input.
        /// Each year's employer contribution, social-insurance saving and tax values come from a
        /// fresh BAVService run on that year's monthly saving.
        /// </summary>
        private VersorgungswegeInput berechneBAV(VersorgungswegeInput input, VIPA vipa, IOutputZeitdaten zeitdatenAnsparphase, int beitragszahlungsdauer)
        {
            ZaldeNor.Calc_Base_Versorgungswege.Input.Types.Personen personendaten = input.getPersonendaten(vipa);

            // Spreads the fixed employer subsidy from the scenario over the contribution years so
            // getBetragJahrI can return each year's share. The trailing arguments pass the payment
            // term and 12.
            Betrag maximalFoerderbareArbeitgeberleistungPerAnnum = new Betrag(getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss(), 0, personendaten.getBeitragsbeginn().getYear(), zeitdatenAnsparphase.getStartdatumAnsparphaseEndjahr().getYear(), 0, beitragszahlungsdauer, 12);

            // A zero-valued series of the same shape, so each year's tax-saving argument to
            // InputBAV is taken from it.
            Betrag steuerersparnisPerAnnum = new Betrag(0, 0, personendaten.getBeitragsbeginn().getYear(), zeitdatenAnsparphase.getStartdatumAnsparphaseEndjahr().getYear(), 0, beitragszahlungsdauer, 12);

            // Carried across loop steps: the last computed monthly social-insurance saving and the
            // monthly saving it belonged to, both used to scale the end year.
            decimal steuerersparnisInJahrVorjahr = 0;
            decimal sparleistungVorjahr = 0;

            // The range is inclusive of the end year, so a start year equal to the end year still
            // gives one step.
            for (int i = personendaten.getBeitragsbeginn().getYear(); i <= personendaten.getStartdatumAnsparphaseEndjahr().getYear(); i++)
            {

                decimal sparleistungJahrI = ListHelper.getJahresWertBetragDatum(personendaten.getSparleistungAlleJahre(), i);
                // The yearly saving from the list is turned into a monthly figure by dividing by
                // 12.
                decimal sparleistungMonatlichJahrI = MathUtilsJN.roundDefault(sparleistungJahrI / 12);

                if (i == personendaten.getStartdatumAnsparphaseEndjahr().getYear())
                {
                    // In the end year the saving is spread over that year's actual payments
                    // instead. A saving of 600 over 4 payments gives 150 per month instead of 50.
                    // Zero payments there would throw DivideByZeroException.
                    sparleistungMonatlichJahrI = MathUtilsJN.roundDefault(sparleistungJahrI / zeitdatenAnsparphase.getAnzahlZahlungenEndjahr());
                }

                // Each year is evaluated as of the start of that year, using the monthly saving
                // and that year's share of the employer subsidy and tax-saving series.
                IInputBAV inputBAV = new InputBAV(getKunde(), vipa, new DateTimeJN(i, 1, 1), Beitragsvorgabe.UmwandlungInstitut, getRententyp(), sparleistungMonatlichJahrI, 0, maximalFoerderbareArbeitgeberleistungPerAnnum.getBetragJahrI(i), steuerersparnisPerAnnum.getBetragJahrI(i));

                BAVService bavService = new BAVService(inputBAV, false);

                ZaldeNor.Calc_Base_Versorgungswege.Input.Types.BAVInput bavInput = new ZaldeNor.Calc_Base_Versorgungswege.Input.Types.BAVInput(i);

                // Arbeitgeberfoerderung
                //--------------------------------------
                int anzahleMonateMitSparleistung = getAnzahlMonateMitSparleistungJahrI(i, personendaten);

                // The service's monthly employer contribution after conversion is multiplied by
                // the months with savings in that year.
                bavInput.setArbeitgeberfoerderung(bavService.getOutputBAV().getOutputBAV_NachUmwandlung().getBAVBeitragAG() * anzahleMonateMitSparleistung);

                // The product contribution is the full yearly saving, not prorated by months.
                bavInput.setProduktbeitrag(sparleistungJahrI);



                // Sozialversicherungsersparnis
                //--------------------------------------
                bool isEndjahrWithSFAnKonstant = personendaten.isSparleistungFuerAlleJahreGegeben() && i == getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear() && i == personendaten.getSparleistungAlleJahre().get(personendaten.getSparleistungAlleJahre().size() - 1).getJahr();
                // Scaling from the previous year only happens in the retirement-start year when
                // savings are given for all years, that year is the last entry in the savings
                // list, and an earlier step stored a positive monthly saving. The check relies on
                // the savings list holding at least one entry.
                bool skaliereAusVorjahr = isEndjahrWithSFAnKonstant && sparleistungVorjahr > 0;
                if (skaliereAusVorjahr)
                {
                    // Scales the stored monthly saving by the ratio of the monthly savings. With
                    // 20 stored at a previous monthly saving of 100, a current monthly saving of
                    // 150 and 4 months, the result is 20 × 150 × 4 / 100 = 120.
                    bavInput.setSozialversicherungsersparnis(steuerersparnisInJahrVorjahr * sparleistungMonatlichJahrI * anzahleMonateMitSparleistung / sparleistungVorjahr);
                }
                else
                {
                    // A normal year takes the service's monthly social-insurance saving times the
                    // months, then stores the monthly figures for a later end-year scaling.
                    bavInput.setSozialversicherungsersparnis(bavService.getOutputBAV().getSVErsparnis() * anzahleMonateMitSparleistung);
                    steuerersparnisInJahrVorjahr = bavService.getOutputBAV().getSVErsparnis();
                    sparleistungVorjahr = sparleistungMonatlichJahrI;
                }


                // Steuerersparnis
                //--------------------------------------
                if (skaliereAusVorjahr)
                {
                    // The scaled branch only runs after an earlier step of this loop, so the last
                    // list entry is the previous year's BAVInput.
                    ZaldeNor.Calc_Base_Versorgungswege.Input.Types.BAVInput bavInputTemp = personendaten.getBAVInput().get(personendaten.getBAVInput().size() - 1);

                    // The maximum fundable saving is copied unscaled, while the figures below are
                    // turned into monthly values by dividing by 12 and then multiplied by this
                    // year's months.
                    bavInput.setSparleistungMaximalFoerderbar(bavInputTemp.getSparleistungMaximalFoerderbar());
                    bavInput.setSparleistungSteuerabzugsfaehig(bavInputTemp.getSparleistungSteuerabzugsfaehig() / 12 * anzahleMonateMitSparleistung);
                    bavInput.setSteuererspanis(bavInputTemp.getSteuererspanis() / 12 * anzahleMonateMitSparleistung);
                    bavInput.setEntgeltumwandlung(bavInputTemp.getEntgeltumwandlung() / 12 * anzahleMonateMitSparleistung);
                    bavInput.setProzentualerArbeitgeberZuschuss(bavInputTemp.getProzentualerArbeitgeberZuschuss() / 12 * anzahleMonateMitSparleistung);
                    // The highest contribution is always taken fresh from this year's InputBAV, as
                    // twelve times its tax allowance.
                    bavInput.setHoechstbeitrag(inputBAV.getFreibetragSteuer() * 12);
                    bavInput.setAGBeitragSVErsparnis(bavInputTemp.getAGBeitragSVErsparnis() / 12 * anzahleMonateMitSparleistung);
                }
                else
                {
                    // The service returns a monthly maximum, so it is multiplied by 12 for the
                    // year.
                    bavInput.setSparleistungMaximalFoerderbar(bavService.getSparleistungMaximalFoerderbar() * 12);
                    // The deductible saving is the drop in gross tax from before to after
                    // conversion, minus the change in pension-related expenses from
                    // getDeltaVorsorgeaufwendungen. It is floored at zero before being multiplied
                    // by the months.
                    bavInput.setSparleistungSteuerabzugsfaehig(Math.Max(0, bavService.getOutputBAV().getOutputBAV_VorUmwandlung().getSteuerBrutto() - bavService.getOutputBAV().getOutputBAV_NachUmwandlung().getSteuerBrutto() - this.getDeltaVorsorgeaufwendungen(i, vipa, sparleistungJahrI, bavService.getOutputBAV().getOutputBAV_NachUmwandlung().getSVBruttoInitial())) * anzahleMonateMitSparleistung);
                    bavInput.setSteuererspanis(bavService.getOutputBAV().getSteuerErsparnis() * anzahleMonateMitSparleistung);
                    bavInput.setEntgeltumwandlung(bavService.getOutputBAV().getBruttoumwandlung() * anzahleMonateMitSparleistung);
                    bavInput.setProzentualerArbeitgeberZuschuss(bavService.getOutputBAV().getAGBeitragProzentEuro() * anzahleMonateMitSparleistung);
                    bavInput.setHoechstbeitrag(inputBAV.getFreibetragSteuer() * 12);
                    // In this branch the employer's social-insurance saving is multiplied by 12,
                    // not by the months with savings.
                    bavInput.setAGBeitragSVErsparnis(bavService.getOutputBAV().getAGBeitragSVErsparnis() * 12);
                }

                // Added in year order, so the next step's scaled branch can read this entry as the
                // previous year.
                personendaten.getBAVInput().add(bavInput);
            }
            return input;
        }
        

        /// <summary>
        /// Gives 12 for any year whose period, counted from the end year's start day, ends before
        /// retirement begins. Otherwise it gives the month count stored for the end year.
        /// </summary>
        private int getAnzahlMonateMitSparleistungJahrI(int jahr, ZaldeNor.Calc_Base_Versorgungswege.Input.Types.Personen personendaten)
        {
            // Moves the day and month of the end year's start into the given year, using the
            // validated date factory.
            DateTimeJN startdatumEndjahrTemp = DateTimeJN.newValidatedDateTime(jahr, personendaten.getStartdatumAnsparphaseEndjahr().getMonth() , personendaten.getStartdatumAnsparphaseEndjahr().getDay());

            // If the end-year start day and month is the same date in year jahr and in year jahr+1
            // still comes before retirement start, the whole year is counted as 12 months.
            // Otherwise jahr is treated as the end year.
            if (startdatumEndjahrTemp.addMonths(12).compareDate(personendaten.getRentenbeginnDatum()) < 0)
            {
                return 12;
            }
            else
            {
                return personendaten.getAnzahlMonateMitSparleistungAnsparEndjahr();
            }
        }
    }
}
