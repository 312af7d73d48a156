/*
 * Turns a customer's per-person income inputs into annual or monthly figures for display texts,
 * lifetime totals, social-insurance and wage-tax bases, household sums and a chart table. Most
 * figures come from one of two sources: an income item's amount grown by its yearly raise rate in
 * berechneEinnahme, or Einkommen objects built by getEinkommen and asked for one year's amount.
 * The calculation year, read from the application context, is year zero for growth and the default
 * year. Retirement start years and the desired statutory pension age cut off earned income. Net
 * figures combine these sums with the social-insurance, wage-tax and tax services, and all members
 * are static, keeping no state apart from one constant cap.
 */
using System;
using System.Data;
using Common_Base.Application;
using Common_Core.Model.Adapter.Lohnsteuer;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Lohnsteuer.Input;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using ZaldeNor.Steuer.Input;

namespace Common_Core.Module
{
    //
    //		 * Modul zur Berechnung der Einnahmen.
    //		 

    public class ModulEinkommen
    {

        /// <summary>
        /// Upper bound on an entered income value; setEinkommen clamps the incoming value to it
        /// before any conversion from a monthly figure.
        /// </summary>
        private static readonly decimal MAX_Einkommen = 12157521.91M;

        //
        //		 * Generiert abhängig vom Einkommenswert und der Berufsgruppe einen 'Beschreibungstext' für die Ausgabe.
        //		 *
        //		 * @param berufsgruppe
        //		 *            Enum
        //		 * @return Ergebnis des Textes (z.B. "Bruttoarbeitslohn")
        //		 

        public static string getTextArbeitseinkommen(Berufsgruppe? berufsgruppe)
        {
            // The same six occupational groups share one label here and in the two sibling text
            // methods; a null group matches no comparison and reaches the final fallback label.
            if ((berufsgruppe == Berufsgruppe.PENSIONAER) || (berufsgruppe == Berufsgruppe.BEAMTE_ANGESTELLTE) || ((berufsgruppe == Berufsgruppe.SELBSTSTAENDIG_LANDWIRTE) || (berufsgruppe == Berufsgruppe.FREIBERUFLER) || (berufsgruppe == Berufsgruppe.ARBEITER) || (berufsgruppe == Berufsgruppe.BEAMTE)))
            {
                return "Bruttogehalt";
            }
            else if (berufsgruppe == Berufsgruppe.GERINGFUEGIG_BESCHAEFTIGTE)
            {
                return "Minijobgehalt";
            }
            else if (berufsgruppe == Berufsgruppe.WEITERE_EINNAHMEN)
            {
                // Only this annual text has a label of its own for the group with further income;
                // the lifetime and net variants send that group to their fallback label.
                return "Einnahmen";
            }
            else if (berufsgruppe == Berufsgruppe.SELBSTSTAENDIG_SONSTIGE)
            {
                return "selbständige/gewerbliche Einkünfte";
            }
            else
            {
                return "kein Arbeitseinkommen";
            }
        }


        //
        //		 * Generiert abhängig vom Einkommenswert und der Berufsgruppe einen 'Beschreibungstext' für die Ausgabe.
        //		 *
        //		 * @param berufsgruppe
        //		 *            Enum
        //		 * @return Ergebnis des Textes (z.B. "Bruttoarbeitslohn")
        //		 

        public static string getTextLebensarbeitseinkommen(Berufsgruppe? berufsgruppe)
        {
            // Minijob and other self-employed persons share the lifetime label below, while the
            // group with further income falls through to the "kein" label.
            if ((berufsgruppe == Berufsgruppe.PENSIONAER) || (berufsgruppe == Berufsgruppe.BEAMTE_ANGESTELLTE) || ((berufsgruppe == Berufsgruppe.SELBSTSTAENDIG_LANDWIRTE) || (berufsgruppe == Berufsgruppe.FREIBERUFLER) || (berufsgruppe == Berufsgruppe.ARBEITER) || (berufsgruppe == Berufsgruppe.BEAMTE)))
            {
                return "Lebensbruttogehalt";
            }
            else if ((berufsgruppe == Berufsgruppe.GERINGFUEGIG_BESCHAEFTIGTE) || ((berufsgruppe == Berufsgruppe.SELBSTSTAENDIG_SONSTIGE)))
            {
                return "Lebenseinkommen";
            }
            else
            {
                return "kein Lebenseinkommen";
            }
        }

        //
        //		 * Generiert abhängig vom Einkommenswert und der Berufsgruppe einen 'Beschreibungstext' für die Ausgabe.
        //		 *
        //		 * @param berufsgruppe
        //		 *            Enum
        //		 * @return Ergebnis des Textes (z.B. "Bruttoarbeitslohn")
        //		 

        public static string getTextNettoarbeitseinkommen(Berufsgruppe? berufsgruppe)
        {
            // Same grouping as getTextArbeitseinkommen with the net label for employees and
            // pensioners; minijob and other self-employed income reuse the labels of the annual
            // gross text method.
            if ((berufsgruppe == Berufsgruppe.PENSIONAER) || (berufsgruppe == Berufsgruppe.BEAMTE_ANGESTELLTE) || ((berufsgruppe == Berufsgruppe.SELBSTSTAENDIG_LANDWIRTE) || (berufsgruppe == Berufsgruppe.FREIBERUFLER) || (berufsgruppe == Berufsgruppe.ARBEITER) || (berufsgruppe == Berufsgruppe.BEAMTE)))
            {
                return "Nettogehalt";
            }
            else if (berufsgruppe == Berufsgruppe.GERINGFUEGIG_BESCHAEFTIGTE)
            {
                return "Minijobgehalt";
            }
            else if (berufsgruppe == Berufsgruppe.SELBSTSTAENDIG_SONSTIGE)
            {
                return "selbständige/gewerbliche Einkünfte";
            }
            else
            {
                return "kein Nettoarbeitseinkommen";
            }
        }

        //
        //		 * Berechnung des aktuellen, indexierten Einkommens. Abhängig von der Berufsgruppe wird ein Einkommen
        //		 * zurückgeliefert.
        //		 *
        //		 * @param kunde
        //		 *            Kunde-Instanz
        //		 * @return Einkommen
        //		 

