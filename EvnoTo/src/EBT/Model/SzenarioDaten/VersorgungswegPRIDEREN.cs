/*
 * Computes and checks a guaranteed investment annuity for one supply path (Versorgungsweg).
 * berechneVersorgungsweg builds a GIR_Input from the base class's amount, return rate, start date
 * and client data, and calls Calc_GIR.berechne_GIR. It then reads yearly income, capital and
 * guaranteed income from the result tables and stores them through the base setters. getErrorText
 * applies different age, payout-age and contribution limits for immediate and deferred starts, and
 * validate reduces that text to an error code. The fund type is kept in a private field, and
 * changing it raises a data-changed event.
 */
using EvnoTo.EBT.Model.Interfaces;
using EvnoTo.EBT.Model.Types;
using SyraNor.Quotes.QuariNia.Products.GIR;
using BriroBex.Common;
using BriroBex.GIR;
using System;
using Common_Base_Calc.Types.Enums;

namespace EvnoTo.EBT.Model.SzenarioDaten
{
    public class VersorgungswegPRIDEREN : VersorgungswegCL
    {
        /// <summary>
        /// Setzt die Fondstypen zur Indikation (EBT) / Berechnung (RT) bezogen auf einen Versorgungsweg.
        /// Nur relevant für GRI
        /// </summary>
        /// <param name="value">Der Fondtyp</param>
        public void setFondtypGir(FondtypGIR value)
        {
            // The old value is kept so doDataChangedEvent receives both old and new values. The
            // event fires even when the new value equals the old one.
            FondtypGIR oldValue = fondtypGir;
            fondtypGir = value;
            doDataChangedEvent(oldValue, fondtypGir);
        }

        public FondtypGIR getFondtypGir()
        {
            return fondtypGir;
        }

        protected override void berechneVersorgungsweg()
        {
            // Create the input object
            GIR_Input input = new GIR_Input();

            // Fill the required properties
            input.CalculationBasisAmount = Math.Round(getAnlagebetrag(), 2, MidpointRounding.AwayFromZero);
            // The return rate is a fraction that is scaled to percent before the index lookup, so
            // 0.05 becomes 5.0. The index is passed as a string.
            input.FundGrowth = CLHelper.getIndexOfRenditeGIRGroup1((double)getRendite() * 100).ToString();
            // These are exact decimal comparisons, so only the rates 0.03, 0.05 and 0.07 select
            // group 1. A rate of 0.04, for example, gives group 0.
            if (getRendite() == 0.03m || getRendite() == 0.05m || getRendite() == 0.07m)
            {
                input.FundGrowthGroup = 1;
            }
            else
                input.FundGrowthGroup = 0;

            // The enum value of the fund type is used directly as the numeric fund id.
            input.FundId = (int)getFondtypGir();
            // The insured person and the policy owner are built by two separate fillClient calls
            // with the same start date.
            input.LifeAssured = fillClient(getVersicherungsbeginn());
            input.PolicyOwner = fillClient(getVersicherungsbeginn());
            input.PolicyStartDate = getVersicherungsbeginn().getDateTime();
            if (isSofortBeginnendeRente())
            {
                input.AllowedDates = eDateSelection.ImmediateIncome;
                input.Sofort = eMaturityDateOption.Sofort;
                // For an immediate annuity, the retirement date is set one month after the policy
                // start.
                input.QuoteRetirementDate = getVersicherungsbeginn().addMonths(1).getDateTime();
            }
            else
            {
                input.AllowedDates = eDateSelection.NotImmediateIncome;
                input.Sofort = eMaturityDateOption.FixierterTerminSpaeterAls4Tage;
                // For a deferred annuity, the retirement date is the birth date plus the
                // retirement age taken from the customer's base data.
                input.QuoteRetirementDate = getKunde().getInteressent().getGeburtsdatum().addYears(getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI)).getDateTime();
            }

            //Calculate the offer
            GIR_PrintOutput output = Calc_GIR.berechne_GIR(input, (OfferParameter)getCustomerParameter());

