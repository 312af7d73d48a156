/*
 * Computes the pension, the capital and their guaranteed counterparts for the GNP product from a
 * single premium. It fills a GNP_Input with the calculation basis, growth rate, client, dates,
 * retirement age and a fund split built from the FENTATIA percentage and the scenario's GNP
 * sub-funds. It then runs Calc_GNP.berechne_GNP and writes four results through the base class
 * setters. validate hands the checks to ValidityCheck.CheckGNP, while getErrorText gives the text
 * of the first rule that fails.
 */
using System;
using SyraNor.Quotes.QuariNia;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using BriroBex.Common;
using BriroBex.GNP;
using SyraNor.Quotes.QuariNia.Products.GNP;
using EvnoTo.Common;
using EvnoTo.Util;

namespace EvnoTo.EBT.Model.SzenarioDaten
{
    public class VersorgungswegCLGNP : VersorgungswegCL
    {
        protected override void berechneVersorgungsweg()
        {
            GNP_Input input = new GNP_Input();
            // After SyncFonds below, this map is read as fund code to integer percent weight.
            MapJN<string, int> subfonds = new MapJN<string, int>();
                        
            // Throws InvalidCastException if the customer's scenario is not an EBTSzenario.
            EBTSzenario szenario = (EBTSzenario)getKunde().getSzenario();
            FendeDorSync.SyncFonds(szenario.getInvestmentDataGNP(), subfonds);

            input.CalculationBasis = CalculationBasis.ReferenceDate;
            // A single lookup for every rate, unlike the two growth groups in the FKP calculation;
            // 0.05 is passed as 5.0.
            input.FundGrowthRate = CLHelper.getIndexOfRendite((double)(getRendite() * 100));
            input.FundGrowthRateText = getRendite().ToString("0.#%");
            // Indexation is fixed at zero and passed as text.
            input.IndexationRate = "0%";
            input.LifeAssured = fillClient(getVersicherungsbeginn());
            input.PolicyOwner = fillClient(getVersicherungsbeginn());
            input.PolicyStartDate = getVersicherungsbeginn().getDateTime();
            input.PremiumType = PremiumType.Single;
            input.RetirementAgeOrTerm = getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI);
            input.SinglePremium = EvraRia.Util.MathUtilsJN.round(getAnlagebetrag(), 0);

            // getAnteilFENTATIA is a percentage, so 50 gives 0.5; only exactly 100 selects the pure FENTATIA
            // branch.
            decimal fentatia = (decimal)getAnteilFENTATIA() / 100;
            string fondCode = getFendeDorsCode();
            if (fentatia == 1)
            {
                input.FENTATIACheck = true;
                input.FENTATIAFundPercentage = 100;
                input.FundSelection = FundSelection.FENTATIA;
            }
            else if (ValberelFund.isAPM(fondCode) && fentatia == 0)
            {
                input.APMFundPercentage = 100;
                input.FundSelection = FundSelection.APM;
            }
            else if (ValberelFund.isAPM(fondCode) && fentatia > 0)
            {
                // The cast truncates, so a share of 0.335 gives 33 FENTATIA and 67 APM; the two weights
                // always sum to 100.
                int fentatiaWeight = (int) (fentatia * 100);
                int apmWeight = 100 - fentatiaWeight;
                input.FENTATIACheck = true;
                input.FENTATIAFundPercentage = fentatiaWeight;
                input.APMFundPercentage = apmWeight;
                input.FundSelection = FundSelection.UWPAPM;
            }
            else
            {
                // The selected sub-funds count only if they fill the rest exactly: a FENTATIA share of
                // 30 needs sub-fund weights summing to 70.
                int gewichtung = (int) (fentatia * 100);
                int summe = 0;
                foreach (var kvp in subfonds)
                    if (kvp.Key.Length > 0)
                        summe += kvp.Value;

                // When the weights do not add up to 100, the sub-funds are ignored and the single
                // fund code takes the whole non-FENTATIA share.
                if (gewichtung + summe != 100)
                {
                    if (fentatia == 0)
                    {
                        input.FundSelection = FundSelection.Funds;
                        // Fallback: the single fund code gets 100 percent and the sub-fund
                        // selection is dropped.
                        input.Funds.Add(new Fund(ValberelFund.getFundType(fondCode), 100));
                    }
                    else
                    {
                        int fondAnteil = 100 - gewichtung;
                        input.FENTATIACheck = true;
                        input.FENTATIAFundPercentage = gewichtung;
                        input.FundSelection = FundSelection.FENTATIAFunds;
                        input.Funds.Add(new Fund(ValberelFund.getFundType(fondCode), fondAnteil));
                    }
                }
                else
                {
                    // Empty codes are skipped as in the sum, so the added weights together with
                    // gewichtung are exactly 100.
                    foreach (var kvp in subfonds)
                        if (kvp.Key.Length > 0)
                            input.Funds.Add(new Fund(ValberelFund.getFundType(kvp.Key), kvp.Value));
                    if (fentatia == 0)
                        input.FundSelection = FundSelection.Funds;
                    else
                    {
                        input.FENTATIACheck = true;
                        input.FENTATIAFundPercentage = gewichtung;
                        input.FundSelection = FundSelection.FENTATIAFunds;
                    }
                }
            }
            // Fixed at 4 after the fund split, whatever the rate is.
            input.FundGrowthGroup = 4;

