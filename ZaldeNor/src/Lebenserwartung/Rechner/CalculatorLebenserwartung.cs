/*
 * Derives retirement and life-expectancy figures for one person from an input object and writes
 * each result into an output object. calculate runs the private helpers in a fixed order: the
 * normal retirement age bounds the chosen retirement age, which then feeds the years left after
 * retirement, the retirement date, the saving period and finally the date of death and its unisex
 * variant. Ages come from calendar years only, ignoring day and month. The unisex adjustment is
 * read back from the output, so it must be stored there before the unisex date of death is set.
 */
using System;
using ZaldeNor.Lebenserwartung.Input;
using ZaldeNor.Lebenserwartung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Lebenserwartung.Rechner
{
    public class CalculatorLebenserwartung
    {
        private readonly IInputLebenserwartung input;
        private readonly IOutputLebenserwartung output;

        /// <summary>
        /// Keeps both references as given; every later step reads input and writes output through
        /// them.
        /// </summary>
        public CalculatorLebenserwartung(IInputLebenserwartung inputLebenserwartung,
            IOutputLebenserwartung outputLebenserwartung)
        {
            input = inputLebenserwartung;
            output = outputLebenserwartung;
        }

        public void calculate()
        {
            if (validateInput())
            {
                int normalesRentenbeginnAlter = ermittleNormalesRentenbeginnAlter();
                output.setNormalesRentenbeginnAlter(normalesRentenbeginnAlter);

                output.setAlterFruehestMoeglicherRenteneintrittGRV(ermittleAlterFruehestMoeglicherRenteneintrittGRV());

                // Must follow the normal age, which acts as the lower bound when no retirement age
                // was requested.
                int rentenbeginnAlter = berechneRentenbeginnalter(normalesRentenbeginnAlter);
                output.setRentenbeginnAlter(rentenbeginnAlter);

                int defaultStatistischeLebenserwartung = berechneDefaultStatistischeLebenserwartung(rentenbeginnAlter);
                output.setDefaultStatistischeLebenserwartung(defaultStatistischeLebenserwartung);

                int statistischeLebenserwartung = berechneStatistischeLebenserwartung(rentenbeginnAlter,
                    defaultStatistischeLebenserwartung);
                output.setStatistischeLebenserwartung(statistischeLebenserwartung);

                output.setUnisexAnpassungsMonateGrundsaetzlich(berechneUnisexAnpassungsMonateGrundsaetzlich());

                DateTimeJN rentenbeginnDatum = berechneRentenbeginnDatum(rentenbeginnAlter);
                output.setRentenbeginnDatum(rentenbeginnDatum);

                output.setAnspardauer(berechneAnspardauer(rentenbeginnDatum));

                DateTimeJN todesDatum = berechneTodesDatum(rentenbeginnDatum, statistischeLebenserwartung);
                output.setTodesDatum(todesDatum);
                // The unisex date of death moves by half the gap between the sexes: later for men,
                // earlier for everyone else.
                output.setUnisexTodesDatum(todesDatum.addMonths(input.getGeschlecht() == Geschlecht.MANN
                    ? output.getUnisexAnpassungsMonateGrundsaetzlich() : -output.getUnisexAnpassungsMonateGrundsaetzlich()));
            }
        }

        /// <summary>
        /// Counts whole calendar years between calculation date and retirement date; a calculation
        /// in 2024 and retirement on 2037-04-01 gives 13, whatever the months are.
        /// </summary>
        private int berechneAnspardauer(DateTimeJN rentenbeginnDatum)
        {
            return rentenbeginnDatum.getYear() - input.getBerechnungsdatum().getYear();
        }

        private int berechneDefaultStatistischeLebenserwartung(int rentenbeginnAlter)
        {
            // With the fixed table, men reach 89 and women 92, and any other sex stays at 0. A
            // woman retiring at 67 gets 92 - 67 = 25 years.
            if (input.isLebenserwartungDefaultStarr())
            {
                int lebenserwartung = 0;
                if (input.getGeschlecht() == Geschlecht.MANN)
                {
                    lebenserwartung = 89;
                }
                else if (input.getGeschlecht() == Geschlecht.FRAU)
                {
                    lebenserwartung = 92;
                }
                return lebenserwartung - rentenbeginnAlter;
            }
            // Otherwise the mortality table gives a total age, and subtracting the retirement age
            // turns it into years spent in retirement.
            int aktuellesAlter = input.getBerechnungsdatum().getYear() - input.getGeburtsdatum().getYear();
            return input.getSterbetafel().getLebenserwartung(input.getGeschlecht(),
                aktuellesAlter, rentenbeginnAlter, input.getGeburtsdatum()) - rentenbeginnAlter;
        }

        private int berechneRentenbeginnalter(int normalesRentenbeginnAlter)
        {
            // -1 means no age was requested, so the later of next year's age and the normal age is
            // taken; born 1970 and calculated in 2024 gives max(55, 67) = 67.
            if (input.getRentenbeginnAlter() == -1)
            {
                return Math.Max(
                    input.getBerechnungsdatum().getYear() - input.getGeburtsdatum().getYear() + 1,
                    normalesRentenbeginnAlter);
            }
            // A requested age that is already passed or reached this year is raised to next year's
            // age; born 1970, calculated in 2024 and requested 50 gives 55.
            if (input.getBerechnungsdatum().getYear() - input.getGeburtsdatum().getYear() + 1
                > input.getRentenbeginnAlter())
            {
                return input.getBerechnungsdatum().getYear() - input.getGeburtsdatum().getYear() + 1;
            }
            return input.getRentenbeginnAlter();
        }

        private DateTimeJN berechneRentenbeginnDatum(int rentenbeginnAlter)
        {
            var rentenbeginnDatum = input.getGeburtsdatum().addYears(rentenbeginnAlter);
            // Retirement starts on the first of a month: a birthday on the 1st keeps that month,
            // and any later day moves to the next month, so born 1960-03-15 at 66 gives
            // 2026-04-01.
            var result = new DateTimeJN(rentenbeginnDatum.getYear(), rentenbeginnDatum.getMonth(), 1);
            if (rentenbeginnDatum.getDay() > 1)
            {
                result = result.addMonths(1);
            }
            return result;
        }

        private int berechneStatistischeLebenserwartung(int rentenbeginnAlter, int defaultStatistischeLebenserwartung)
        {
            // A given total age overrides the default, and both come back as years after
            // retirement; 85 with retirement at 67 gives 18.
            if (input.getLebenserwartung() > -1)
            {
                return input.getLebenserwartung() - rentenbeginnAlter;
            }
            return defaultStatistischeLebenserwartung;
        }

        private DateTimeJN berechneTodesDatum(DateTimeJN rentenbeginnDatum, int statistischeLebenserwartung)
        {
            return rentenbeginnDatum.addYears(statistischeLebenserwartung);
        }

        private int berechneUnisexAnpassungsMonateGrundsaetzlich()
        {
            int aktuellesAlter = input.getBerechnungsdatum().getYear() - input.getGeburtsdatum().getYear();
            int lebenserwartungFrau;
            int lebenserwartungMann;
            // Returns half the gap between female and male expectancy in months, and integer
            // division drops an odd month: (92*12 - 89*12) / 2 = (1104 - 1068) / 2 = 18.
            if (input.isLebenserwartungDefaultStarr())
            {
                lebenserwartungMann = 89 * 12;
                lebenserwartungFrau = 92 * 12;
            }
            else
            {
                // The table is queried with the requested retirement age straight from input, not
                // with the value chosen by berechneRentenbeginnalter.
                lebenserwartungFrau = input.getSterbetafel().getLebenserwartung(Geschlecht.FRAU, aktuellesAlter,
                    input.getRentenbeginnAlter(), input.getGeburtsdatum()) * 12;
                lebenserwartungMann = input.getSterbetafel().getLebenserwartung(Geschlecht.MANN, aktuellesAlter,
                    input.getRentenbeginnAlter(), input.getGeburtsdatum()) * 12;
            }
            return ((lebenserwartungFrau - lebenserwartungMann) / 2);
        }

        private int ermittleAlterFruehestMoeglicherRenteneintrittGRV()
        {
            // Women born before 1952 get 60; every other case gets 63.
            if (input.getGeschlecht() == Geschlecht.FRAU && input.getGeburtsdatum().getYear() < 1952)
            {
                return 60;
            }
            return 63;
        }

        private int ermittleNormalesRentenbeginnAlter()
        {
            // The cut-offs are tested in ascending order, so a date giving -1 against 1958-01-01
            // returns 65 before the 1964 test runs; a date giving -1 only against 1964-01-01 gets
            // 66, and all others get 67.
            if (input.getGeburtsdatum().compareDate(new DateTimeJN(1958, 1, 1)) == -1)
            {
                return 65;
            }
            
            if (input.getGeburtsdatum().compareDate(new DateTimeJN(1964, 1, 1)) == -1)
            {
                return 66;
            }
            return 67;
        }

        private bool validateInput()
        {
            return true;
        }
    }
}
