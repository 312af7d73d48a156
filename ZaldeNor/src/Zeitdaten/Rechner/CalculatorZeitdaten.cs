using System;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;

namespace ZaldeNor.Zeitdaten.Rechner
{
    /// <summary>
    /// Works out the years of a savings phase that pays monthly from the contribution start until
    /// the month before the payout start. With GEBROCHENEANSPARJAHRE the years are calendar years,
    /// so the first and the last year may be broken; otherwise they are contract years counted from
    /// the contribution start, so only the last one may be short.
    /// </summary>
    public class CalculatorZeitdaten
    {
        private readonly IInputZeitdaten input;
        private readonly IOutputZeitdaten output;

        public CalculatorZeitdaten(IInputZeitdaten inputZeitdaten, IOutputZeitdaten outputZeitdaten)
        {
            input = inputZeitdaten;
            output = outputZeitdaten;
        }

        public void calculate()
        {
            DateTimeJN beginn = input.getBeitragsBeginndatum();
            DateTimeJN auszahlung = input.getAuszahlungsBeginndatum();

            // Months with a contribution date before the payout start: 2020-03-01 to 2021-03-01
            // gives 12, and a payout day after the contribution day adds that month's date too.
            int anzahlMonate = 12 * (auszahlung.getYear() - beginn.getYear()) + auszahlung.getMonth() - beginn.getMonth();
            if (auszahlung.getDay() > beginn.getDay())
            {
                anzahlMonate++;
            }
            anzahlMonate = Math.Max(anzahlMonate, 0);

            int monateStartjahr;
            int monateEndjahr;
            if (input.getSetzungAnsparjahre() == SetzungAnsparjahre.GEBROCHENEANSPARJAHRE)
            {
                int startjahr = beginn.getYear();
                int endjahr = beginn.addMonths(Math.Max(anzahlMonate - 1, 0)).getYear();
                monateStartjahr = Math.Min(anzahlMonate, 13 - beginn.getMonth());
                monateEndjahr = startjahr == endjahr ? anzahlMonate : beginn.addMonths(anzahlMonate - 1).getMonth();
                output.setStartdatumAnsparphaseEndjahr(startjahr == endjahr ? beginn : new DateTimeJN(endjahr, 1, 1));
                output.setAnzahlJahreAnsparphase(anzahlMonate == 0 ? 0 : endjahr - startjahr + 1);
                output.setErstesVollesJahreAnsparphase(monateStartjahr == 12 ? startjahr : startjahr + 1);
                // Whole calendar years lie between a broken first and a broken last year.
                int ganzeJahre = Math.Max(endjahr - startjahr - 1, 0);
                if (monateStartjahr == 12)
                {
                    ganzeJahre++;
                }
                if (endjahr > startjahr && monateEndjahr == 12)
                {
                    ganzeJahre++;
                }
                output.setAnzahlGanzeJahreAnsparphase(ganzeJahre);
            }
            else
            {
                // Contract years: 30 months give 3 years, the last starting 24 months after the
                // contribution start with 6 months in it.
                int anzahlJahre = (anzahlMonate + 11) / 12;
                monateStartjahr = Math.Min(anzahlMonate, 12);
                monateEndjahr = anzahlMonate - 12 * Math.Max(anzahlJahre - 1, 0);
                output.setStartdatumAnsparphaseEndjahr(beginn.addYears(Math.Max(anzahlJahre - 1, 0)));
                output.setAnzahlJahreAnsparphase(anzahlJahre);
                output.setErstesVollesJahreAnsparphase(anzahlMonate >= 12 ? beginn.getYear() : beginn.getYear() + 1);
                output.setAnzahlGanzeJahreAnsparphase(anzahlMonate / 12);
            }
            output.setAnzahlZahlungenStartjahr(getAnzahlZahlungen(monateStartjahr));
            output.setAnzahlZahlungenEndjahr(getAnzahlZahlungen(monateEndjahr));
        }

        /// <summary>
        /// Payments within a span of months that starts on a payment date, in the periods per year
        /// the financial calculator uses for the payment mode: 7 months give 7 monthly, 3 quarterly
        /// or 1 single payment.
        /// </summary>
        private int getAnzahlZahlungen(int anzahlMonate)
        {
            int perioden = FinancialRechner.getAnzahlPerioden(input.getZahlungsweise());
            return (anzahlMonate * perioden + 11) / 12;
        }
    }
}