            // This recomputes the same index sent as FundGrowth. It selects the row of the output
            // tables that matches the requested return.
            double rendite = (double)(getRendite() * 100);
            int renditeIndex = CLHelper.getIndexOfRenditeGIRGroup1(rendite);
            // An immediate annuity keeps the value 1. The value is only used for table lookups in
            // the deferred case.
            int jahreAnsparphase = 1;
            if (!isSofortBeginnendeRente())
            {
                // Example: a retirement age of 65 and an exact age of 50 at the start give 65 - 50
                // - 1 = 14. If the start falls on the birthday (same month and day), the result is
                // 15.
                jahreAnsparphase = getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI) - getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) - 1;
                if (getKunde().getInteressent().getGeburtsdatum().getMonth() == getVersicherungsbeginn().getMonth() &&
                    getKunde().getInteressent().getGeburtsdatum().getDay() == getVersicherungsbeginn().getDay())
                {
                    jahreAnsparphase++;
                }
            }
            if (isSofortBeginnendeRente())
            {
                // For an immediate annuity, income is read from column 1 of the chosen return row.
                setRente(output.Quote.Output.get_YearlyRegularIncome((short)renditeIndex, 1));
            }
            else
            {
                // For a deferred annuity, income is read from the column one past the accumulation
                // years, which is the first payout year.
                setRente(output.Quote.Output.get_YearlyRegularIncome((short)renditeIndex, (short)(jahreAnsparphase + 1)));
            }

            //Fill the output
            if (isSofortBeginnendeRente())
            {
                // An immediate annuity has no accumulation phase, so its capital is zero.
                setKapital(0.0m);
            }
            else
            {
                // Capital is the table value at the last accumulation year for the chosen return
                // row.
                setKapital(output.Quote.Output[(short)renditeIndex, (short)jahreAnsparphase]);
            }

            // The monthly initial payment is multiplied by 12 to give a yearly figure.
            setRenteGarantie(output.Quote.Output.InitialPayment*12);
        }

        /// <summary>
        /// Ueberprueft die Eingaben fuer einmalbeitrag, rentenbeean und alter.
        /// Gibt ein Fehlercode zurueck
        /// </summary>
        /// <param name="einmalbeitrag"></param>
        /// <param name="rentenbeginn"></param>
        /// <param name="alter"></param>
        /// <returns></returns>
        public override BriroBex.Common.ValidityCheck.VALIDITYERROR validate(Decimal einmalbeitrag, int rentenbeginn, int alter)
        {
            // Any non-empty error text maps to the single code VALIDITY_IVSTAGE1, so the caller
            // loses the specific reason.
            if (getErrorText(einmalbeitrag, rentenbeginn, alter).Length > 0)
                return BriroBex.Common.ValidityCheck.VALIDITYERROR.VALIDITY_IVSTAGE1;
            return BriroBex.Common.ValidityCheck.VALIDITYERROR.STATUS_SUCCESS;
        }

        /// <summary>
        /// Ueberprueft die Eingaben fuer einmalbeitrag, rentenbeean und alter.
        /// Gibt einen Fehlerstring an. Ist dieser leer, liegen keine Fehler vor.
        /// </summary>
        /// <param name="einmalbeitrag"></param>
        /// <param name="rentenbeginn"></param>
        /// <param name="alter"></param>
        /// <returns></returns>
        public string getErrorText(Decimal einmalbeitrag, int rentenbeginn, int alter)
        {
            // The checks run in order and return the first failure. For an immediate start, the
            // age must be 60 to 80 and the contribution 20,000 to 1,000,000, both inclusive.
            // rentenbeginn is not checked.
            if (isSofortBeginnendeRente())
            {
                if (alter < 60)
                {
                    return "Die GARANTIE INVESTMENT RENTE kann frühestens mit 60 Jahren abgeschlossen werden.";
                }
                if (alter > 80)
                {
                    return "Die GARANTIE INVESTMENT RENTE kann spätestens mit 80 Jahren abgeschlossen werden.";
                }
                if (einmalbeitrag < 20000)
                {
                    return "Die Mindestanlagesumme bei der GARANTIE INVESTMENT RENTE beträgt 20.000 €.";
                }
                if (einmalbeitrag > 1000000)
                {
                    return "Der Höchstbeitrag bei der GARANTIE INVESTMENT RENTE beträgt 1.000.000 €.";
                }

            }
            else
            {
                if (alter < 40)
                {
                    return "Die GARANTIE INVESTMENT RENTE kann frühestens mit 40 Jahren abgeschlossen werden.";
                }
                if (alter > 70)
                {
                    return "Die GARANTIE INVESTMENT RENTE kann spätestens mit 70 Jahren abgeschlossen werden.";
                }
                if (rentenbeginn < 60)
                {
                    return "Bei der GARANTIE INVESTMENT RENTE kann die Kapitalauszahlung frühestens mit 60 Jahren erfolgen.";
                }
                if (rentenbeginn > 80)
                {
                    return "Bei der GARANTIE INVESTMENT RENTE kann die Kapitalauszahlung spätestens mit 80 Jahren erfolgen.";
                }
                if (einmalbeitrag < 10000)
                {
                    return "Die Mindestanlagesumme bei der GARANTIE INVESTMENT RENTE beträgt 10.000 €.";
                }
                if (einmalbeitrag > 1000000)
                {
                    return "Der Höchstbeitrag bei der GARANTIE INVESTMENT RENTE beträgt 1.000.000 €.";
                }
                // The deferral length comes from the stored time data, not from the parameters, so
                // it reflects the current model state.
                if (getZeitdaten().getAnzahlJahreAnsparphase() > 20)
                {
                    return "Eine Aufschubdauer von mehr als 20 Jahren ist bei der GARANTIE INVESTMENT RENTE nicht möglich.";
                }
            }

            return string.Empty;
        }

        public Decimal getRenteBerechnet()
        {
            if (isSofortBeginnendeRente())
            {
                // For an immediate annuity, the stored yearly income is divided by a fixed 11.
                return getRente() / 11;
            }
            else
            {
                int monatBeginn = getVersicherungsbeginn().getMonth();
                int monatGeburtsdatum = getKunde().getPerson(VIPA.VI).getGeburtsdatum().getMonth();
                // Example: start month 3 and birth month 7 give -4 + 12 = 8. Equal months give 12,
                // and start 9 with birth 3 gives 6. The divisor is always between 1 and 12.
                Decimal anzahlMonate = monatBeginn - monatGeburtsdatum;
                if (monatBeginn <= monatGeburtsdatum)
                    anzahlMonate += 12;

                return getRente() / anzahlMonate;
            }
        }

        /// <summary>
        /// The property goes through the setter, so assigning it also raises the data-changed
        /// event.
        /// </summary>
        public FondtypGIR FondtypGir 
        { 
            get { return getFondtypGir(); }
            set { setFondtypGir(value); }
        }

        /// <summary>
        /// This holds the enum default until setFondtypGir is called.
        /// </summary>
        private FondtypGIR fondtypGir;

    }
}