            // A parameter of another type is not an error here; berechne_GNP then receives null.
            var parameter = getCustomerParameter();
            OfferParameter offerParameter = null;
            if (parameter is OfferParameter)
                offerParameter = (OfferParameter)parameter;

            GNP_PrintOutput output = Calc_GNP.berechne_GNP(input, offerParameter);
            // For an immediately starting pension all four results, guarantees included, are
            // stored as 0, even though the calculation has already run.
            if (isSofortBeginnendeRente())
            {
                setRente(0.0m);
                setKapital(0.0m);
                setAblaufleistungGarantie(0.0m);
                setRenteGarantie(0.0m);
            }
            else
            {
                // Yearly figure from a per-month quote value, e.g. 200 becomes 2400; the
                // guaranteed pension below is scaled the same way.
                setRente(output.Quote.Output.Projected_AnnuityIndex_PremiumIndex * 12);
                setKapital(output.Quote.Output.MaturityValue);
                AgeCalculations.GetTerm(0, getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI), getKunde().getInteressent().getGeburtsdatum(), getVersicherungsbeginn());
                // The guaranteed capital is taken from FundRateFENTATIAGuar.
                setAblaufleistungGarantie(output.Quote.Output.FundRateFENTATIAGuar);
                setRenteGarantie(output.Quote.Output.GuaranteedAnnuity_PremiumIndex * 12);
            }
        }

        public override ValidityCheck.VALIDITYERROR validate(decimal einmalbeitrag, int rentenbeginn, int alter)
        {
            // Passes 0.0m as the first amount, the single-premium variant, a fixed false and the
            // whole saving years.
            return ValidityCheck.CheckGNP(0.0m, einmalbeitrag, rentenbeginn, alter,
                Beitragsvariante.EINMALBEITRAG, 0.0m, false, getZeitdaten().getAnzahlGanzeJahreAnsparphase());
        }


        /// <summary>
        /// Checks run in order and only the first failing text is returned, so an age of 72 with 8
        /// saving years reports the age rule. These values pass: age up to 70, at least 10 saving
        /// years, a payout age of 80 at the latest, and a premium from 7,000 to 1,000,000. An empty
        /// string means no rule failed.
        /// </summary>
        public string getErrorText(decimal einmalbeitrag, int rentenbeginn, int alter)
        {
            if (alter > 70)
                return "Die GENERATION private plus kann spätestens mit 70 Jahren abgeschlossen werden.";
            if (getZeitdaten().getAnzahlGanzeJahreAnsparphase() < 10)
                return "Bei GENERATION private plus beträgt die Aufschubdauer mindestens 10 Jahre.";
            if (rentenbeginn > 80)
                return "Bei der GENERATION private plus kann die Kapitalauszahlung spätestens mit 80 Jahren erfolgen.";
            if (einmalbeitrag < 7000)
                return "Die Mindestanlagesumme bei GENERATION private plus beträgt 7.000 €.";
            if (einmalbeitrag > 1000000)
                return "Der Höchstbeitrag bei GENERATION private plus beträgt 1.000.000 €.";
            return string.Empty;
        }


    }
}