        public static decimal getArbeitseinkommenAktuellesJahr(Kunde kunde, VIPA vipa, bool monatswert)
        {
            // Passes zero years of growth and the calculation year itself, so the result is the
            // entered base amount, or zero when that year already lies at or after the applicable
            // end year.
            return getArbeitseinkommenJahrI(kunde, vipa, 0, monatswert, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
        }

        //
        //		 * Berechnung des künftigen, indexierten Einkommens. Abhängig von der Berufsgruppe wird ein Einkommen
        //		 * zurückgeliefert.
        //		 *
        //		 * @param kunde
        //		 *            Kunde-Instanz
        //		 * @param zeitraum
        //		 *            Anzahl Jahre
        //		 * @return Einkommen
        //		 

        private static decimal getArbeitseinkommenJahrI(Kunde kunde, VIPA vipa, int zeitraum, bool monatswert, int jahr)
        {
            // Stays zero when the year is at or after the end year of the matching income source,
            // so callers summing over years get no contribution after retirement. The occupational
            // group selects exactly one income item; the person's other items are ignored here.
            decimal einkommen = 0;

            //Summe sozialversicherungspflichtiges Brutto
            switch (kunde.getPerson(vipa).getBerufsgruppe())
            {
                case Berufsgruppe.SELBSTSTAENDIG_SONSTIGE:
                    // The person's own retirement start year is exclusive: the income counts only
                    // for years strictly before it.
                    if (jahr >= kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear())
                        break;

                    einkommen = berechneEinnahme(kunde.getPerson(vipa).getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit(), monatswert, zeitraum);
                    break;
                // Minijob income follows the same rule as self-employment: counted up to, but not
                // including, the person's retirement start year.
                case Berufsgruppe.GERINGFUEGIG_BESCHAEFTIGTE:
                    if (jahr >= kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear())
                        break;

                    einkommen = berechneEinnahme(kunde.getPerson(vipa).getEinnahmen().getMiniJobGehalt(), monatswert, zeitraum);
                    break;
                case Berufsgruppe.WEITERE_EINNAHMEN:
                    // For further income of a married couple the end is the earlier of both
                    // partners' retirement start years, so this income stops as soon as either one
                    // retires; otherwise only this person's year applies.
                    int ende = kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear();
                    if (kunde.isVerheiratet())
                    {
                        ende = Math.Min(kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VIPA_1).getYear(), kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VIPA_2).getYear());
                    }

                    if (jahr >= ende)
                        break;

                    einkommen = berechneEinnahme(kunde.getPerson(vipa).getEinnahmen().getWeitereEinnahmen(), monatswert, zeitraum);
                    break;
                // All remaining groups, including a null group, use the gross salary, ending at
                // the retirement start year or, with a statutory old-age pension, possibly
                // earlier.
                default:
                    int vipaEnde = kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear();
                    if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
                    {
                        DateTimeJN vipaBirthday = kunde.getPerson(vipa).getGeburtsdatum();
                        // The first statutory pension entry of this person supplies the desired
                        // entry age; adding it to the birth date yields the year the pension age
                        // is reached. This expects the GRV list to hold at least one entry and
                        // that entry to be a GesetzlicheRente.
                        int birthYear = vipaBirthday.addYears(((GesetzlicheRente)kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GRV, vipa).get(0)).getAlterGewuenschterRenteneintrittGRV()).getYear();
                        // Birthdays from the second of December onward push the end one year
                        // later. Example: born on the 15th of December with entry age 67, birth
                        // year plus 67 gives Y and the end becomes Y + 1; born on the 1st of
                        // December, the end stays Y.
                        if ((vipaBirthday.getMonth() == 12) && (vipaBirthday.getDay() > 1))
                        {
                            birthYear++;
                        }

                        // The earlier of retirement start and pension-age year wins, so a later
                        // planned retirement never extends the gross salary beyond the statutory
                        // entry year.
                        vipaEnde = Math.Min(vipaEnde, birthYear);
                    }

                    // The end year is exclusive here as well: the gross salary counts only for
                    // years strictly before vipaEnde.
                    if (jahr < vipaEnde)
                        einkommen = berechneEinnahme(kunde.getPerson(vipa).getEinnahmen().getBruttogehalt(), monatswert, zeitraum); // Lohnsteuerpflichtiges Brutto
                    break;
            }

