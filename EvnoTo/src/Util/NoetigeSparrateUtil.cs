/*
 * Works out, for a customer's pension gap, either the capital still needed or the yearly savings
 * premium, taken from a pension-gap service or, when the scenario's advice choice is
 * BERATUNGSPRODUKT, from a product quote engine. Both public overrides reuse or build a
 * VersorgungslueckeService, turn its required capital into a yearly annuity with FinancialRechner,
 * round it up and pass that amount to a helper chosen by Rententyp. Each helper picks a product
 * variant from the scenario's product line and asks ValidityCheck for an error text, using time
 * data from getZeitdaten. Only if that text is empty does it fill a GNB, GNR or GNP engine input
 * and copy the quote's regular premium and maturity value into an OutputVALBEREL. Both public
 * methods cast the scenario's Versorgungsluecke to VersorgungsLueckeVALBEREL, so that is the type
 * they need.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvnoTo.Common;
using ZaldeNor.Calc_Financial;
using BriroBex.Common;
using ZaldeNor.Zeitdaten.Output;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Versorgungsluecke.Input;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using EvnoTo.Model.SzenarioDaten;
using EvraRia.Util;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using ZaldeNor.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Base.Config;
using EvnoTo.Model.Types.Enums;

namespace EvnoTo.Util
{
    /// <summary>
    /// Overrides the capital and premium lookups of the common base class. All state comes from the
    /// Kunde and its scenario on each call, and the class keeps no fields, so one instance can
    /// serve any number of customers.
    /// </summary>
    public class NoetigeSparrateUtil : Common_Core.Util.NoetigeSparrateUtil
    {
        public NoetigeSparrateUtil(){}

        /// <summary>
        /// Passes null as the service, so the five-argument overload builds a new
        /// VersorgungslueckeService from these same inputs.
        /// </summary>
        public override KeyValuePairJN<Decimal, Object> getNoetigerKapitalbedarfAltersversorgungsLuecke(Rententyp rententyp, Kunde kunde, Decimal dynamisierung, ProduktVariante produktVariante)
        {
            return getNoetigerKapitalbedarfAltersversorgungsLuecke(rententyp, kunde, dynamisierung, produktVariante, null);
        }

        /// <summary>
        /// Returns a pair whose key is a capital figure and whose value is the quote behind it.
        /// Without the product choice, the key is the service's required capital and the value is
        /// null. With it, the key is the quote's maturity value and the value is the
        /// OutputVALBEREL, or the pair is (0, null) when no quote was made.
        /// </summary>
        public override KeyValuePairJN<Decimal, Object> getNoetigerKapitalbedarfAltersversorgungsLuecke(Rententyp rententyp, Kunde kunde, Decimal dynamisierung, ProduktVariante produktVariante, VersorgungslueckeService versorgungslueckeService1)
        {
            VersorgungslueckeService versorgungslueckeService = null;

            // A service passed in by the caller is used as it stands. The rententyp, dynamisierung
            // and produktVariante given here then only feed the separate InputVersorgungsluecke
            // built in the product branch below.
            if (versorgungslueckeService1 == null)
            {
                IInputVersorgungsluecke inputVersorgungsluecke = new InputVersorgungsluecke(kunde, rententyp, dynamisierung, produktVariante);
                versorgungslueckeService = new VersorgungslueckeService(inputVersorgungsluecke);
            }
            else
            {
                versorgungslueckeService = versorgungslueckeService1;
            }

            // The cast throws InvalidCastException if the scenario holds another Versorgungsluecke
            // type. Only BERATUNGSPRODUKT goes to the quote engine; any other choice falls through
            // to the plain capital figure at the end.
            if (((VersorgungsLueckeVALBEREL)kunde.getSzenario().getVersorgungsluecke()).getBeratungsauswahl() == eBeratungsauswahl.BERATUNGSPRODUKT)
            {
                OutputVALBEREL outputVALBEREL = null;

                // A fresh input is built here because the one above exists only inside the earlier
                // if block and is skipped when a service was passed in. It supplies the dates, the
                // payout-phase rate and the interest type for the annuity step.
                IInputVersorgungsluecke inputVersorgungsluecke = new InputVersorgungsluecke(kunde, rententyp, dynamisierung, produktVariante);
                // Passes the required capital, the retirement start and death dates and the
                // payout-phase rate to FinancialRechner with yearly payment. Math.Ceiling then
                // rounds the result up to a whole number, so 1234.01 becomes 1235 and 1234.00
                // stays 1234.
                Decimal nettomonatsbeitrag = System.Math.Ceiling(FinancialRechner.getVerrentungEinesKapitalwertsBeginnJahr(
                                                                                   inputVersorgungsluecke.getRentenbeginnDatum()
                                                                                   , inputVersorgungsluecke.getTodesdatum()
                                                                                   , versorgungslueckeService.getOutputVersorgungsluecke().getNoetigerKapitalbedarfAltersversorgungsLuecke()
                                                                                   , inputVersorgungsluecke.getZinssatzVerrentungsphase()
                                                                                   , 0
                                                                                   , true
                                                                                   , inputVersorgungsluecke.getUnisexEnddatum()
                                                                                   , true
                                                                                   , Zahlungsweise.JAEHRLICH
                                                                                   , true
                                                                                   , inputVersorgungsluecke.getUnterjaehrigeVerzinsungsart()));

                // A zero or negative annuity skips the engine. outputVALBEREL then stays null and
                // the method returns (0, null).
                if (nettomonatsbeitrag > 0)
                {
                    // BASISRENTE_2005 goes to the GNR helper, and the three occupational types go
                    // to the GNB helper for person VIPA0. Every other type,
                    // PRIVATE_RENTENVERSICHERUNG included, goes to the private helper, whereas
                    // getNoetigeSparrate returns 0 for types it does not list.
                    switch (rententyp)
                    {
                        case Rententyp.BASISRENTE_2005:
                            outputVALBEREL = this.berechneNoetigeSparrateGNR(kunde, nettomonatsbeitrag);
                            break;
                        case Rententyp.BETRIEBLICHE_ALTERSVERSORGUNG:
                        case Rententyp.DIREKTZUSAGE:
                        case Rententyp.RUECKDECKUNGSVERSICHERUNG:
                            outputVALBEREL = this.berechneNoetigeSparrateGNB(rententyp, VIPA.VIPA0, kunde, nettomonatsbeitrag);
                            break;
                        default:
                            outputVALBEREL = this.berechneNoetigeSparratePrivat(kunde, nettomonatsbeitrag);
                            break;
                    }
                }

                // A helper returns null when ValidityCheck reports an error, which also ends in
                // (0, null).
                if (outputVALBEREL != null)
                {
                    // For variants that do not call an engine (GNB_2_19, GNR_3_19, IAONWA_1_19),
                    // the helper returns a new OutputVALBEREL with nothing set. The key is then
                    // whatever an unset OutputVALBEREL reports.
                    return new KeyValuePairJN<decimal, object>(outputVALBEREL.getMaturityValue(), outputVALBEREL);
                }

                return new KeyValuePairJN<decimal, object>(0, null);
            }

            // Outside the product branch, no annuity or engine call happens and the service's
            // capital figure is returned as it is.
            return new KeyValuePairJN<decimal, object>(versorgungslueckeService.getOutputVersorgungsluecke().getNoetigerKapitalbedarfAltersversorgungsLuecke(), null);
        }
        /// <summary>
        /// Returns a yearly premium. On the product path, a non-null variableParameter is cast to
        /// OutputVALBEREL and used instead of calling the engine. On the other path
        /// variableParameter is not read.
        /// </summary>
        public override decimal getNoetigeSparrate(Rententyp rententyp, Kunde kunde, Decimal dynamisierung, ProduktVariante produktVariante, VersorgungslueckeService versorgungslueckeService1, object variableParameter)
        {
            VersorgungslueckeService versorgungslueckeService = null;
            IInputVersorgungsluecke inputVersorgungsluecke;

            // When a service is passed in, inputVersorgungsluecke stays unassigned here. It is
            // only given a value further down, before the product path uses it.
            if (versorgungslueckeService1 == null)
            {
                inputVersorgungsluecke = new InputVersorgungsluecke(kunde, rententyp, dynamisierung, produktVariante);
                versorgungslueckeService = new VersorgungslueckeService(inputVersorgungsluecke);
            }
            else
            {
                versorgungslueckeService = versorgungslueckeService1;
            }

            // On the non-product path, the service's savings rate is split into equal payments,
            // each one is rounded, and the rounded payment is multiplied back. The result is
            // always a whole multiple of a rounded payment.
            if (((VersorgungsLueckeVALBEREL)kunde.getSzenario().getVersorgungsluecke()).getBeratungsauswahl() != eBeratungsauswahl.BERATUNGSPRODUKT)
            {
                VersorgungsLueckeVALBEREL versorgungsLueckeVALBEREL = (VersorgungsLueckeVALBEREL)kunde.getSzenario().getVersorgungsluecke();
                // The time data covers the span from the policy start in the scenario to the VIPA0
                // retirement date.
                IOutputZeitdaten outputZeitdaten = getZeitdaten(kunde, versorgungsLueckeVALBEREL.getVersicherungsbeginn());
                int anzahlProJahr = 12;

                // With no full saving year left, the divisor becomes the number of payments in the
                // final year instead of 12. For example, 4 payments and a rate of 1000 give
                // round(250) × 4.
                if (outputZeitdaten.getAnzahlGanzeJahreAnsparphase() == 0)
                {
                    anzahlProJahr = outputZeitdaten.getAnzahlZahlungenEndjahr();
                }

                // With 12 payments, a rate of 1000 becomes round(83.33…) × 12. The result can
                // therefore differ slightly from the unrounded rate, depending on the precision of
                // MathUtilsJN.roundDefault.
                return MathUtilsJN.roundDefault(versorgungslueckeService.getOutputVersorgungsluecke().getNoetigeSparrateAltersversorgungsLuecke() / anzahlProJahr) * anzahlProJahr;
            }

            // Built again here because the block near the top only creates an input when no
            // service was passed in.
            inputVersorgungsluecke = new InputVersorgungsluecke(kunde, rententyp, dynamisierung, produktVariante);
            // This is the same rounded-up yearly annuity of the required capital as in
            // getNoetigerKapitalbedarfAltersversorgungsLuecke. It becomes the amount the engine is
            // asked to quote.
            Decimal kapitalschluss = System.Math.Ceiling(FinancialRechner.getVerrentungEinesKapitalwertsBeginnJahr(
                                                                   inputVersorgungsluecke.getRentenbeginnDatum()
                                                                   , inputVersorgungsluecke.getTodesdatum()
                                                                   , versorgungslueckeService.getOutputVersorgungsluecke().getNoetigerKapitalbedarfAltersversorgungsLuecke()
                                                                   , inputVersorgungsluecke.getZinssatzVerrentungsphase()
                                                                   , 0
                                                                   , true
                                                                   , inputVersorgungsluecke.getUnisexEnddatum()
                                                                   , true
                                                                   , Zahlungsweise.JAEHRLICH
                                                                   , true
                                                                   , inputVersorgungsluecke.getUnterjaehrigeVerzinsungsart()));

            // Each listed type returns 12 times the quote's regular premium. Any other Rententyp
            // returns 0 without building or reading a quote.
            switch (rententyp)
            {
                case Rententyp.BASISRENTE_2005:
                    {
                        Decimal beitrag = 0;
                        OutputVALBEREL outputVALBEREL = null;

                        // A quote passed in by the caller takes priority and the engine is not
                        // called. The cast throws if the object is not an OutputVALBEREL.
                        if (variableParameter != null)
                        {
                            outputVALBEREL = (OutputVALBEREL)variableParameter;
                        }
                        else if (kapitalschluss > 0)
                        {
                            outputVALBEREL = berechneNoetigeSparrateGNR(kunde, kapitalschluss);
                        }

                        if (outputVALBEREL != null)
                        {
                            // Multiplies the quote's regular premium by 12 to get the returned
                            // figure. Without a quote, beitrag stays 0.
                            beitrag = outputVALBEREL.getRegularPremium() * 12;
                        }

                        return beitrag;
                    }
                // Same flow as the basic-pension case, but the amount is quoted through the
                // private helper with its GNP product.
                case Rententyp.PRIVATE_RENTENVERSICHERUNG:
                    {
                        Decimal beitrag = 0;
                        OutputVALBEREL outputVALBEREL = null;

                        if (variableParameter != null)
                        {
                            outputVALBEREL = (OutputVALBEREL)variableParameter;
                        }
                        else if (kapitalschluss > 0)
                        {
                            outputVALBEREL = berechneNoetigeSparratePrivat(kunde, kapitalschluss);
                        }

                        if (outputVALBEREL != null)
                        {
                            beitrag = outputVALBEREL.getRegularPremium() * 12;
                        }

                        return beitrag;
                    }
                // The three occupational types share one branch. The Rententyp is passed on so
                // that berechneGNB can pick the matching calculator type.
                case Rententyp.BETRIEBLICHE_ALTERSVERSORGUNG:
                case Rententyp.DIREKTZUSAGE:
                case Rententyp.RUECKDECKUNGSVERSICHERUNG:
                    {
                        Decimal beitrag = 0;
                        OutputVALBEREL outputVALBEREL = null;

                        if (variableParameter != null)
                        {
                            outputVALBEREL = (OutputVALBEREL)variableParameter;
                        }
                        else if (kapitalschluss > 0)
                        {
                            outputVALBEREL = berechneNoetigeSparrateGNB(rententyp, VIPA.VIPA0, kunde, kapitalschluss);
                        }

                        if (outputVALBEREL != null)
                        {
                            beitrag = outputVALBEREL.getRegularPremium() * 12;
                        }

                        return beitrag;
                    }
                default:
                    return 0;
            }
        }

        /// <summary>
        /// Fills a GNB engine input from the scenario and the customer, runs BriroBex.GNB.Calc_GNB
        /// and copies only the regular premium and maturity value into a new OutputVALBEREL. The
        /// amount passed in is yearly and is turned into a monthly basis amount here.
        /// </summary>
        private OutputVALBEREL berechneGNB(Rententyp rententyp, VIPA vipa, Kunde kunde, VersorgungsLueckeVALBEREL versorgungsLueckeVALBEREL, Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn)
        {
            // DIREKTVERSICHERUNG is the default calculator type. BETRIEBLICHE_ALTERSVERSORGUNG,
            // and any type not matched below, keeps it, while DIREKTZUSAGE and
            // RUECKDECKUNGSVERSICHERUNG replace the input with their own type.
            SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input gnb_Input = new SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.DIREKTVERSICHERUNG);

            switch (rententyp)
            {
                case Rententyp.DIREKTZUSAGE:

                    gnb_Input = new SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.DIREKTZUSAGE);
                    break;

                case Rententyp.RUECKDECKUNGSVERSICHERUNG:

                    gnb_Input = new SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.RUECKDECKUNGSVERSICHERUNG);
                    break;
            }

            // Divides the yearly amount by 12 and rounds up to whole units, e.g. 1235 gives
            // 102.9166… and then 103.
            gnb_Input.CalculationBasisAmount = System.Math.Ceiling(bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn / 12);

            // Keeps the basis amount at least 1 when the amount passed in is zero or negative.
            if (gnb_Input.CalculationBasisAmount < 1)
                gnb_Input.CalculationBasisAmount = 1;

            gnb_Input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNB.CalculationBasis.NetBenefit;
            // The growth rate is stored as a fraction and is scaled to percent before CLHelper
            // maps it to an index, e.g. 0.06 becomes 6.0. The text uses "0.#%", so 0.065 becomes
            // "6.5%", with the decimal separator of the current culture.
            gnb_Input.FundGrowthRate = CLHelper.getIndexOfRendite((double)(versorgungsLueckeVALBEREL.getWertentwicklung().getWertentwicklungAllgemein() * 100));
            gnb_Input.FundGrowthRateText = gnb_Input.FundGrowthRateText = versorgungsLueckeVALBEREL.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.#%");
            gnb_Input.GuaranteedPeriod = 5;

            // Only an exact rate of 0.0175 sends the literal text "BBG". Any other rate is
            // formatted as a whole percent, so 0.03 gives "3%". Under that format, 0.0175 itself
            // would have shown as "2%".
            if (versorgungsLueckeVALBEREL.getDynamisierung() == 0.0175m)
            {
                gnb_Input.IndexationRate = "BBG";
            }
            else
            {
                gnb_Input.IndexationRate = versorgungsLueckeVALBEREL.getDynamisierung().ToString("0%");
            }

            // The insured person and the policy owner are each filled by a separate fillClient
            // call for the same person.
            gnb_Input.LifeAssured = this.fillClient(versorgungsLueckeVALBEREL.getVersicherungsbeginn(), vipa, kunde);
            gnb_Input.PolicyOwner = this.fillClient(versorgungsLueckeVALBEREL.getVersicherungsbeginn(), vipa, kunde);
            gnb_Input.PolicyStartDate = versorgungsLueckeVALBEREL.getVersicherungsbeginn().getDateTime();
            gnb_Input.PremiumType = SyraNor.Quotes.QuariNia.Products.GNB.PremiumType.Regular;
            // The retirement age always comes from VIPA0, whatever vipa was passed in.
            gnb_Input.RetirementAgeOrTerm = kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIPA0);

            // The engine result is read through Quote.Output; only RegularPremium and
            // MaturityValue are carried over.
            SyraNor.Quotes.QuariNia.Products.GNB.GNB_PrintOutput gnb_PrintOutput = BriroBex.GNB.Calc_GNB.berechne_GNB(gnb_Input, null);
            OutputVALBEREL outputVALBEREL = new OutputVALBEREL();

            outputVALBEREL.setRegularPremium(gnb_PrintOutput.Quote.Output.RegularPremium);
            outputVALBEREL.setMaturityValue(gnb_PrintOutput.Quote.Output.MaturityValue);

            return outputVALBEREL;
        }

        /// <summary>
        /// Fills a GNR engine input for person VIPA0, sets the fund split from the scenario's GNR
        /// FENTATIA share, runs BriroBex.GNR.Calc_GNR and returns the premium and maturity value.
        /// Unlike berechneGNB, it has no "BBG" special case and no floor on the basis amount.
        /// </summary>
        private OutputVALBEREL berechneGNR(Kunde kunde, VersorgungsLueckeVALBEREL versorgungsLueckeVALBEREL, Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn)
        {
            SyraNor.Quotes.QuariNia.Products.GNR.GNR_Input gnr_Input = new SyraNor.Quotes.QuariNia.Products.GNR.GNR_Input();

            gnr_Input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNR.CalculationBasis.NetBenefit;
            // The yearly amount divided by 12 and rounded up, as in berechneGNB.
            gnr_Input.CalculationBasisAmount = System.Math.Ceiling(bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn / 12);
            gnr_Input.FundGrowthRate = CLHelper.getIndexOfRendite((double)(versorgungsLueckeVALBEREL.getWertentwicklung().getWertentwicklungAllgemein() * 100));
            gnr_Input.FundGrowthRateText = gnr_Input.FundGrowthRateText = versorgungsLueckeVALBEREL.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.#%");
            gnr_Input.GuaranteedPeriod = 5;
            // Whole-percent text with no special case, so 0.0175 is sent as "2%".
            gnr_Input.IndexationRate = versorgungsLueckeVALBEREL.getDynamisierung().ToString("0%");
            gnr_Input.LifeAssured = this.fillClient(versorgungsLueckeVALBEREL.getVersicherungsbeginn(), VIPA.VIPA0, kunde);
            gnr_Input.PolicyOwner = this.fillClient(versorgungsLueckeVALBEREL.getVersicherungsbeginn(), VIPA.VIPA0, kunde);
            gnr_Input.PolicyStartDate = versorgungsLueckeVALBEREL.getVersicherungsbeginn().getDateTime();
            gnr_Input.PremiumType = SyraNor.Quotes.QuariNia.Products.GNR.PremiumType.Regular;
            gnr_Input.RetirementAgeOrTerm = kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIPA0);
            // Starts from the truncated share in percent, e.g. 0.555 gives 55. Each branch below
            // either keeps this value or overwrites it.
            gnr_Input.FENTATIAFundPercentage = (int)(versorgungsLueckeVALBEREL.getFENTATIAAnteilGNR() * 100);
            Decimal p = versorgungsLueckeVALBEREL.getFENTATIAAnteilGNR();
            // The fund code is fixed, so which APM branch below can run depends only on what
            // ValberelFund.isAPM returns for it.
            String strFund = "XSEIE";

            // A 100% FENTATIA share is checked first. It always means FENTATIA only, whether or not the fund
            // is APM.
            if (p == 1.0m)
            {
                gnr_Input.FENTATIACheck = true;
                gnr_Input.FENTATIAFundPercentage = 100;
                gnr_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNR.FundSelection.UWPONLY;
            }
            else if (ValberelFund.isAPM(strFund) && p == 0.0m)
            {
                gnr_Input.APMFundPercentage = 100;
                gnr_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNR.FundSelection.AllocatedFunds;
            }
            else if (ValberelFund.isAPM(strFund) && p > 0.0m)
            {
                // Both shares come from the truncated FENTATIA percentage, so they always add up to
                // 100. For example, 0.555 gives 55 and 45.
                int percentUW = (int)(p * 100);
                int percentAPM = 100 - percentUW;
                gnr_Input.FENTATIACheck = true;
                gnr_Input.FENTATIAFundPercentage = percentUW;
                gnr_Input.APMFundPercentage = percentAPM;
                gnr_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNR.FundSelection.UWPandAPM;
            }
            else if (p == 0.0m)
            {
                gnr_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNR.FundSelection.ManuallySelectFunds;
                gnr_Input.Funds.Add(new SyraNor.Quotes.QuariNia.Fund(ValberelFund.getFundType(strFund), 100));
            }
            else
            {
                // Any other share with a non-APM fund splits between FENTATIA and the manual fund,
                // e.g. 0.3 gives 30 and 70.
                int percentUW = (int)(p * 100);
                int percentFund = 100 - percentUW;
                gnr_Input.FENTATIACheck = true;
                gnr_Input.FENTATIAFundPercentage = percentUW;
                gnr_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNR.FundSelection.UWPandManual;
                gnr_Input.Funds.Add(new SyraNor.Quotes.QuariNia.Fund(ValberelFund.getFundType(strFund), percentFund));
            }
            // GNR quotes use fund growth group 5, while berechneGNP sets 4.
            gnr_Input.FundGrowthGroup = 5;
            SyraNor.Quotes.QuariNia.Products.GNR.GNR_PrintOutput printOuput = BriroBex.GNR.Calc_GNR.berechne_GNR(gnr_Input, null);
            OutputVALBEREL outputVALBEREL = new OutputVALBEREL();
            outputVALBEREL.setRegularPremium(printOuput.Quote.Output.RegularPremium);
            outputVALBEREL.setMaturityValue(printOuput.Quote.Output.MaturityValue);
            return outputVALBEREL;
        }

        /// <summary>
        /// Picks GNB_3_19, or GNB_2_19 for PRODUKTLINIE1, and returns null when ValidityCheck gives
        /// a non-empty error text. Otherwise it returns an OutputVALBEREL, which is filled from the
        /// engine only for GNB_3_19.
        /// </summary>
        private OutputVALBEREL berechneNoetigeSparrateGNB(Rententyp rententyp, VIPA vipa, Kunde kunde, Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn)
        {
            VersorgungsLueckeVALBEREL versorgungsLueckeVALBEREL = (VersorgungsLueckeVALBEREL)kunde.getSzenario().getVersorgungsluecke();
            DateTimeJN versorgungsBeginn = versorgungsLueckeVALBEREL.getVersicherungsbeginn();
            ProduktVariante produktVariante = ProduktVariante.GNB_3_19;

            if (versorgungsLueckeVALBEREL.getProduktlinie() == Produktlinie.PRODUKTLINIE1)
            {
                produktVariante = ProduktVariante.GNB_2_19;
            }

            // The time data supplies the number of full saving years and the payments in the final
            // year for the validity check.
            IOutputZeitdaten outputZeitdaten = getZeitdaten(kunde, versorgungsBeginn);

            // The retirement age is looked up for the vipa person, but VIPA0 is passed as the
            // person argument, and the earliest subsidised age is the BAV one.
            if (StringUtilJN.isNullOrEmpty(BriroBex.Common.ValidityCheck.getErrorText(rententyp
                                                                              , produktVariante
                                                                              , 1000
                                                                              , 0
                                                                              , kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa)
                                                                              , kunde.getInteressent().getAlterExakt(versorgungsBeginn)
                                                                              , Beitragsvariante.UNDEFINIERT
                                                                              , VIPA.VIPA0
                                                                              , 0
                                                                              , false
                                                                              , kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV()
                                                                              , outputZeitdaten.getAnzahlGanzeJahreAnsparphase()
                                                                              , outputZeitdaten.getAnzahlZahlungenEndjahr()
                                                                              , false
                                                                              , false)))
            {
                OutputVALBEREL outputVALBEREL = new OutputVALBEREL();

                // Only GNB_3_19 calls the engine. For GNB_2_19 the new OutputVALBEREL is returned
                // without premium or maturity value being set.
                switch (produktVariante)
                {
                    case ProduktVariante.GNB_3_19:

                        outputVALBEREL = berechneGNB(rententyp, vipa, kunde, versorgungsLueckeVALBEREL, bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn);

                        break;
                }

                return outputVALBEREL;
            }

            return null;
        }
        /// <summary>
        /// Picks IAONWA_1_19 for PRODUKTLINIE1. Every other line keeps GNP_5_19, because the
        /// PRODUKTLINIE3 and PRODUKTLINIE4 case assigns the same default again. It returns null
        /// when ValidityCheck reports an error.
        /// </summary>
        private OutputVALBEREL berechneNoetigeSparratePrivat(Kunde kunde, Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn)
        {
            VersorgungsLueckeVALBEREL versorgungsLueckeVALBEREL = (VersorgungsLueckeVALBEREL)kunde.getSzenario().getVersorgungsluecke();
            DateTimeJN versorgungsBeginn = versorgungsLueckeVALBEREL.getVersicherungsbeginn();
            ProduktVariante produktVariante = ProduktVariante.GNP_5_19;

            switch (versorgungsLueckeVALBEREL.getProduktlinie())
            {
                case Produktlinie.PRODUKTLINIE1:
                    produktVariante = ProduktVariante.IAONWA_1_19;

                    break;

                case Produktlinie.PRODUKTLINIE3:
                case Produktlinie.PRODUKTLINIE4:
                    produktVariante = ProduktVariante.GNP_5_19;

                    break;
            }

            IOutputZeitdaten outputZeitdaten = getZeitdaten(kunde, versorgungsBeginn);

            // Always checks as PRIVATE_RENTENVERSICHERUNG, even when
            // getNoetigerKapitalbedarfAltersversorgungsLuecke reaches this helper through its
            // default branch for another Rententyp. It uses the private-pension earliest
            // subsidised age.
            if (StringUtilJN.isNullOrEmpty(BriroBex.Common.ValidityCheck.getErrorText(
                  Rententyp.PRIVATE_RENTENVERSICHERUNG
                , produktVariante
                , 1000
                , 0
                , kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIPA0)
                , kunde.getInteressent().getAlterExakt(versorgungsBeginn)
                , Beitragsvariante.UNDEFINIERT
                , VIPA.VIPA0
                , 0
                , false
                , kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterPrivateRente()
                , outputZeitdaten.getAnzahlGanzeJahreAnsparphase()
                , outputZeitdaten.getAnzahlZahlungenEndjahr()
                , false
                , false)))
            {
                OutputVALBEREL outputVALBEREL = new OutputVALBEREL();

                // Only GNP_5_19 is quoted. IAONWA_1_19 returns an OutputVALBEREL with no values set.
                switch (produktVariante)
                {
                    case ProduktVariante.GNP_5_19:

                        outputVALBEREL = berechneGNP(kunde, versorgungsLueckeVALBEREL, bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn);

                        break;
                }

                return outputVALBEREL;
            }

            return null;
        }
        /// <summary>
        /// Picks GNR_3_19 for PRODUKTLINIE1 and GNR_4_19 otherwise, and validates as
        /// BASISRENTE_2005 with the earliest basic-pension age. It returns null on a validation
        /// error.
        /// </summary>
        private OutputVALBEREL berechneNoetigeSparrateGNR(Kunde kunde, Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn)
        {
            VersorgungsLueckeVALBEREL versorgungsLueckeVALBEREL = (VersorgungsLueckeVALBEREL)kunde.getSzenario().getVersorgungsluecke();
            DateTimeJN versorgungsBeginn = versorgungsLueckeVALBEREL.getVersicherungsbeginn();
            ProduktVariante produktVariante = ProduktVariante.GNR_4_19;

            if (versorgungsLueckeVALBEREL.getProduktlinie() == Produktlinie.PRODUKTLINIE1)
            {
                produktVariante = ProduktVariante.GNR_3_19;
            }

            IOutputZeitdaten outputZeitdaten = getZeitdaten(kunde, versorgungsBeginn);

            if (StringUtilJN.isNullOrEmpty(BriroBex.Common.ValidityCheck.getErrorText(Rententyp.BASISRENTE_2005
                                                                              , produktVariante
                                                                              , 1000
                                                                              , 0
                                                                              , kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIPA0)
                                                                              , kunde.getInteressent().getAlterExakt(versorgungsBeginn)
                                                                              , Beitragsvariante.UNDEFINIERT
                                                                              , VIPA.VIPA0
                                                                              , 0
                                                                              , false
                                                                              , kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente()
                                                                              , outputZeitdaten.getAnzahlGanzeJahreAnsparphase()
                                                                              , outputZeitdaten.getAnzahlZahlungenEndjahr()
                                                                              , false
                                                                              , false)))
            {
                OutputVALBEREL outputVALBEREL = new OutputVALBEREL();
                // Only GNR_4_19 calls the engine. GNR_3_19 returns an OutputVALBEREL with no values
                // set.
                switch (produktVariante)
                {
                    case ProduktVariante.GNR_4_19:
                        outputVALBEREL = berechneGNR(kunde, versorgungsLueckeVALBEREL, bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn);

                        break;
                }

                return outputVALBEREL;
            }

            return null;
        }


        /// <summary>
        /// Fills a GNP engine input for person VIPA0 and runs BriroBex.GNP.Calc_GNP. Beyond the GNR
        /// fields, it also sets broker commission and sets the shortened payment term and single
        /// premium to 0, so only a regular premium is quoted.
        /// </summary>
        private OutputVALBEREL berechneGNP(Kunde kunde, VersorgungsLueckeVALBEREL versorgungsLueckeVALBEREL, Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn)
        {
            SyraNor.Quotes.QuariNia.Products.GNP.GNP_Input gnp_Input = new SyraNor.Quotes.QuariNia.Products.GNP.GNP_Input();

            gnp_Input.BrokerCommissionCode = SyraNor.Quotes.QuariNia.Enums.CommissionOptions.Broker;
            gnp_Input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNP.CalculationBasis.NetBenefit;
            gnp_Input.CalculationBasisAmount = System.Math.Ceiling(bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn / 12);
            gnp_Input.FundGrowthRate = CLHelper.getIndexOfRendite((double)(versorgungsLueckeVALBEREL.getWertentwicklung().getWertentwicklungAllgemein() * 100));
            gnp_Input.FundGrowthRateText = versorgungsLueckeVALBEREL.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.#%");
            gnp_Input.GuaranteedPeriod = 5;
            // Like berechneGNR, it has no "BBG" special case here, so a rate of 0.0175 is sent as
            // "2%".
            gnp_Input.IndexationRate = versorgungsLueckeVALBEREL.getDynamisierung().ToString("0%");
            gnp_Input.LifeAssured = this.fillClient(versorgungsLueckeVALBEREL.getVersicherungsbeginn(), VIPA.VIPA0, kunde);
            gnp_Input.PolicyOwner = this.fillClient(versorgungsLueckeVALBEREL.getVersicherungsbeginn(), VIPA.VIPA0, kunde);
            gnp_Input.PolicyStartDate = versorgungsLueckeVALBEREL.getVersicherungsbeginn().getDateTime();
            gnp_Input.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.Regular;
            gnp_Input.RetirementAgeOrTerm = kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIPA0);
            gnp_Input.ShortenedPremiumPaymentTerm = 0;
            gnp_Input.SinglePremium = 0;
            // Truncated GNP share in percent, e.g. 0.555 gives 55. The branches below may
            // overwrite it.
            gnp_Input.FENTATIAFundPercentage = (int)(versorgungsLueckeVALBEREL.getFENTATIAAnteilGNP() * 100);
            Decimal p = versorgungsLueckeVALBEREL.getFENTATIAAnteilGNP();
            String strFund = ("XSEIE");
            // The fund split follows the same rules as in berechneGNR, but uses the GNP FENTATIA share.
            if (p == 1.0m)
            {
                gnp_Input.FENTATIACheck = true;
                gnp_Input.FENTATIAFundPercentage = 100;
                gnp_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.UWPONLY;
            }
            else if (ValberelFund.isAPM(strFund) && p == 0.0m)
            {
                gnp_Input.APMFundPercentage = 100;
                gnp_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.AllocatedFunds;
            }
            else if (ValberelFund.isAPM(strFund) && p > 0.0m)
            {
                // The cast truncates the FENTATIA share, and APM takes the rest, so the two always add
                // up to 100.
                int percentUW = (int)(p * 100);
                int percentAPM = 100 - percentUW;
                gnp_Input.FENTATIACheck = true;
                gnp_Input.FENTATIAFundPercentage = percentUW;
                gnp_Input.APMFundPercentage = percentAPM;
                gnp_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.UWPandAPM;
            }
            else if (p == 0.0m)
            {
                gnp_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.ManuallySelectFunds;
                gnp_Input.Funds.Add(new SyraNor.Quotes.QuariNia.Fund(ValberelFund.getFundType(strFund), 100));
            }
            else
            {
                int percentUW = (int)(p * 100);
                int percentFund = 100 - percentUW;
                gnp_Input.FENTATIACheck = true;
                gnp_Input.FENTATIAFundPercentage = percentUW;
                gnp_Input.FundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection.UWPandManual;
                gnp_Input.Funds.Add(new SyraNor.Quotes.QuariNia.Fund(ValberelFund.getFundType(strFund), percentFund));
            }
            // GNP quotes use fund growth group 4.
            gnp_Input.FundGrowthGroup = 4;
            SyraNor.Quotes.QuariNia.Products.GNP.GNP_PrintOutput gnp_PrintOutput = 
                                BriroBex.GNP.Calc_GNP.berechne_GNP(gnp_Input, null);
            OutputVALBEREL outputVALBEREL = new OutputVALBEREL();
            outputVALBEREL.setRegularPremium(gnp_PrintOutput.Quote.Output.RegularPremium);
            outputVALBEREL.setMaturityValue(gnp_PrintOutput.Quote.Output.MaturityValue);
            return outputVALBEREL;
        }

        /// <summary>
        /// Builds an engine client from the customer's person at vipa, with the exact age at the
        /// policy start, sex, smoker flag, title, names and birth date. It adds the customer's
        /// address, contact data and marital status; all other arguments are fixed constants. It is
        /// called once for each role in every quote.
        /// </summary>
        private SyraNor.Quotes.QuariNia.Contacts.Client fillClient(DateTimeJN versicherungsbeginn, VIPA vipa, Kunde kunde)
        {
            SyraNor.Quotes.QuariNia.Contacts.Client client = CLHelper.generateClient(false
                , kunde.getPerson(vipa).getAlterExakt(versicherungsbeginn)
                , kunde.getPerson(vipa).getGeschlecht()
                , kunde.getPerson(vipa).isRaucher()
                , false
                , kunde.getPerson(vipa).getTitel()
                , kunde.getPerson(vipa).getVorname()
                , kunde.getPerson(vipa).getName()
                , kunde.getPerson(vipa).getGeburtsdatum()
                , kunde.getAdresse()
                , kunde.getKontaktdaten()
                , string.Empty
                , -1
                , -1
                , kunde.isVerheiratet()
                , kunde.getPerson(vipa).getBerufsgruppe()
                , string.Empty
                , string.Empty
                , SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Bewerber
                , SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.Bachelor_College
                , 67);

            return client;
        }

        /// <summary>
        /// Builds time data from the given policy start to the VIPA0 retirement date, using the
        /// configured saving-years setting and yearly payments. A new ZeitdatenService is created
        /// on each call, so every helper and getNoetigeSparrate compute the time data again.
        /// </summary>
        private IOutputZeitdaten getZeitdaten(Kunde kunde, DateTimeJN versicherungsbeginn)
        {
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VIPA0), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);

            return zeitdatenService.getOutputZeitdaten();
        }
    }
}
