/*
 * Computes statutory pension figures for one person from an IInputGRV and writes them to an
 * IOutputGRV. It covers earnings-point levels, contribution years, the regular and actual old-age
 * pension, a yearly old-age pension series, full and partial disability pensions, a half-orphan
 * pension and a widow pension. The constructor fetches year-dependent core parameters for the
 * calculation date. calculate then runs the numbered GRV steps in a fixed order: each result is
 * passed as an argument to later steps, and selected values are written to the output along the
 * way. The mode from getVorgabeGesetzlicheRente decides whether an amount is computed
 * (BERECHNUNG), taken from known input (ZAHLAUF_BEKANNT), or a mix of the two (ERGEBNIS).
 */
using System;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using ZaldeNor.GRV.Types;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.GRV.Rechner
{
    public class CalculatorGRV
    {
        private readonly IInputGRV input;
        /// <summary>
        /// Looked up once for the full calculation date. It supplies the average gross earnings,
        /// the east conversion value and the current pension values for east and west.
        /// </summary>
        private readonly IKernparameterGRV kernparameterGRV;
        /// <summary>
        /// Looked up by calendar year only. Of these parameters, only the monthly contribution
        /// ceilings for east and west are read here.
        /// </summary>
        private readonly IKernparameterSV kernparameterSV;
        private readonly IOutputGRV output;

        /// <summary>
        /// The input must be stored first, because both parameter lookups read the calculation date
        /// through the field.
        /// </summary>
        public CalculatorGRV(IInputGRV inputGrv, IOutputGRV outputGrv)
        {
            this.input = inputGrv;
            this.output = outputGrv;
            this.kernparameterGRV = KernparameterGRV.getKernparameterGRV(input.getBerechnungsdatum());
            this.kernparameterSV = KernparameterSV.getKernparameter(input.getBerechnungsdatum().getYear());
        }

        /// <summary>
        /// Each producer must run before its consumers. For example, entgeltpunkteVergangeneJahre
        /// feeds the total points, the disability-pension base and the widow points. Values that
        /// are never passed to a setter exist only as locals here.
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                // GRV 1
                decimal aktuellesEntgeltpunktniveau = berechneAktuellesEntgeltpunkteniveau();

                // GRV 14
                Bildungsabschluss bildungsabschluss = ermittleBildungsabschluss();

                // GRV 15
                int anzahlJahreBisErreichenAktuellesEntgeltpunktniveau = berechneAnzahlJahreBisErreichenAktuellesEntgeltpunktniveau(bildungsabschluss);

                // GRV 16
                decimal entgeltpunktniveauBeiBerufseintritt = berechneEntgeltpunkteniveauBeiBerufseintritt(bildungsabschluss);

                // GRV 17
                int alterBerufseintritt = berechneAlterBerufseintritt();
                output.setAlterBerufseintritt(alterBerufseintritt);

                // GRV 18
                int vergangeneBeitragsjahre = ermittleVergangeneBeitragsjahre(alterBerufseintritt);
                output.setVergangeneBeitragsjahre(vergangeneBeitragsjahre);

                // GRV 19
                decimal entgeltpunkteVergangeneJahre = berechneEntgeltpunkteVergangeneJahre(anzahlJahreBisErreichenAktuellesEntgeltpunktniveau, vergangeneBeitragsjahre, aktuellesEntgeltpunktniveau, entgeltpunktniveauBeiBerufseintritt);
                output.setEntgeltpunkteVergangeneJahre(entgeltpunkteVergangeneJahre);

                // GRV 20
                int zukuenftigeBeitragsjahreRegelaltersgrenze = berechneZukuenftigeBeitragsjahreRegelaltersgrenze();

                // GRV 21
                decimal entgeltpunkteZukuenftigeJahreRegelaltersgrenze = berechneEntgeltpunkteZukuenftigeJahreRegelaltersgrenze(zukuenftigeBeitragsjahreRegelaltersgrenze, aktuellesEntgeltpunktniveau);

                // GRV 22
                decimal entgeltpunkteGesamteJahreRegelaltersgrenze = berechneEntgeltpunkteGesamteJahreRegelaltersgrenze(entgeltpunkteVergangeneJahre, entgeltpunkteZukuenftigeJahreRegelaltersgrenze);

                // GRV 23
                int zukuenftigeBeitragsjahre = berechneZukuenftigeBeitragsjahre();
                // These future years run only up to the smaller of the pension start age and the
                // desired entry age, unlike the years up to the regular age limit computed above.
                decimal entgeltpunkteZukuenftigeJahre = berechneEntgeltpunkteZukuenftigeJahre(zukuenftigeBeitragsjahre, aktuellesEntgeltpunktniveau);

                // GRV 24
                decimal entgeltpunkteGesamteJahre = berechneEntgeltpunkteGesamteJahre(entgeltpunkteVergangeneJahre, entgeltpunkteZukuenftigeJahre);
                output.setEntgeltpunkteGesamteJahre(entgeltpunkteGesamteJahre);

                // GRV 25
                decimal aktuellerRentenwert = ermittleAktuellerRentenwert();

                // GRV 30
                int alterRenteneintrittGRV = berechneAlterRenteneintrittGRV();
                output.setAlterRenteneintrittGRV(alterRenteneintrittGRV);

                // GRV 31
                int gesamteBeitragsjahre = berechneGesamteBeitragsjahre(vergangeneBeitragsjahre, zukuenftigeBeitragsjahre);
                output.setGesamteBeitragsjahre(gesamteBeitragsjahre);

                // GRV 32
                decimal anpassungZugangsfaktor = berechneAnpassungZugangsfaktor(alterRenteneintrittGRV, gesamteBeitragsjahre);
                output.setAnpassungZugangsfaktor(anpassungZugangsfaktor);

                // GRV 43
                berechneZugangsfaktorAltersrente(anpassungZugangsfaktor);

                // GRV 44
                int rentenbeginnjahrGesetzlicheRegelaltersrente = berechneRentenbeginnjahrGesetzlicheRegelaltersrente();
                // The computed annual amount is kept separately from the possibly known one
                // returned by the next call, because the contribution-year delta below compares
                // against the computed figure.
                decimal berechneteGesetzlicheRegelaltersrente = berechneBerechneteGesetzlicheRegelaltersrente(entgeltpunkteGesamteJahreRegelaltersgrenze, rentenbeginnjahrGesetzlicheRegelaltersrente, aktuellerRentenwert);
                decimal gesetzlicheRegelaltersrente = ermittleGesetzlicheRegelaltersrente(berechneteGesetzlicheRegelaltersrente);
                output.setGesetzlicheRegelaltersrente(gesetzlicheRegelaltersrente);

                // GRV 45
                int rentenbeginnjahrGesetzlicheAltersrente = berechneRentenbeginnjahrGesetzlicheAltersrente(alterRenteneintrittGRV);
                output.setRentenbeginnjahrGesetzlicheAltersrente(rentenbeginnjahrGesetzlicheAltersrente);

                // GRV 46
                decimal berechneteRenteOhneAnpassungZugangsfaktorZurRegelaltersgrenze = berechneBerechneteRenteOhneAnpassungZugangsfaktorZurRegelaltersgrenze(entgeltpunkteGesamteJahre, rentenbeginnjahrGesetzlicheAltersrente, aktuellerRentenwert);

                // Chained reconciliation: the contribution-year delta is added to the regular
                // pension (floored at 0), and the result is then scaled by the access-factor
                // adjustment.
                decimal deltaRenteWegenBeitragsjahreZurRegelaltersgrenze = berechneDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze(berechneteRenteOhneAnpassungZugangsfaktorZurRegelaltersgrenze, berechneteGesetzlicheRegelaltersrente);
                output.setDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze(deltaRenteWegenBeitragsjahreZurRegelaltersgrenze);

                decimal renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze = berechneRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze(gesetzlicheRegelaltersrente, deltaRenteWegenBeitragsjahreZurRegelaltersgrenze);
                output.setRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze(renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze);

                decimal deltaRenteWegenRentenabschlagZurRegelaltersgrenze = berechneDeltaRenteWegenRentenabschlagZurRegelaltersgrenze(renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze, anpassungZugangsfaktor);
                output.setDeltaRenteWegenRentenabschlagZurRegelaltersgrenze(deltaRenteWegenRentenabschlagZurRegelaltersgrenze);

                decimal renteNachVerrechnungRentenabschlagZurRegelaltersgrenze = berechneRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze(renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze, deltaRenteWegenRentenabschlagZurRegelaltersgrenze);
                output.setRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze(renteNachVerrechnungRentenabschlagZurRegelaltersgrenze);

                // The factor is 1 + adjustment, e.g. 0.892 for an adjustment of -0.108. It is used
                // only in the BERECHNUNG branch of the yearly series.
                decimal zugangsfaktorAltersrente = berechneZugangsfaktorAltersrente(anpassungZugangsfaktor);
                IListJN<BetragDatum> gesetzlicheAltersrente = berechneGesetzlicheAltersrente(rentenbeginnjahrGesetzlicheAltersrente, entgeltpunkteGesamteJahre, aktuellerRentenwert, zugangsfaktorAltersrente, renteNachVerrechnungRentenabschlagZurRegelaltersgrenze);
                output.setGesetzlicheAltersrente(gesetzlicheAltersrente);

                // GRV 50
                int lueckeBeitragszeiten = berechneLueckeBeitragszeiten();
                decimal gesamtleistungswert = berechneGesamtleistungswert(vergangeneBeitragsjahre, lueckeBeitragszeiten, entgeltpunkteVergangeneJahre);
                // The attributable time depends on the year of the calculation date, not on the
                // pension start year.
                decimal zurechnungszeit = berechneZurechnungszeit(input.getBerechnungsdatum().getYear());
                decimal entgeltpunkteZurechnungszeit = berechneEntgeltpunkteZurechnungszeit(zurechnungszeit, gesamtleistungswert);

                bool berechnungGesetzlicheErwerbsminderungsrente = ermittleBerechnungGesetzlicheErwerbsminderungsrente(vergangeneBeitragsjahre);

                decimal volleErwerbsminderungsrente = berechneVolleErwerbsminderungsrente(berechnungGesetzlicheErwerbsminderungsrente, entgeltpunkteVergangeneJahre, entgeltpunkteZurechnungszeit, aktuellerRentenwert);
                output.setVolleErwerbsminderungsrente(volleErwerbsminderungsrente);

                decimal teilweiseErwerbsminderungsrente = berechneTeilweiseErwerbsminderungsrente(volleErwerbsminderungsrente);
                output.setTeilweiseErwerbsminderungsrente(teilweiseErwerbsminderungsrente);

                // Teilrente bei Erwerbsminderung
                output.setRentenhoeheteilweiseBU(berechneRentenhoeheteilweiseBU(teilweiseErwerbsminderungsrente));

                // The half-orphan amount is only set when there is at least one child. Otherwise
                // the setter is not called.
                if (input.getAnzahlKinder() > 0)
                {
                    output.setRentenhoeheHalbwaisenrente(berechneRentenhoeheHalbwaisenrente(volleErwerbsminderungsrente));
                }

                // All widow figures are produced only for married persons. Otherwise none of their
                // setters run.
                if (input.isVerheiratet())
                {
                    bool altfallWitwenrente = ermittleAltfallWitwenrente();
                    decimal entgeltpunkteKindererziehung = berechneEntgeltpunkteKindererziehung(altfallWitwenrente);
                    decimal entgeltpunkteWitwenrente = berechneEntgeltpunkteWitwenrente(entgeltpunkteVergangeneJahre, entgeltpunkteZurechnungszeit, entgeltpunkteKindererziehung);

                    bool berechnungGesetzlicheWitwenrente = ermittleBerechnungGesetzlicheWitwenrente(vergangeneBeitragsjahre);

                    bool grosseWitwenrente = ermittleGrosseWitwenrente();
                    output.setGrosseWitwenrente(grosseWitwenrente);

                    decimal rentenartfaktorWitwenrente = berechneRentenartfaktorWitwenrente(grosseWitwenrente, altfallWitwenrente);

                    output.setRentenhoeheWitwenrente(berechneRentenhoeheWitwenrente(berechnungGesetzlicheWitwenrente, entgeltpunkteWitwenrente, aktuellerRentenwert, rentenartfaktorWitwenrente));
                }
            }

        }

        // GRV 1
        private decimal berechneAktuellesEntgeltpunkteniveau()
        {
            // Returns 0 when the statutory calculation is switched off or the average earnings are
            // 0. This also keeps the division below from dividing by zero.
            if (input.isBerechnungGesetzlicheRente() && kernparameterGRV.getDurchschnittsbruttoentgelt() != 0)
            {
                // West: gross pay is capped at twelve monthly contribution ceilings, then divided
                // by average earnings. Example: pay 60000, monthly ceiling 4000 (cap 48000),
                // average 40000 gives 48000 / 40000 = 1.2.
                if (CommonUtils.isNeuesBundesland(input.getBundesland()) == false)
                {
                    return Math.Min(input.getBruttogehalt(), kernparameterSV.getBBGGRV_West() * 12) / kernparameterGRV.getDurchschnittsbruttoentgelt();
                }
                else
                {
                    // East: gross pay is first multiplied by the conversion value, then capped at
                    // the east ceiling times twelve, and then divided by the same average.
                    return Math.Min(input.getBruttogehalt() * kernparameterGRV.getUmrechnungswert(), kernparameterSV.getBBGGRV_Ost() * 12) / kernparameterGRV.getDurchschnittsbruttoentgelt();
                }
            }
            return 0;
        }

        // GRV 14
        private Bildungsabschluss ermittleBildungsabschluss()
        {
            // Strictly more than 6 years counts as AKADEMIKER; exactly 6 still yields
            // KEINAKADEMIKER.
            if (input.getAnzahlSchulHochschuljahreUeber17() > 6)
            {
                return Bildungsabschluss.AKADEMIKER;
            }
            return Bildungsabschluss.KEINAKADEMIKER;
        }

        // GRV 15
        private int berechneAnzahlJahreBisErreichenAktuellesEntgeltpunktniveau(Bildungsabschluss bildungsabschluss)
        {
            // Length of the ramp-up phase used in GRV 19: 7 years for KEINAKADEMIKER, 10
            // otherwise.
            if (bildungsabschluss == Bildungsabschluss.KEINAKADEMIKER)
            {
                return 7;
            }
            else
            {
                return 10;
            }
        }

        // GRV 16
        private decimal berechneEntgeltpunkteniveauBeiBerufseintritt(Bildungsabschluss bildungsabschluss)
        {
            // Starting point level of the ramp-up phase. In GRV 19 it only lowers the ramp when it
            // is below the current level, because the minimum of the two is taken.
            if (bildungsabschluss == Bildungsabschluss.KEINAKADEMIKER)
            {
                return 1.2M;
            }
            return 0.8M;
        }

        // GRV 17
        private int berechneAlterBerufseintritt()
        {
            // The working age starts at 17 plus the counted school and university years, e.g. 5
            // years gives 22.
            return 17 + input.getAnzahlSchulHochschuljahreUeber17();
        }

        // GRV 18
        private int ermittleVergangeneBeitragsjahre(int alterBerufseintritt)
        {
            // This is not clamped, so an age below the career-entry age gives a negative count.
            return input.getAlter() - alterBerufseintritt;
        }

        // GRV 19
        private decimal berechneEntgeltpunkteVergangeneJahre(int anzahlJahreBisErreichenAktuellesEntgeltpunktniveau, int vergangeneBeitragsjahre, decimal aktuellesEntgeltpunktniveau, decimal entgeltpunktniveauBeiBerufseintritt)
        {
            // Ramp years are valued at the mean of min(current, entry level) and the current
            // level; later years at the current level capped at 1.8. Example: 7 ramp years, entry
            // 1.2, current 1.5, 20 years gives 7 × 0.5 × (1.2 + 1.5) = 9.45, plus 13 × 1.5 = 19.5,
            // for a total of 28.95.
            return Math.Min(anzahlJahreBisErreichenAktuellesEntgeltpunktniveau, vergangeneBeitragsjahre) * 0.5M * (Math.Min(aktuellesEntgeltpunktniveau, entgeltpunktniveauBeiBerufseintritt) + aktuellesEntgeltpunktniveau) + Math.Max(vergangeneBeitragsjahre - anzahlJahreBisErreichenAktuellesEntgeltpunktniveau, 0) * Math.Min(1.8M, aktuellesEntgeltpunktniveau);
        }

        // GRV 20
        private int berechneZukuenftigeBeitragsjahreRegelaltersgrenze()
        {
            // Not clamped, so an age beyond the regular age limit gives a negative count.
            return input.getRegelaltersgrenze() - input.getAlter();
        }

        // GRV 21
        private decimal berechneEntgeltpunkteZukuenftigeJahreRegelaltersgrenze(int zukuenftigeBeitragsjahreRegelaltersgrenze, decimal aktuellesEntgeltpunktniveau)
        {
            // Every future year counts at the current level, without the 1.8 cap that GRV 19
            // applies.
            return zukuenftigeBeitragsjahreRegelaltersgrenze * aktuellesEntgeltpunktniveau;
        }

        // GRV 22
        private decimal berechneEntgeltpunkteGesamteJahreRegelaltersgrenze(decimal entgeltpunkteVergangeneJahre, decimal entgeltpunkteZukuenftigeJahreRegelaltersgrenze)
        {
            return entgeltpunkteVergangeneJahre + entgeltpunkteZukuenftigeJahreRegelaltersgrenze;
        }

        // GRV 23
        private int berechneZukuenftigeBeitragsjahre()
        {
            // The smaller of the two ages is used, so a desired entry after the pension start age
            // is cut back.
            return Math.Min(input.getRentenbeginnAlter(), input.getAlterGewuenschterRenteneintrittGRV()) - input.getAlter();
        }

        private decimal berechneEntgeltpunkteZukuenftigeJahre(int zukuenftigeBeitragsjahre, decimal aktuellesEntgeltpunktniveau)
        {
            return zukuenftigeBeitragsjahre * aktuellesEntgeltpunktniveau;
        }

        // GRV 24
        private decimal berechneEntgeltpunkteGesamteJahre(decimal entgeltpunkteVergangeneJahre, decimal entgeltpunkteZukuenftigeJahre)
        {
            return entgeltpunkteVergangeneJahre + entgeltpunkteZukuenftigeJahre;
        }

        // GRV 25
        private decimal ermittleAktuellerRentenwert()
        {
            // The region from CommonUtils.isNeuesBundesland selects the east or west current
            // pension value, mirroring the branch in GRV 1.
            if (CommonUtils.isNeuesBundesland(input.getBundesland()))
            {
                return kernparameterGRV.getAktuellerRentenwertOst();
            }
            else
            {
                return kernparameterGRV.getAktuellerRentenwertWest();
            }
        }

        /// <summary>
        /// Compounds the current value by the yearly increase over (jahr - calculation year) years,
        /// using double Math.Pow. Example: 35 with 2% over 2 years gives 35 × 1.0404 = 36.414.
        /// Years before the calculation year give a negative exponent and a lower value.
        /// </summary>
        private decimal berechneRentenwert(int jahr, decimal aktuellerRentenwert)
        {
            return aktuellerRentenwert * (decimal)Math.Pow((double)(1 + input.getSteigerungGesetzlicheRente()), jahr - input.getBerechnungsdatum().getYear());
        }

        // GRV 30
        private int berechneAlterRenteneintrittGRV()
        {
            // With a known payment, the desired age is used as is; otherwise it is raised to the
            // earliest possible entry age if needed.
            if (input.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.ZAHLAUF_BEKANNT)
            {
                return input.getAlterGewuenschterRenteneintrittGRV();
            }
            return Math.Max(input.getAlterFruehestMoeglicherRenteneintrittGRV(), input.getAlterGewuenschterRenteneintrittGRV());
        }

        // GRV 31
        private int berechneGesamteBeitragsjahre(int vergangeneBeitragsjahre, int zukuenftigeBeitragsjahre)
        {
            return vergangeneBeitragsjahre + zukuenftigeBeitragsjahre;
        }

        // GRV 32
        private decimal berechneAnpassungZugangsfaktor(int alterRenteneintrittGRV, int gesamteBeitragsjahre)
        {
            // Stays 0 when neither branch applies, e.g. entry exactly at the regular age limit, or
            // entry before it with 45+ years and the desired age meeting the cohort threshold.
            decimal anpassungZugangsfaktor = 0;
            int geburtsjahr = input.getGeburtsdatum().getYear();
            int alterGewuenschterRenteneintritt = input.getAlterGewuenschterRenteneintrittGRV();
            // Spaeter als die Regelaltersgrenze in Rente
            if (alterRenteneintrittGRV > input.getRegelaltersgrenze())
            {
                // A bonus of 0.06 per year after the regular age limit, e.g. 69 vs 67 gives 0.12.
                anpassungZugangsfaktor = (alterRenteneintrittGRV - input.getRegelaltersgrenze()) * 0.06M;
            }
            // Nicht spaeter als die Regelaltersgrenze in Rente und noch nicht 45 Beitragsjahre oder vor 1958 und vor 63 in Rente bzw. 1958-1963 und vor 64 in Rente bzw. ab 1964 und vor 65 in Rente
            else if (gesamteBeitragsjahre < 45 || ((geburtsjahr < 1958 && alterGewuenschterRenteneintritt < 63) || (geburtsjahr >= 1958 && geburtsjahr < 1964 && alterGewuenschterRenteneintritt < 64) || geburtsjahr >= 1964 && alterGewuenschterRenteneintritt < 65))
            {
                // The difference is zero or negative here, so this is a deduction of 0.036 per
                // year, e.g. 64 vs 67 gives -0.108. The cohort test uses the desired age, not
                // alterRenteneintrittGRV.
                anpassungZugangsfaktor = (alterRenteneintrittGRV - input.getRegelaltersgrenze()) * 0.036M;
            }
            return anpassungZugangsfaktor;
        }

        // GRV 44
        private int berechneRentenbeginnjahrGesetzlicheRegelaltersrente()
        {
            // The start year is the birth date plus the age limit, moved one month later when the
            // birthday is not on the 1st. Example: born 15 Dec 1960 with limit 67 gives 15 Dec
            // 2027, then Jan 2028, so 2028.
            DateTimeJN rentenbeginnDatum = input.getGeburtsdatum().addYears(input.getRegelaltersgrenze());
            if (input.getGeburtsdatum().getDay() > 1)
            {
                rentenbeginnDatum = rentenbeginnDatum.addMonths(1);
            }
            return rentenbeginnDatum.getYear();
        }

        private decimal berechneBerechneteGesetzlicheRegelaltersrente(decimal entgeltpunkteGesamteJahreRegelaltersgrenze, int rentenbeginnjahrGesetzlicheRegelaltersrente, decimal aktuellerRentenwert)
        {
            // Annual amount: total points × the pension value projected to the start year × 12
            // months.
            return entgeltpunkteGesamteJahreRegelaltersgrenze * berechneRentenwert(rentenbeginnjahrGesetzlicheRegelaltersrente, aktuellerRentenwert) * 12;
        }

        // GRV 45
        private int berechneRentenbeginnjahrGesetzlicheAltersrente(int alterRenteneintrittGRV)
        {
            // Same date rule as GRV 44, but based on the actual entry age.
            DateTimeJN rentenbeginnDatum = input.getGeburtsdatum().addYears(alterRenteneintrittGRV);
            if (input.getGeburtsdatum().getDay() > 1)
            {
                rentenbeginnDatum = rentenbeginnDatum.addMonths(1);
            }
            return rentenbeginnDatum.getYear();
        }

        // GRV 46
        private decimal berechneBerechneteRenteOhneAnpassungZugangsfaktorZurRegelaltersgrenze(decimal entgeltpunkteGesamteJahre, int rentenbeginnjahrGesetzlicheAltersrente, decimal aktuellerRentenwert)
        {
            // Annual amount from points up to the actual entry, without any access-factor
            // adjustment.
            return entgeltpunkteGesamteJahre * berechneRentenwert(rentenbeginnjahrGesetzlicheAltersrente, aktuellerRentenwert) * 12;
        }

        private decimal berechneDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze(decimal berechneteRenteOhneAnpassungZugangsfaktorZurRegelaltersgrenze, decimal berechneteGesetzlicheRegelaltersrente)
        {
            // Negative when fewer points are earned up to the actual entry than up to the regular
            // age limit, and positive when more.
            return berechneteRenteOhneAnpassungZugangsfaktorZurRegelaltersgrenze - berechneteGesetzlicheRegelaltersrente;
        }

        private decimal berechneDeltaRenteWegenRentenabschlagZurRegelaltersgrenze(decimal renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze, decimal anpassungZugangsfaktor)
        {
            // With a negative adjustment this is a deduction, e.g. 20000 × -0.108 = -2160.
            return renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze * anpassungZugangsfaktor;
        }


        private IListJN<BetragDatum> berechneGesetzlicheAltersrente(int rentenbeginnjahrGesetzlicheAltersrente, decimal entgeltpunkteGesamteJahre, decimal aktuellerRentenwert, decimal zugangsfaktorAltersrente, decimal renteNachVerrechnungRentenabschlagZurRegelaltersgrenze)
        {
            IListJN<BetragDatum> gesetzlicheAltersrente = new ListJN<BetragDatum>();
            int jahr = rentenbeginnjahrGesetzlicheAltersrente;
            // BERECHNUNG recomputes each year from points, projected value and access factor. The
            // series runs from the start year up to the year before the death year, and is empty
            // if the start year is not before the death year.
            if (input.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.BERECHNUNG)
            {
                while (jahr < input.getTodesDatum().getYear())
                {
                    gesetzlicheAltersrente.add(new BetragDatum(entgeltpunkteGesamteJahre * berechneRentenwert(jahr, aktuellerRentenwert) * zugangsfaktorAltersrente * 12, jahr));
                    jahr++;
                }
            }
            else
            {
                // In these modes the start-year entry is added even when the start year is not
                // before the death year.
                decimal teilweiseErwerbsminderungsrente;
                if (input.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.ERGEBNIS)
                {
                    // ERGEBNIS starts from the reconciled amount, which already includes the
                    // contribution-year delta and the access-factor adjustment.
                    teilweiseErwerbsminderungsrente = renteNachVerrechnungRentenabschlagZurRegelaltersgrenze;
                }
                else // VorgabeGesetzlicheRente.ZAHLAUF_BEKANNT
                {
                    teilweiseErwerbsminderungsrente = input.getBekannteGesetzlicheAltersrente();
                }
                // The first entry is the unincreased amount for the start year. The loop then
                // applies the yearly increase before each further year, up to the year before the
                // death year.
                gesetzlicheAltersrente.add(new BetragDatum(teilweiseErwerbsminderungsrente, jahr));
                // die Altersrente wird jaehrlich um die voraussichtliche GRV-Rentenerhoehung erhoeht:
                while (++jahr < input.getTodesDatum().getYear())
                {
                    // Plain compounding, e.g. 20000 at 2% gives 20400, then 20808.
                    teilweiseErwerbsminderungsrente = teilweiseErwerbsminderungsrente * (1 + input.getSteigerungGesetzlicheRente());
                    gesetzlicheAltersrente.add(new BetragDatum(teilweiseErwerbsminderungsrente, jahr));
                }
            }
            return gesetzlicheAltersrente;
        }

        // GRV 44
        private decimal ermittleGesetzlicheRegelaltersrente(decimal berechneteGesetzlicheRegelaltersrente)
        {
            // In both ERGEBNIS and ZAHLAUF_BEKANNT the known regular pension replaces the computed
            // one.
            if (input.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.BERECHNUNG)
            {
                return berechneteGesetzlicheRegelaltersrente;
            }
            return input.getBekannteGesetzlicheRegelaltersrente();
        }

        // GRV 46
        private decimal berechneRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze(decimal gesetzlicheRegelaltersrente, decimal deltaRenteWegenBeitragsjahreZurRegelaltersgrenze)
        {
            // Floored at 0, so a large negative delta cannot yield a negative pension.
            return Math.Max(0, gesetzlicheRegelaltersrente + deltaRenteWegenBeitragsjahreZurRegelaltersgrenze);
        }

        private decimal berechneRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze(decimal renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze, decimal deltaRenteWegenRentenabschlagZurRegelaltersgrenze)
        {
            // Equivalent to the reconciled amount × (1 + adjustment).
            return renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze + deltaRenteWegenRentenabschlagZurRegelaltersgrenze;
        }

        private decimal berechneZugangsfaktorAltersrente(decimal anpassungZugangsfaktor)
        {
            return 1 + anpassungZugangsfaktor;
        }

        // GRV 50
        private decimal berechneGesamtleistungswert(int vergangeneBeitragsjahre, int lueckeBeitragszeiten, decimal entgeltpunkteVergangeneJahre)
        {
            // Counts years, not an average: past contribution years plus the gap years. If that
            // count is 0, the method returns 0 instead of dividing.
            decimal durchschnittVergangeneUndAufschubzeit = vergangeneBeitragsjahre + lueckeBeitragszeiten;
            if (durchschnittVergangeneUndAufschubzeit == 0)
            {
                return 0;
            }
            // Average points per year, rounded to 4 decimal places, e.g. 20 points over 18 + 2
            // years gives 1.0.
            return MathUtilsJN.round(entgeltpunkteVergangeneJahre / durchschnittVergangeneUndAufschubzeit, 4);
        }

        private decimal berechneEntgeltpunkteZurechnungszeit(decimal zurechnungszeit, decimal gesamtleistungswert)
        {
            // The attributable years are valued at the average past points per year.
            return zurechnungszeit * gesamtleistungswert;
        }

        // GRV 51
        private int berechneLueckeBeitragszeiten()
        {
            // Only school and university years beyond 8 count as a gap, e.g. 10 years gives 2 and
            // 6 gives 0.
            return Math.Max(input.getAnzahlSchulHochschuljahreUeber17() - 8, 0);
        }

        // GRV 52
        private decimal berechneZurechnungszeit(int berechnungsJahr)
        {
            // The age is picked by calculation year: 62 before 2018, a fixed value per year from
            // 2018 to 2030, and 67 from 2031 on. The person's current age is then subtracted.
            // Example: 2024 gives 66 + 1/12 ≈ 66.0833, so age 40 gives about 26.0833.
            decimal zurechnungszeit = 62;
            if (berechnungsJahr == 2018)
            {
                zurechnungszeit = 62.25M;
            }
            else if (berechnungsJahr == 2019)
            {
                zurechnungszeit = 65 + 8M / 12;
            }
            else if (berechnungsJahr == 2020)
            {
                zurechnungszeit = 65.75M;
            }
            else if (berechnungsJahr == 2021)
            {
                zurechnungszeit = 65 + 10M / 12;
            }
            else if (berechnungsJahr == 2022)
            {
                zurechnungszeit = 65 + 11M / 12;
            }
            else if (berechnungsJahr == 2023)
            {
                zurechnungszeit = 66M;
            }
            else if (berechnungsJahr == 2024)
            {
                zurechnungszeit = 66 + 1M / 12;
            }
            else if (berechnungsJahr == 2025)
            {
                zurechnungszeit = 66 + 2M / 12;
            }
            else if (berechnungsJahr == 2026)
            {
                zurechnungszeit = 66.25M;
            }
            else if (berechnungsJahr == 2027)
            {
                zurechnungszeit = 66 + 4M / 12;
            }
            else if (berechnungsJahr == 2028)
            {
                zurechnungszeit = 66.5M;
            }
            else if (berechnungsJahr == 2029)
            {
                zurechnungszeit = 66 + 8M / 12;
            }
            else if (berechnungsJahr == 2030)
            {
                zurechnungszeit = 66 + 10M / 12;
            }
            else if (berechnungsJahr >= 2031)
            {
                zurechnungszeit = 67M;
            }
            return zurechnungszeit - input.getAlter();
        }

        private bool ermittleBerechnungGesetzlicheErwerbsminderungsrente(int vergangeneBeitragsjahre)
        {
            // No disability pension with fewer than 5 past contribution years or from age 62 on.
            if (vergangeneBeitragsjahre < 5 || input.getAlter() >= 62)
            {
                return false;
            }
            return true;
        }

        private decimal berechneVolleErwerbsminderungsrente(bool berechnungGesetzlicheErwerbsminderungsrente, decimal entgeltpunkteVergangeneJahre, decimal entgeltpunkteZurechnungszeit, decimal aktuellerRentenwert)
        {
            // Berechneter Rentenbetrag
            if (input.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.BERECHNUNG)
            {
                // Uses the current pension value, not a projected one, times the fixed factor
                // 0.892 and 12 months.
                if (berechnungGesetzlicheErwerbsminderungsrente)
                {
                    return (entgeltpunkteVergangeneJahre + entgeltpunkteZurechnungszeit) * aktuellerRentenwert * 0.892M * 12;
                }
                return 0;
            }
            else
            {
                // Outside BERECHNUNG, the known amount is returned regardless of the eligibility
                // flag.
                return input.getBekannteGesetzlicheVolleErwerbsminderungsrente();
            }
        }

        private decimal berechneTeilweiseErwerbsminderungsrente(decimal volleErwerbsminderungsrente)
        {
            return volleErwerbsminderungsrente * 0.5M;
        }

        // Teilrente bei Erwerbsminderung
        private decimal berechneRentenhoeheteilweiseBU(decimal teilweiseErwerbsminderungsrente)
        {
            // The partial amount is kept only when compareDate returns -1 against 2 Jan 1961; for
            // every other birth date the result is 0.
            if (input.getGeburtsdatum().compareDate(new DateTimeJN(1961, 1, 2)) == -1)
            {
                return teilweiseErwerbsminderungsrente;
            }
            return 0;
        }

        private decimal berechneRentenhoeheHalbwaisenrente(decimal volleErwerbsminderungsrente)
        {
            if (input.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.ZAHLAUF_BEKANNT)
            {
                return input.getBekannteGesetzlicheRentenhoeheHalbwaisenrente();
            }
            // 10% of the full disability pension per eligible child, e.g. 12000 with 2 children
            // gives 2400. In ERGEBNIS mode the base is the known full amount.
            return volleErwerbsminderungsrente * 0.10M * input.getAnzahlWaisenrentenberechtigteKinder();
        }

        private bool ermittleAltfallWitwenrente()
        {
            // Requires marriage before 2002 and either the person's birth year or the year from
            // getGeburtsdatumPA being before 1962.
            return input.isGeheiratetVor01012002() && (input.getGeburtsdatum().getYear() < 1962 || input.getGeburtsdatumPA().getYear() < 1962);
        }

        private decimal berechneEntgeltpunkteKindererziehung(bool altfallWitwenrente)
        {
            // Zero points for an Altfall or with no children. Otherwise 3.6360 for the first child
            // plus 1.8180 for each further one, e.g. 3 children gives 3.6360 + 2 × 1.8180 =
            // 7.2720.
            if (altfallWitwenrente || input.getAnzahlKinder() == 0)
            {
                return 0;
            }
            else if (input.getAnzahlKinder() == 1)
            {
                return 3.6360M;
            }
            else
            {
                return 3.6360M + (input.getAnzahlKinder() - 1) * 1.8180M;
            }
        }

        private decimal berechneEntgeltpunkteWitwenrente(decimal entgeltpunkteVergangeneJahre, decimal entgeltpunkteZurechnungszeit, decimal entgeltpunkteKindererziehung)
        {
            return entgeltpunkteVergangeneJahre + entgeltpunkteZurechnungszeit + entgeltpunkteKindererziehung;
        }

        private bool ermittleBerechnungGesetzlicheWitwenrente(int vergangeneBeitragsjahre)
        {
            // Requires marriage, at least 5 past contribution years and an age under 60. Marriage
            // is also checked by the caller.
            return input.isVerheiratet() && vergangeneBeitragsjahre >= 5 && input.getAlter() < 60;
        }

        private bool ermittleGrosseWitwenrente()
        {
            var kindUnter18 = input.isKindUnter18();
            // Under 45, the large widow pension depends on a child under 18; from 45 on it always
            // applies.
            if (input.getAlter() < 45)
            {
                return kindUnter18;
            }
            return true;
        }

        private decimal berechneRentenartfaktorWitwenrente(bool isGrosseWitwenrente, bool isAltfallWitwenrente)
        {
            // The factor is 0.6 for the large pension in an Altfall, 0.55 for the large pension
            // otherwise, and 0.25 for the small pension.
            if (isGrosseWitwenrente)
            {
                if (isAltfallWitwenrente)
                {
                    return 0.6M;
                }
                return 0.55M;
            }
            return 0.25M;
        }

        private decimal berechneRentenhoeheWitwenrente(bool isBerechnungGesetzlicheWitwenrente, decimal entgeltpunkteWitwenrente, decimal aktuellerRentenwert, decimal rentenartfaktorWitwenrente)
        {
            // Unlike the disability pension, ERGEBNIS mode computes this amount; only
            // ZAHLAUF_BEKANNT uses the known value.
            if (input.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.ZAHLAUF_BEKANNT)
            {
                return input.getBekannteGesetzlicheRentenhoeheWitwenrente();
            }
            else if (isBerechnungGesetzlicheWitwenrente)
            {
                // Annual amount: widow points × current pension value × type factor × 0.892 × 12.
                return entgeltpunkteWitwenrente * aktuellerRentenwert * rentenartfaktorWitwenrente * 0.892M * 12;
            }
            return 0;
        }

        private bool validateInput()
        {
            return true;
        }

    }
}