            return einkommen;
        }

        //
        //		 * Berechnung des indexierten Einkommens abhängig von Einnahme, Gehaltssteigerung und Zeitraum.
        //		 *
        //		 * @param zeitraum
        //		 *            Anzahl Jahre
        //		 * @param einnahme
        //		 *            Inputblatt_InputEinnahmen Instanz
        //		 * @return Einkommen
        //		 

        private static decimal berechneEinnahme(IEinnahme einnahme, bool monatswert, int zeitraum)
        {
            // Growth is compounded yearly as amount times (1 + rate) to the power of zeitraum.
            // Example: 40000 with rate 0.02 and zeitraum 3 gives 40000 × 1.061208 = 42448.32. The
            // power is computed in double and converted back, so results can differ from exact
            // decimal arithmetic in the last digits.
            decimal wert = einnahme.getBetragswert() * (decimal)Math.Pow((double)(1M + einnahme.getGehaltssteigerung()), zeitraum);
            if (monatswert)
            {
                // The monthly value divides the annual amount by the number of salary payments,
                // not by twelve: with 12 payments the example above becomes 3537.36, with 13 it is
                // lower. A payment count of zero makes this decimal division throw a
                // DivideByZeroException.
                wert /= einnahme.getAnzahlMonatsGehaelter();
            }

            return wert;
        }

        //
        //		 * de
        //		 * Berechnung des aktuellen, indexierten Lebenseinkommens. Abhängig von der Berufsgruppe wird ein
        //		 * Lebenseinkommen zurückgeliefert.
        //		 *
        //		 * @param kunde
        //		 *            Kunde-Instanz
        //		 * @return Lebenseinkommen
        //		 *

        public static decimal getLebensArbeitseinkommen(Kunde kunde, VIPA vipa, int startjahr, int endjahr)
        {
            // A start year of zero is a flag meaning only the calculation year, not a year number;
            // in that case endjahr is ignored.
            decimal lebensGehalt = 0;

            // aktuelle Jahr
            if (startjahr == 0)
            {
                decimal arbeitsEinkommen = getArbeitseinkommenJahrI(kunde, vipa, 0, false, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
                lebensGehalt = arbeitsEinkommen;
            }
            else
            {
                // Jahre, für die Eingabe gemacht wurde
                int zeitJahr = endjahr - startjahr;
                // Sums endjahr - startjahr years, using i both as the growth exponent and as the
                // offset from startjahr. Example: start Y and end Y + 3 add the years Y, Y + 1 and
                // Y + 2 with growth exponents 0, 1 and 2, so growth is counted from startjahr. If
                // endjahr is not above startjahr the sum stays zero.
                for (int i = 0; i < zeitJahr; i++)
                {
                    // addieren pro Jahr
                    decimal arbeitsEinkommen = getArbeitseinkommenJahrI(kunde, vipa, i, false, startjahr + i);
                    lebensGehalt += arbeitsEinkommen;
                }
            }

            return lebensGehalt;
        }

        //
        //		 * de
        //		 * Berechnung des Netto-Lebenseinkommens für pens, Beamte, Angestelle.
        //		 *

        public static decimal getNettoLebensArbeitseinkommen(Kunde kunde, VIPA vipa, decimal nettolohn, int startjahr, int endjahr)
        {
            // Holds the result for every branch despite its name; for the group with further
            // income no branch runs and zero is returned.
            decimal brutto = new decimal(0);
            // Minijob and other self-employed persons get their gross lifetime income instead, and
            // the nettolohn argument is not used for them.
            if ((kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIG_SONSTIGE) || (kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.GERINGFUEGIG_BESCHAEFTIGTE))
            {
                brutto = getLebensArbeitseinkommen(kunde, vipa, startjahr, endjahr);
            }
            else if (kunde.getPerson(vipa).getBerufsgruppe() != Berufsgruppe.WEITERE_EINNAHMEN)
            {
                // aktuelle Jahr
                if (startjahr == endjahr)
                {
                    // Equal start and end years mean only the current year, taken without growth;
                    // getNettoArbeitseinkommenAktuellesJahr relies on this by passing zero for
                    // both.
                    decimal arbeitsEinkommen = getNettolohnJahrI(kunde.getPerson(vipa), nettolohn, 0);
                    brutto = arbeitsEinkommen;
                }
                else
                {
                    // Jahre, für die Eingabe gemacht wurde
                    int zeitJahr = endjahr - startjahr;
                    // Same year loop as getLebensArbeitseinkommen, but each year is the current
                    // net wage grown by the gross salary raise rate; neither retirement start nor
                    // pension age is checked, so every year in the range contributes.
                    for (int i = 0; i < zeitJahr; i++)
                    {
                        // addieren pro Jahr
                        decimal arbeitsEinkommen = getNettolohnJahrI(kunde.getPerson(vipa), nettolohn, i);
                        brutto += arbeitsEinkommen;
                    }
                }
            }

            return brutto;
        }

        //
        //		 * de
        //		 * Berechnung des aktuellen, indexierten Lebensnettogehalts für Pens, Beamte, Angestellte.
        //		 *

        public static decimal getNettolohnAktuellesJahr(IPerson personendaten, decimal nettolohn)
        {
            // A net wage entered by the user takes precedence over the value passed in by the
            // caller.
            if (personendaten.getEinnahmen().isVorgabeNettolohn())
            {
                return personendaten.getEinnahmen().getNettolohnBekannt();
            }

            return nettolohn;
        }

        //
        //		 * de
        //		 * Berechnung des indexierten, künftigen Lebensnettogehalts.
        //		 *

        private static decimal getNettolohnJahrI(IPerson personendaten, decimal nettolohn, int zeitraum)
        {
            // Uses the raise rate of the gross salary item for every group. Example: net 2500 with
            // rate 0.02 and zeitraum 2 gives 2500 × 1.0404 = 2601.
            return getNettolohnAktuellesJahr(personendaten, nettolohn) * (decimal)Math.Pow((double)(1 + personendaten.getEinnahmen().getBruttogehalt().getGehaltssteigerung()), zeitraum);
        }

        //
        //		 * Berechnung des relevanten, indexierten, Nettoeinkommens. Abhängig von der Berufsgruppe wird ein Einkommen
        //		 * zurückgeliefert.
        //		 *
        //		 * @param kunde
        //		 *            Kunde-Instanz
        //		 * @return Einkommen
        //		 

        public static decimal getNettoArbeitseinkommenAktuellesJahr(Kunde kunde, VIPA vipa, decimal nettolohn)
        {
            // Zero for both years selects the current-year branches of
            // getNettoLebensArbeitseinkommen, and, for minijob and other self-employed persons, of
            // getLebensArbeitseinkommen.
            return getNettoLebensArbeitseinkommen(kunde, vipa, nettolohn, 0, 0);
        }


        //
        //		 * de
        //		 * Setzt die Einnahmen (Bruttogehalt, Ausgaben) z.B. im Dialog.
        //		 *
        //		 * @param personendaten
        //		 *            Personendaten abhängig von VIPA
        //		 * @param wert
        //		 *            Einnahmebetrag
        //		 *
        //		 * @return Einkommen, wieder in Monatswert umgerechnet, wenn das Gehalt monatlich abgefragt wird
        //		 

        public static decimal setEinkommen(IPerson personendaten, decimal wert, bool monatswert)
        {
            // The cap is applied to the value as entered, so a monthly input is capped first and
            // only then multiplied by the number of payments; the stored annual amount can
            // therefore exceed MAX_Einkommen.
            if (wert > MAX_Einkommen)
            {
                wert = MAX_Einkommen;
            }

            // The occupational group decides which single income item receives the value,
            // mirroring the selection in getArbeitseinkommenJahrI; all other items stay unchanged.
            switch (personendaten.getBerufsgruppe())
            {
                case Berufsgruppe.SELBSTSTAENDIG_SONSTIGE:
                    if (monatswert)
                    {
                        // Monthly input is turned into an annual amount with the item's own
                        // payment count, the inverse of the division in berechneEinnahme.
                        wert = wert * personendaten.getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getAnzahlMonatsGehaelter();
                    }

                    personendaten.getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().setBetragswert(wert);
                    break;
                case Berufsgruppe.GERINGFUEGIG_BESCHAEFTIGTE:
                    if (monatswert)
                    {
                        wert = wert * personendaten.getEinnahmen().getMiniJobGehalt().getAnzahlMonatsGehaelter();
                    }

                    // The minijob limit is the monthly threshold of the calculation year times
                    // twelve, compared after conversion to an annual value. Example: with a
                    // threshold of 520 the maximum is 6240, so 600 per month over 12 payments,
                    // 7200, is stored as 6240.
                    decimal maximum = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getMinijobgrenze() * 12;
                    if (wert > maximum)
                    {
                        wert = maximum;
                    }

                    personendaten.getEinnahmen().getMiniJobGehalt().setBetragswert(wert);
                    break;
                case Berufsgruppe.WEITERE_EINNAHMEN:
                    if (monatswert)
                    {
                        wert = wert * personendaten.getEinnahmen().getWeitereEinnahmen().getAnzahlMonatsGehaelter();
                    }

                    personendaten.getEinnahmen().getWeitereEinnahmen().setBetragswert(wert);
                    break;
                // Every other group, including a null group, writes to the gross salary item.
                default:
                    if (monatswert)
                    {
                        wert = wert * personendaten.getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter();
                    }

                    personendaten.getEinnahmen().getBruttogehalt().setBetragswert(wert);
                    break;
            }
            // Returns the annual value actually stored, after capping and any monthly conversion,
            // so a caller can show the corrected figure.
            return wert;
        }

        //
        //		 * Methode zur Gewinnung des Werts, welcher für die Berechnung des beruflichen Einkommens herangezogen wird
        //		 *
        //		 * @return incomeValue Wert der berücksichtigten Einnahmen
        //		 

        public static decimal getBeruflicheEinkommenJahrI(Kunde kunde, VIPA vipa, int zeitraum, bool monatswert, int jahr)
        {
            // Sums self-employment, minijob and gross salary regardless of the occupational group,
            // so a person with several of these items gets all of them, unlike
            // getArbeitseinkommenJahrI which picks one.
            decimal selbstEinkommen = 0;
            decimal miniJobEinkommen = 0;

            // Self-employment and minijob income end at the person's retirement start year,
            // exclusive.
            if (jahr < kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear())
            {
                selbstEinkommen = berechneEinnahme(kunde.getPerson(vipa).getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit(), monatswert, zeitraum);
                miniJobEinkommen = berechneEinnahme(kunde.getPerson(vipa).getEinnahmen().getMiniJobGehalt(), monatswert, zeitraum);
            }

            decimal bruttoEinkommen = 0;
            int bruttoEnde = kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear();
            if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
            {
                // The gross salary may end earlier, at the year in which the desired statutory
                // entry age is reached, taken directly from the birth date plus that age.
                int vipaEnde = kunde.getPerson(vipa).getGeburtsdatum().addYears(((GesetzlicheRente)kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GRV, vipa).get(0)).getAlterGewuenschterRenteneintrittGRV()).getYear();
                bruttoEnde = Math.Min(bruttoEnde, vipaEnde);
            }

            if (jahr < bruttoEnde)
            {
                bruttoEinkommen = berechneEinnahme(kunde.getPerson(vipa).getEinnahmen().getBruttogehalt(), monatswert, zeitraum);
            }

            // Each part grows with its own raise rate; any part outside its year range contributes
            // zero.
            return selbstEinkommen + miniJobEinkommen + bruttoEinkommen;
        }

        //
        //		 * Methode zur Generierung eines Einkommens mit bestimmten Paramtern
        //		 *
        //		 * @param einkommensart EinkommensartenEnum, die zu verwendende Einkommensart
        //		 * @param personendaten Personendaten
        //		 * @param startjahr Startjahr
        //		 * @param endjahr Endjahr
        //		 * @return Einkommen das erzeugte Einkommen
        //		 

        public static Einkommen getEinkommen(Einkommensart einkommensart, IPerson personendaten, int startjahr, int endjahr)
        {

            // Einkommen receives the last included year, so endjahr itself is exclusive. Example:
            // endjahr Y gives an income running from startjahr through Y - 1.
            int year = (endjahr - 1);
            IEinnahme einnahme = personendaten.getEinnahmen().getEinnahme(einkommensart);
            Einkommen einkommen;
            // For the minijob type the taxable share is passed in the argument position where the
            // other types pass their Werbungskosten, so both of the last two arguments hold the
            // same value.
            if (einkommensart == Einkommensart.MINIJOBGEHALT)
            {
                einkommen = new Einkommen(einnahme.getBetragswert(), einnahme.getGehaltssteigerung(), startjahr, year, einkommensart, einnahme.getSteuerpflichtigerAnteil(), einnahme.getSteuerpflichtigerAnteil());
            }
            else
            {
                einkommen = new Einkommen(einnahme.getBetragswert(), einnahme.getGehaltssteigerung(), startjahr, year, einkommensart, einnahme.getWerbungskosten(), einnahme.getSteuerpflichtigerAnteil());
        
            }
            return einkommen;
        }

        //
        //		 * Methode zur Ermittlung der im Versorgungsweg angelegten Beistände als Einkommen
        //		 *
        //		 * @param Inputblatt_KVPKVVersorgungswegBestand einzelner Versorgungsweg
        //		 * @return Liste der Einkommen
        //		 

        private static IListJN<Einkommen> fillVersorgungswegList(IListJN<VersorgungswegBestand> versorgungswegBestandsListe, VIPA vipa)
        {
            // Collects the income lists of every Versorgungsweg entry belonging to the given
            // person, in list order; entries of the other person are skipped and an empty input
            // yields an empty list.
            IListJN<Einkommen> eventualfallList = new ListJN<Einkommen>();
            foreach (VersorgungswegBestand bestand in versorgungswegBestandsListe)
            {
                if (bestand.getVipa() == vipa)
                {
                    eventualfallList.addAll(bestand.getListVersorgungswegAlsEinkommen());
                }
            }

            return eventualfallList;
        }

        //
        //		 * Methode zur Befüllung der möglichen Einkommen, welche ein KV-muss-Versicherter erzielen kann
        //		 *
        //		 * @param Personendaten Person
        //		 * @param jahr Startjahr
        //		 * @param endjahr Endjahr
        //		 * @return Liste der Einkommen
        //		 

        private static IListJN<Einkommen> fillEinkommenList(IPerson personendaten, int jahr, int endjahr)
        {
            // Builds one Einkommen per income type, all sharing the same start and end years, so
            // the sums below can query every type for a single year.
            IListJN<Einkommen> einkommenList = new ListJN<Einkommen>();
            einkommenList.add(getEinkommen(Einkommensart.BRUTTOARBEITSLOHN, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.SELBSTAENDIG, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.MIET_VERPACHTUNGSEINKOMMEN, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.ZINSEINKOMMEN, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.WEITERE_EINNAHMEN, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.MINIJOBGEHALT, personendaten, jahr, endjahr));

            return einkommenList;
        }

        //
        //		 * Methode zur einmalige Summenberechnung für KVPKV
        //		 *
        //		 * @param Personendaten personendaten
        //		 * @param startjahr Startjahr
        //		 * @param endjahr Endjahr
        //		 * @param Inputblatt_KVPKVVersorgungswegBestand versorgungswegBestand
        //		 * @param vipa VIPA
        //		 * @return das Einkommen
        //		 

        public static decimal getSummeAlleEinnahmenJahrI(IPerson personendaten, int jahr, IListJN<VersorgungswegBestand> versorgungswegBestandsListe, VIPA vipa, int endjahr)
        {
            // Uses the calculation year as the start year of each Einkommen, so growth is measured
            // from there.
            return getSummeAlleEinnahmenJahrI(personendaten, jahr, versorgungswegBestandsListe, vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), endjahr);
        }

        //
        //		 * Methode zur einmalige Summenberechnung für KVPKV
        //		 *
        //		 * @param Personendaten personendaten
        //		 * @param startjahr Startjahr
        //		 * @param endjahr Endjahr
        //		 * @param Inputblatt_KVPKVVersorgungswegBestand versorgungswegBestand
        //		 * @param vipa VIPA
        //		 * @return das Einkommen
        //		 

        private static decimal getSummeAlleEinnahmenJahrI(IPerson personendaten, int jahr, IListJN<VersorgungswegBestand> versorgungswegBestandsListe, VIPA vipa, int startjahr, int endjahr)
        {
            // jahr is the year being evaluated, while startjahr and endjahr set the range of the
            // Einkommen objects; endjahr also decides which branch below applies.
            decimal einkommen = 0;

            // Both lists are rebuilt on every call, so getSummeEinnahmenAlleJahre builds them
            // again for each year.
            IListJN<Einkommen> einkommenList = fillEinkommenList(personendaten, startjahr, endjahr);
            IListJN<Einkommen> versList = fillVersorgungswegList(versorgungswegBestandsListe, vipa);

            // Before endjahr all six own income types count for both persons.
            if (jahr < endjahr)
            {
                // für den noch künftigen Zeitraum
                foreach (Einkommen einkommenProperty in einkommenList)
                {
                    einkommen += einkommenProperty.getBetragJahrI(jahr);
                }

                //addiere Inputblatt_KVPKVVersorgungswegBestand
                foreach (Einkommen einkommenVersprop in versList)
                {
                    // Versorgungsweg incomes are added before endjahr only for the second person;
                    // for the first person they are left out of these years.
                    if (vipa == VIPA.VIPA_2)
                    { // nur für partner
                        einkommen += einkommenVersprop.getBetragJahrI(jahr);
                    }
                }

            }
            else
            {
                // nach Rentenbeginn
                foreach (Einkommen einkommenProperty in einkommenList)
                {
                    // From endjahr on, own incomes count only for the second person and only for
                    // gross wage, minijob and self-employment; rent, interest and further income
                    // are dropped, and the first person gets no own income from this loop.
                    if (vipa == VIPA.VIPA_2)
                    { // add Partnerdaten
                        if (einkommenProperty.getEinkommensart() == Einkommensart.BRUTTOARBEITSLOHN ||
                                einkommenProperty.getEinkommensart() == Einkommensart.MINIJOBGEHALT ||
                                einkommenProperty.getEinkommensart() == Einkommensart.SELBSTAENDIG)
                        { // für Partner
                            einkommen += einkommenProperty.getBetragJahrI(jahr);
                        }
                    }
                }

                // From endjahr on Versorgungsweg incomes count for both persons, unlike before
                // endjahr, where only the second person's were added.
                foreach (Einkommen einkommenVersprop in versList)
                {
                    einkommen += einkommenVersprop.getBetragJahrI(jahr);
                }

            }

            return einkommen;
        }

        //
        //		 * Methode zur Summenberechnung für KPGRV, welche noch Prognosen für die zukünftigen Äquivilanzbeträge berechnet
        //		 *
        //		 * @param Personendaten personendaten
        //		 * @param todesjahr Todesjahr
        //		 * @param Inputblatt_KVPKVVersorgungswegBestand versorgungswegBestand
        //		 * @param vipa VIPA
        //		 * @return Liste der einzelnen Einkommen
        //		 

        public static IListJN<BetragDatum> getSummeEinnahmenAlleJahre(IPerson personendaten, int todesjahr, IListJN<VersorgungswegBestand> versorgungswegBestandsListe, VIPA vipa, int endjahr)
        {
            // Delegates with the calculation year as start for the year loop and for the Einkommen
            // objects.
            return getSummeEinnahmenAlleJahre(personendaten, todesjahr, versorgungswegBestandsListe, vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), endjahr);
        }

        //
        //		 * Methode zur Ermittlung, ob die einzelnen Beträge bei Tod das minimale Grundrecht des partners decken
        //		 *
        //		 * @param Personendaten personendaten
        //		 * @param todesjahr Todesjahr
        //		 * @param Inputblatt_KVPKVVersorgungswegBestand versorgungswegBestand
        //		 * @param vipa VIPA
        //		 * @return der summenBetrag, welcher im Todesfall zur Verfügung steht
        //		 

        private static IListJN<BetragDatum> getSummeEinnahmenAlleJahre(IPerson personendaten, int todesjahr, IListJN<VersorgungswegBestand> versorgungswegBestandsListe, VIPA vipa, int startjahr, int endjahr)
        {
            IListJN<BetragDatum> summenBetrag = new ListJN<BetragDatum>();

            // One BetragDatum per year from startjahr up to, but not including, todesjahr; if
            // todesjahr is not after startjahr the list is empty. Example: start Y and todesjahr Y
            // + 3 give three entries for Y, Y + 1 and Y + 2.
            for (int i = startjahr; i < todesjahr; i++)
            {
                summenBetrag.add(new BetragDatum(getSummeAlleEinnahmenJahrI(personendaten, i, versorgungswegBestandsListe, vipa, startjahr, endjahr), i));
            }

            return summenBetrag;
        }

        //
        //		 * Methode zur Ermittlung der aktuell zur Verfügung stehenden Betragssumme aus Einnahmen
        //		 *
        //		 * @param Personendaten personendaten
        //		 * @param vipa VIPA
        //		 * @return der summenBetrag, welcher im Todesfall zur Verfügung steht
        //		 

        public static decimal getSummeEinnahmenAktuellesJahr(IPerson personendaten)
        {
            // Adds the six stored base amounts as entered, with no growth, no end year and no
            // monthly conversion.
            return personendaten.getEinnahmen().getBruttogehalt().getBetragswert()
                    + personendaten.getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getBetragswert()
                    + personendaten.getEinnahmen().getZinseinnahmen().getBetragswert()
                    + personendaten.getEinnahmen().getHeutigeMieteinnahmen().getBetragswert()
                    + personendaten.getEinnahmen().getMiniJobGehalt().getBetragswert()
                    + personendaten.getEinnahmen().getWeitereEinnahmen().getBetragswert();
        }

        //
        //		 * (Monats-)Gesamtbetrag Nettogehalt, RNE
        //		 *
        //		 * @param kunde
        //		 * @return Brutto-Gehalt
        //		 

        public static decimal getSozialversicherungspflichtigesBrutto(Kunde kunde, VIPA vipa, int year, decimal bavBeitragUKDZ_AG)
        {
            // Passes the minijob flag as true and forwards the given employer contribution, which
            // the other overload then uses instead of querying ModulBAV.
            return getSozialversicherungspflichtigesBrutto(kunde, vipa, year, true, bavBeitragUKDZ_AG);
        }

        //
        //		 * (Monats-)Gesamtbetrag Nettogehalt, RNE
        //		 *
        //		 * @param kunde
        //		 * @return Brutto-Gehalt
        //		 

        public static decimal getSozialversicherungspflichtigesBrutto(Kunde kunde, VIPA vipa, int year, bool mitMinijob = true, decimal bavBeitragUKDZ_AG = decimal.MinValue)
        {

            // The end year for the gross salary follows the same rule as in
            // getArbeitseinkommenJahrI: retirement start year, or the pension-age year if earlier,
            // with birthdays from the second of December pushing that year one later.
            int vipaEnde = kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear();
            if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
            {
                int birthYear = kunde.getPerson(vipa).getGeburtsdatum()
                    .addYears(((GesetzlicheRente)kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GRV, vipa).get(0)).getAlterGewuenschterRenteneintrittGRV()).getYear();
                if ((kunde.getPerson(vipa).getGeburtsdatum().getDay() >= 2) && kunde.getPerson(vipa).getGeburtsdatum().getMonth() == 12)
                {
                    birthYear++;
                }

                vipaEnde = Math.Min(vipaEnde, birthYear);
            }

            // The Einkommen starts in the calculation year and, through getEinkommen, runs through
            // vipaEnde - 1.
            Einkommen gesamtBrutto = getEinkommen(Einkommensart.BRUTTOARBEITSLOHN, kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), vipaEnde);

            // falls Minijob allgemein, muss er extra zum SV-pflichtigen hinzugerechnet werden	
            if (mitMinijob && kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.GERINGFUEGIG_BESCHAEFTIGTE)
            {
                // For a minijob person the minijob income replaces the gross salary as the basis
                // rather than being added to it; passing false for mitMinijob keeps the gross
                // salary.
                gesamtBrutto = getEinkommen(Einkommensart.MINIJOBGEHALT,
                        kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), vipaEnde);
            }

            // Freelancers get zero before any ModulBAV contribution is evaluated, whatever their
            // income.
            if (kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.FREIBERUFLER)
            {
                return 0;
            }

            int jahr = year;
            // Years before the calculation year are raised to it, so past years are evaluated as
            // the calculation year.
            if (jahr < AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
            {
                jahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
            }

            // decimal.MinValue marks a missing employer contribution, so the default parameter
            // triggers the ModulBAV lookup while any real value, including zero, is used as given.
            if (bavBeitragUKDZ_AG == decimal.MinValue)
            {
                bavBeitragUKDZ_AG = ModulBAV.getBAVBeitragUKDZ_AG(kunde, vipa, jahr);
            }

            // Adds the three employer contributions to the gross amount of the year and subtracts
            // ModulBAV.getBAVBeitragSV, which is computed with the same employer amount, so the
            // given or looked-up value feeds both terms.
            return gesamtBrutto.getBetragJahrI(jahr) + ModulBAV.getBAVBeitrag363_AG(kunde, vipa, jahr) + ModulBAV.getBAVBeitrag100_AG(kunde, vipa, jahr) + bavBeitragUKDZ_AG - ModulBAV.getBAVBeitragSV(kunde, vipa, jahr, bavBeitragUKDZ_AG);
        }

        //
        //		 * (Monats-)Gesamtbetrag Nettogehalt, FO
        //		 *
        //		 * @param kunde
        //		 * @return Brutto-Gehalt
        //		 

        public static decimal getLohnsteuerflichtigesBrutto(Kunde kunde, VIPA vipa, int year)
        {

            // Here the gross salary runs only until the retirement start year, without the
            // pension-age end, the minijob replacement or the clamping of past years used for the
            // social-insurance basis.
            Einkommen gesamtBrutto = getEinkommen(Einkommensart.BRUTTOARBEITSLOHN, kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear());
            // The tax-relevant company pension contribution of the year is deducted before the
            // amount is spread over the payments.
            decimal monatsBrutto = gesamtBrutto.getBetragJahrI(year) - ModulBAV.getBAVBeitragSteuer(kunde, vipa, year);
            // Divides by the number of salary payments and multiplies by twelve, spreading extra
            // payments over the year. Example: 50000 gross minus a 2000 contribution with 13
            // payments gives 48000 / 13 × 12 = 44307.69.
            monatsBrutto = monatsBrutto / kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter() * 12;
            // A contribution larger than the gross amount would give a negative value, which is
            // raised to zero.
            return Math.Max(monatsBrutto, 0);
        }

        //
        //		 * Methode zur Gewinnung der Haupteinkommensart
        //		 *
        //		 * @param kunde Person
        //		 * @param vipa VIPA
        //		 * @return Haupteinkommensart
        //		 

        public static Einkommensart getHauptEinkommensart(Kunde kunde, VIPA vipa)
        {
            // For an unmarried customer the second slot returns gross wage without reading that
            // person's occupational group.
            if (!kunde.isVerheiratet() && vipa == VIPA.VIPA_2) return Einkommensart.BRUTTOARBEITSLOHN;

            // Employee-like groups map to gross wage; BEAMTE and a null group reach the default,
            // which also returns gross wage.
            switch (kunde.getPerson(vipa).getBerufsgruppe())
            {
                case Berufsgruppe.PENSIONAER:
                case Berufsgruppe.BEAMTE_ANGESTELLTE:
                case Berufsgruppe.SELBSTSTAENDIG_LANDWIRTE:
                case Berufsgruppe.FREIBERUFLER:
                case Berufsgruppe.ARBEITER:
                    return Einkommensart.BRUTTOARBEITSLOHN;
                case Berufsgruppe.GERINGFUEGIG_BESCHAEFTIGTE:
                    return Einkommensart.MINIJOBGEHALT;
                case Berufsgruppe.SELBSTSTAENDIG_SONSTIGE:
                    return Einkommensart.SELBSTAENDIG;
                case Berufsgruppe.WEITERE_EINNAHMEN:
                    return Einkommensart.WEITERE_EINNAHMEN;
                default:
                    return Einkommensart.BRUTTOARBEITSLOHN;

            }
        }

        //
        //		 * Ermittelt Nettogehalt, auf das sich sozialversichert wird
        //		 

        public static decimal getNettoLohnNachLohnsteuer(Kunde kunde, VIPA vipa, DateTimeJN berechnungsDatum)
        {

            // The social-insurance service is built first because its basic health tariff with
            // subsidy is fed into the wage-tax input before the wage-tax service is created.
            IInputSozialversicherung inputSV = new InputSozialversicherung(kunde, vipa, berechnungsDatum.getYear());
            SozialversicherungService sv = new SozialversicherungService(inputSV);

            // Wage tax is requested with monthly payment, and the gross figure below is also a
            // monthly value, so both sides of the subtraction refer to one month.
            ILohnsteuerInput inputLSt = new InputLohnsteuer(kunde, vipa, berechnungsDatum, Zahlungsweise.MONATLICH, true);
            inputLSt.setPKPV(sv.getOutputBasisKV().getBasistarifMitZuschuss());
            LohnsteuerService lst = new LohnsteuerService(inputLSt);

            // The gross wage is the monthly value of the group's income, grown by the years
            // between the given date and the calculation date; a date in the calculation year
            // gives no growth, and an earlier one a negative exponent that shrinks the amount.
            decimal supposedBruttoLohnJahr = getArbeitseinkommenJahrI(kunde, vipa, berechnungsDatum.getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), true, berechnungsDatum.getYear());
            decimal rv_pauschal_ag = 0.0M;

            // Only under the ESVK pension obligation is the employee pension contribution
            // subtracted in addition to the total employee social-insurance share.
            if (inputSV.getInputRV().getPflichtversorgung() == Pflichtversorgung.ESVK)
            {
                rv_pauschal_ag += sv.getOutputRV().getBeitragAN();
            }
            // The result is gross minus employee social insurance without private health
            // insurance, minus total wage tax, minus the extra pension share where it applies.
            return (supposedBruttoLohnJahr - sv.getSVGesamtANOhnePKV() - lst.getOutputLohnsteuer().getLohnsteuerGesamt() - rv_pauschal_ag);

        }


        //
        //		 * Methode zur Summenberechnung, notwendig für den ImmoPlaner
        //		 *
        //		 * @param kunde Person
        //		 * @return die Summe der Bruttoeinnahmen
        //		 

        public static decimal getSummeAlleEinnahmen(Kunde kunde)
        {

            return getSummeAlleEinnahmen(kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
        }


        /// <summary>
        /// The household sum always includes the first person and adds the second only when the
        /// customer is married.
        /// </summary>
        public static decimal getSummeAlleEinnahmen(Kunde kunde, int year)
        {
            decimal summe = getSummeAlleEinnahmen(kunde, VIPA.VIPA_1, year);
            if (kunde.isVerheiratet())
            {
                summe += getSummeAlleEinnahmen(kunde, VIPA.VIPA_2, year);
            }

            return summe;
        }

        //
        //		 * Methode zur Summenberechnung, notwendig für den FO-Planer
        //		 *
        //		 * @param kunde Person
        //		 * @return die Summe der Bruttoeinnahmen
        //		 

        public static decimal getSummeAlleEinnahmen(Kunde kunde, VIPA vipa, int year)
        {
            decimal einkommen = 0;
            // vipaEnde1 limits the second income group: for the first person and for an unmarried
            // second person it is the first person's retirement start year, for a married second
            // person the earlier of both.
            int vipaEnde1 = kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VIPA_1).getYear();
            IListJN<Einkommen> versList = fillVersorgungswegList(kunde.getVersorgungssituation().getVersorgungswegListe(), vipa);

            if (kunde.isVerheiratet() && vipa == VIPA.VIPA_2)
            {
                vipaEnde1 = Math.Min(kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VIPA_1).getYear(), kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VIPA_2).getYear());
            }

            // Gross wage, self-employment and minijob end at this person's own retirement start
            // year.
            einkommen += getSummeEinnahmen1(kunde.getPerson(vipa), year, kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear());
            // Rent, interest and further income end at vipaEnde1, so for a married second person
            // they stop when either partner retires.
            einkommen += getSummeEinnahmen2(kunde.getPerson(vipa), year, vipaEnde1);

            //addiere Inputblatt_KVPKVVersorgungswegBestand
            foreach (Einkommen einkommenVersprop in versList)
            {
                // Versorgungsweg incomes of this person are added for the requested year without
                // an end-year check in this method.
                einkommen += einkommenVersprop.getBetragJahrI(year);
            }

            return einkommen;
        }

        //
        //		 * Methode zur Summenberechnung, notwendig für den FO-Planer
        //		 *
        //		 * @param kunde Person
        //		 * @return die Summe der Bruttoeinnahmen
        //		 

        private static decimal getSummeEinnahmen1(IPerson personendaten, int jahr, int endjahr)
        {
            // Sums the three work-related incomes of fillEinkommenList1 for one year, with the
            // calculation year as the start of growth.
            decimal einkommen = 0;

            IListJN<Einkommen> einkommenList = fillEinkommenList1(personendaten, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), endjahr);

            foreach (Einkommen einkommenProperty in einkommenList)
            {
                einkommen += einkommenProperty.getBetragJahrI(jahr);
            }

            return einkommen;
        }

        //
        //		 * Methode zur Befüllung der möglichen Einkommen, welche ein KV-muss-Versicherter erzielen kann
        //		 *
        //		 * @param Personendaten Person
        //		 * @param jahr Startjahr
        //		 * @param endjahr Endjahr
        //		 * @return Liste der Einkommen
        //		 

        private static IListJN<Einkommen> fillEinkommenList1(IPerson personendaten, int jahr, int endjahr)
        {
            // Together with fillEinkommenList2 this covers the same six types as
            // fillEinkommenList, split so that each group can get its own end year.
            IListJN<Einkommen> einkommenList = new ListJN<Einkommen>();
            einkommenList.add(getEinkommen(Einkommensart.BRUTTOARBEITSLOHN, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.SELBSTAENDIG, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.MINIJOBGEHALT, personendaten, jahr, endjahr));

            return einkommenList;
        }

        //
        //		 * Methode zur Summenberechnung, notwendig für den FO-Planer
        //		 *
        //		 * @param kunde Person
        //		 * @return die Summe der Bruttoeinnahmen
        //		 

        private static decimal getSummeEinnahmen2(IPerson personendaten, int jahr, int endjahr)
        {
            // Same pattern as getSummeEinnahmen1 for the rent, interest and further income group.
            decimal einkommen = 0;

            IListJN<Einkommen> einkommenList = fillEinkommenList2(personendaten, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), endjahr);

            foreach (Einkommen einkommenProperty in einkommenList)
            {
                einkommen += einkommenProperty.getBetragJahrI(jahr);
            }

            return einkommen;
        }

        //
        //		 * Methode zur Befüllung der möglichen Einkommen, welche ein KV-muss-Versicherter erzielen kann
        //		 *
        //		 * @param Personendaten Person
        //		 * @param jahr Startjahr
        //		 * @param endjahr Endjahr
        //		 * @return Liste der Einkommen
        //		 

        private static IListJN<Einkommen> fillEinkommenList2(IPerson personendaten, int jahr, int endjahr)
        {
            IListJN<Einkommen> einkommenList = new ListJN<Einkommen>();
            einkommenList.add(getEinkommen(Einkommensart.MIET_VERPACHTUNGSEINKOMMEN, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.ZINSEINKOMMEN, personendaten, jahr, endjahr));
            einkommenList.add(getEinkommen(Einkommensart.WEITERE_EINNAHMEN, personendaten, jahr, endjahr));

            return einkommenList;
        }

        //
        //		 * Berechnung des (Monats-)Nettoeinkommens abzüglich der Steuern und Sozialabgaben für einen HH (beide Personen) Details siehe[1] Abschnitt
        //		 * 5 Abbildung 2.
        //		 *
        //		 * @param kunde
        //		 * @return (Monats-)Nettoeinkommen für das Haushalt
        //		 

        public static decimal getNettoEinkommen(Kunde kunde)
        {
            // The overloads default the year to the calculation year and pass zero for taxes and
            // social insurance, which the main overload treats as not supplied and computes
            // itself.
            return getNettoEinkommen(kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 0, 0);
        }
        public static decimal getNettoEinkommen(Kunde kunde, decimal steuerngesamt)
        {
            return getNettoEinkommen(kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),steuerngesamt,0);
        }
        public static decimal getNettoEinkommen(Kunde kunde, decimal steuerngesamt, decimal sozialGesamt)
        {
            return getNettoEinkommen(kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), steuerngesamt, sozialGesamt);
        }
        

        public static decimal getNettoEinkommen(Kunde kunde, int year)
        {
            return getNettoEinkommen(kunde, year,0,0);
        }
        public static decimal getNettoEinkommen(Kunde kunde, int year, decimal steuerngesamt)
        {
            return getNettoEinkommen(kunde, year, steuerngesamt, 0);
        }
        /// <summary>
        /// Household net income for one year: the gross income sum of both persons minus social
        /// insurance minus taxes.
        /// </summary>
        public static decimal getNettoEinkommen(Kunde kunde, int year, decimal steuerngesamt, decimal sozialGesamt)
        {
            decimal summe = getSummeAlleEinnahmen(kunde, year);
            decimal sozial = sozialGesamt;
            // Zero counts as missing, so a caller that passes a true zero still gets a computed
            // value; the utility result is multiplied by twelve to bring it to the annual scale of
            // the income sum.
            if (sozialGesamt == 0)
            {
                sozial = SozialversicherungsUtil.getSozialversicherungGesamt(kunde, year)*12;
            }

            decimal steuern = steuerngesamt;
            // wenn (noch) keine Steuern uebergeben wurden, muessen sie hier berechnet werden (ist z.B. bei Berechnung des 
            // Pflichtversorgungsbedarfs der Fall, da diese als Ergebnis zurueckgegeben werden wollen
            if (steuerngesamt == 0)
            {
                // Taxes are computed through the tax service for the customer and the year only
                // when none were passed; a passed zero again counts as missing.
                IInputSteuer inputSteuer = new InputSteuer(kunde, year);
                var steur = new SteuerService(inputSteuer);
                steuern = steur.getOutput().getSteuerngesamt();
            }

            // Passed-in amounts are subtracted as they are, so they must be on the same annual
            // scale as the income sum.
            return summe - sozial - steuern;
        }

        //
        //		 * Methode zur Generierung der DataTable für die Einkommensaufstellung in KPPA
        //		 *
        //		 * @param personendaten
        //		 *            Person
        //		 * @param vipa
        //		 *            VIPA
        //		 * @return Berechnung des HilfeObjektes
        //		 

        public static DataTable getWerteDiagrammLebenseinkommen(int daueransparphase, Kunde kunde, VIPA vipa, decimal nettolohn, int startjahr)
        {
            // Picks up to four year counts as columns: below four, every count from 1 up to the
            // duration; otherwise steps of a quarter, rounded down by integer division. Example:
            // duration 10 gives faktor 2 and columns 4, 6, 8 and 10; duration 3 gives 1, 2 and 3.
            int faktor = daueransparphase / 4;

            // A zero duration yields no table at all, so callers have to handle null.
            if (daueransparphase == 0)
            {
                return null;
            }

            IListJN<int> jahren = new ListJN<int>();

            if (daueransparphase < 4)
            {
                // setze die Jahre
                for (int i = 1; i <= daueransparphase; i++)
                {
                    jahren.add(i);
                }
            }
            else
            {
                // setze die Jahre
                jahren.add(daueransparphase - faktor * 3);
                jahren.add(daueransparphase - faktor * 2);
                jahren.add(daueransparphase - faktor);
                jahren.add(daueransparphase);
            }
            //		 * Spalten definieren
            DataTable data = new DataTable();

            // The first column holds the row label, each following column one year count.
            data.Columns.Add("Bezeichnung", typeof(string));

            foreach (int p in jahren)
            {
                string jahr = " Jahre";
                // The singular "Jahr" is used only for a count of one.
                if (p == 1)
                {
                    jahr = " Jahr";
                }
                data.Columns.Add("für " + p + jahr, typeof(decimal));
            }

            // folgende konditionen kommen nur für Rentner, Beamte und Angestelle vor
            if (nettolohn != 0)
            {
                // The net row is added only when a nonzero net wage is passed, and then comes
                // before the gross row.
                IListJN<Object> nettowerte = new ListJN<object>();

                //1. add title
                nettowerte.add("Lebensnettogehalt");
                //2.add werte
                foreach (int i in jahren)
                {
                    // Each cell sums the grown net wage over i years starting at startjahr.
                    nettowerte.add(getNettoLebensArbeitseinkommen(kunde, vipa, nettolohn, startjahr, startjahr + i));
                }

                // reihen auf tabelle hinzufügen
                data.Rows.Add(nettowerte.toArray());
            }

            // The gross row is always added, and its label depends on the occupational group.
            IListJN<Object> bruttowerte = new ListJN<object>();

            //1. add title
            bruttowerte.add(getTextLebensarbeitseinkommen(kunde.getPerson(vipa).getBerufsgruppe()));
            //2. add werte
            foreach (int i in jahren)
            {
                // Each cell sums i years of income from startjahr through
                // getLebensArbeitseinkommen; a startjahr of zero there means the calculation year
                // only, so every cell then holds the same one-year value.
                bruttowerte.add(getLebensArbeitseinkommen(kunde, vipa, startjahr, startjahr + i));
            }

            // reihen auf tabelle hinzufügen
            data.Rows.Add(bruttowerte.toArray());

            // Returns a table with one or two rows, the net row first when present.
            return data;
        }

    }
}
