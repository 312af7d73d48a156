/*
 * Each lookup walks its list from the front and returns the first entry whose year matches, so
 * when a year appears twice the earlier entry wins and the later one is never read. Only the two
 * BetragDatum lookups are extension methods, and the DateTimeJN overload reduces the date to its
 * year and delegates to the int overload. The item lookups never return null: for a missing year
 * they build a new item tagged with that year and do not add it to the list.
 */
namespace Common_Base_Calc.Util
{
    using Common_Base_Calc.Types.Finance;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Util;

    /// <summary>
    /// Looks up the entry of a given year in the yearly lists of the calculations. A year without
    /// an entry gives 0, or an item of that year whose amounts are all 0.
    /// </summary>
    public static class ListHelper
    {
        public static decimal getJahresWertBetragDatum(this IListJN<BetragDatum> liste, int jahr)
        {
            // This is a linear scan. An empty list falls through to 0, and a null list throws
            // NullReferenceException at the foreach.
            foreach (BetragDatum betragDatum in liste)
            {
                if (betragDatum.getJahr() == jahr)
                {
                    return betragDatum.getBetragswert();
                }
            }
            // A 0 here looks the same as an entry that holds 0, so callers cannot tell a missing
            // year from a zero amount.
            return 0;
        }

        public static decimal getJahresWertBetragDatum(this IListJN<BetragDatum> liste, DateTimeJN datum)
        {
            return getJahresWertBetragDatum(liste, datum.getYear());
        }

        public static decimal getJahresWertValueDatum(IListJN<ValueDatum> liste, int jahr)
        {
            foreach (ValueDatum valueDatum in liste)
            {
                if (valueDatum.getJahr() == jahr)
                {
                    return valueDatum.getValue();
                }
            }
            return 0;
        }

        public static decimal getJahresWertEndKapitalwertEinerZahlungsreihe(IListJN<EndKapitalwertEinerZahlungsreihe> liste, int jahr)
        {
            foreach (EndKapitalwertEinerZahlungsreihe kapitalwert in liste)
            {
                if (kapitalwert.getJahr() == jahr)
                {
                    return kapitalwert.getKapitalwert();
                }
            }
            return 0;
        }

        public static decimal getJahresWertNachKosten(IListJN<EndKapitalwertEinerZahlungsreihe> liste, int jahr)
        {
            foreach (EndKapitalwertEinerZahlungsreihe kapitalwert in liste)
            {
                if (kapitalwert.getJahr() == jahr)
                {
                    return kapitalwert.getJahresZahlungNachKosten();
                }
            }
            return 0;
        }

        public static Ansparphase getJahresItem(IListJN<Ansparphase> liste, int jahr)
        {
            foreach (Ansparphase ansparphase in liste)
            {
                // Ansparphase items are matched by their payment-in year, and the Leistungsphase
                // lookup below matches by payout year.
                if (ansparphase.getEinzahlungsjahr() == jahr)
                {
                    return ansparphase;
                }
            }
            // The new item belongs to no list, so changes the caller makes to it are not seen in
            // liste.
            return new Ansparphase(jahr);
        }

        public static Leistungsphase getJahresItemLeistungsphase(IListJN<Leistungsphase> liste, int jahr)
        {
            foreach (Leistungsphase leistungsphase in liste)
            {
                if (leistungsphase.getAuszahlungsjahr() == jahr)
                {
                    return leistungsphase;
                }
            }
            Leistungsphase leer = new Leistungsphase();
            leer.setAuszahlungsjahr(jahr);
            return leer;
        }

        public static EntnahmeplanItem getJahresEntnahmeplanItem(IListJN<EntnahmeplanItem> liste, int jahr)
        {
            foreach (EntnahmeplanItem item in liste)
            {
                if (item.getJahr() == jahr)
                {
                    return item;
                }
            }
            EntnahmeplanItem leer = new EntnahmeplanItem();
            leer.setJahr(jahr);
            return leer;
        }

        /// <summary>
        /// Position of a year in a yearly list that starts with startJahr.
        /// </summary>
        public static int getAktJahrAsIndex(int startJahr, int jahr)
        {
            // There is no bounds check. With startJahr 2020 and jahr 2023 the index is 3, and a
            // year before the start gives a negative index that the caller must test against the
            // list size.
            return jahr - startJahr;
        }
    }
}
