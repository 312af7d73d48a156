/*
 * Computes the yearly pension and the capital for the FKP product from a single premium. It
 * gathers the client, start date, growth rate, retirement age and fund split into an FKP_Input,
 * passes it with the customer parameter to Calc_FKP.berechne_FKP and stores the quoted results
 * through the base class setters. The fund split reads sub-fund weights synced from the scenario's
 * FKP investment data. validate returns a code from ValidityCheck, and getErrorText returns the
 * German message of the first rule that fails.
 */
using SyraNor.Quotes.QuariNia;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using BriroBex.Common;
using BriroBex.FKP;
using SyraNor.Quotes.QuariNia.Products.FKP;
using EvnoTo.Common;
using EvnoTo.Util;

namespace EvnoTo.EBT.Model.SzenarioDaten
{
    public class VersorgungswegCLFKP : VersorgungswegCL
    {
        protected override void berechneVersorgungsweg()
        {
            FKP_Input input = new FKP_Input();
            // After SyncFonds below, this map is read as fund code to integer percent weight.
            MapJN<string, int> subfonds = new MapJN<string, int>();       // Subfonds mit Fondsanteilen

            // Throws InvalidCastException if the customer's scenario is not an EBTSzenario.
            EBTSzenario szenario = (EBTSzenario)getKunde().getSzenario();
            FendeDorSync.SyncFonds(szenario.getInvestmentDataFKP(), subfonds);

            // Exact rates of 2, 4, 6 and 8 percent use growth group 1 with its own index table;
            // any other rate uses group 0.
            if (getRendite() == 0.02m || getRendite() == 0.04m || getRendite() == 0.06m || getRendite() == 0.08m)
            {
                input.FundGrowthGroup = 1;
                // The rate goes in as a percent, so 0.04 becomes 4.0 for the lookup.
                input.FundGrowthRate = CLHelper.getIndexOfRenditeFKPGroup1((double)(getRendite() * 100));
            }
            else
            {
                input.FundGrowthGroup = 0;
                input.FundGrowthRate = CLHelper.getIndexOfRenditeFKPGroup0((double)(getRendite() * 100));
            }

            // The percent format multiplies by 100 and keeps at most one decimal, so 0.035 gives
            // 3.5% and 0.04 gives 4%, using the current culture's separator.
            input.FundGrowthRateText = getRendite().ToString("0.#%");
            // The insured person and the owner come from two separate calls, each given the policy
            // start date.
            input.LifeAssured = fillClient(getVersicherungsbeginn());
            input.PolicyOwner = fillClient(getVersicherungsbeginn());
            input.PolicyStartDate = getVersicherungsbeginn().getDateTime();
            input.RetirementAgeOrTerm = getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI);
            // The premium is rounded to 0 decimal places before it is sent.
            input.SinglePremium = EvraRia.Util.MathUtilsJN.round(getAnlagebetrag(), 0);

            // The FENTATIA share is fixed at 0 here, matching getAnteilFENTATIA, so only the APM and fund
            // branches can be taken.
            decimal fentatia = 0;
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
                int fentatiaWeight = (int) (fentatia * 100);
                int apmWeight = 100 - fentatiaWeight;
                input.FENTATIACheck = true;
                input.FENTATIAFundPercentage = fentatiaWeight;
                input.APMFundPercentage = apmWeight;
                input.FundSelection = FundSelection.UWPAPM;
            }
            else
            {
                int gewichtung = (int) (fentatia * 100);
                int summe = 0;
                foreach (var kvp in subfonds)
                    if (kvp.Key.Length > 0)
                        summe += kvp.Value;
                // With fentatia 0 the sub-fund weights must sum to exactly 100, otherwise the single
                // fund code gets the full 100.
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
                    // Entries with an empty code are skipped here just as in the sum, so the added
                    // weights are exactly the 100 just checked.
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

            // Set to Group1 whichever FundGrowthGroup was chosen above.
            input.FundGrowthRateType = GrowthRateGroupType.Group1;

            // A direct cast, so a customer parameter that is not an OfferParameter throws
            // InvalidCastException here.
            FKP_PrintOutput output = Calc_FKP.berechne_FKP(input, (OfferParameter)getCustomerParameter());
            // For an immediately starting pension the calculation still runs, but both results are
            // stored as 0.
            if (isSofortBeginnendeRente())
            {
                setRente(0);
                setKapital(0);
            }
            else
            {
                // Multiplied by 12 to store a yearly figure from a per-month value, e.g. 150
                // becomes 1800.
                setRente(output.Quote.Output.IndexedAnnuityValue * 12);
                setKapital(output.Quote.Output.MaturityValue);
            }


        }

        public override ValidityCheck.VALIDITYERROR validate(decimal einmalbeitrag, int rentenbeginn, int alter)
        {
            // Passes a fixed 0.0m and false, along with the whole years of the saving phase taken
            // from the time data.
            return ValidityCheck.CheckFKP(einmalbeitrag, rentenbeginn, alter, 0.0m,
                                          false,
                                          getZeitdaten().getAnzahlGanzeJahreAnsparphase());
        }


        /// <summary>
        /// Rules are tested in order and only the first failing message is returned, so an age of 3
        /// with a pension start of 75 and a premium of 10,000 reports the age rule; an empty string
        /// means every rule passes. Bounds are inclusive: premiums from 20,000 to 1,000,000,
        /// signing at age 79 and at least 5 whole saving years all pass.
        /// </summary>
        public string getErrorText(decimal einmalbeitrag, int rentenbeginn, int alter)
        {
            if (alter < 5 && rentenbeginn > 70)
                return "Bei einem Alter kleiner als 5 Jahre liegt beim Flexiblen Kapitalplan das späteste Rentenbeginnalter bei 70 Jahren.";
            if (alter > 79)
                return "Der Flexible Kapitalplan kann spätestens mit 79 Jahren abgeschlossen werden.";
            if (rentenbeginn < 20)
                return "Beim Flexiblen Kapitalplan beträgt das frühest mögliche Rentenbeginnalter 20 Jahre.";
            if (getZeitdaten().getAnzahlGanzeJahreAnsparphase() < 5)
                return "Beim Flexiblen Kapitalplan beträgt die Aufschubdauer mindestens 5 Jahre.";
            if (einmalbeitrag < 20000)
                return "Die Mindestanlagesumme beim Flexiblen Kapitalplan beträgt 20.000 €.";
            if (einmalbeitrag > 1000000)
                return "Der Höchstbeitrag beim Flexiblen Kapitalplan beträgt 1.000.000 €.";
            return string.Empty;
        }

        public VersorgungswegCLFKP()
        {
        }

        /// <summary>
        /// FKP has no FENTATIA share, so this is always 0.
        /// </summary>
        public override int getAnteilFENTATIA()
        {
            return 0;
        }
    }
}
