/*
 * Holds gross salaries for the previous and current year plus a growth rate, and projects the
 * previous-year salary for any contribution year by compounding the current salary.
 */
using System;

namespace ZaldeNor.Calc_Base_Versorgungswege.Input.Types
{
    public class EinkommenRiester
    {
        // Variablendeklarationen
        private decimal bruttoGehaltVorJahr;
        private decimal bruttoGehaltAktuellesJahr;
        private decimal gehaltssteigerung;

        // Initialisierungskonstruktor
        public EinkommenRiester()
        {
        }

        // Initialisierungskonstruktor
        public EinkommenRiester(decimal bruttogehaltVorjahr1, decimal bruttogehaltAktuellesJahr1, decimal gehaltssteigerung1)
        {
            // Values are routed through the setters, so logic added to a setter also applies here;
            // the parameterless constructor leaves all three values at zero.
            setBruttoGehaltVorJahr(bruttogehaltVorjahr1);
            setBruttoGehaltAktuellesJahr(bruttogehaltAktuellesJahr1);
            setGehaltssteigerung(gehaltssteigerung1);
        }

        // set- & get-Methoden
        public void setBruttoGehaltVorJahr(decimal value)
        {
            bruttoGehaltVorJahr = value;
        }
        public decimal getBruttoGehaltVorJahr()
        {
            return bruttoGehaltVorJahr;
        }
        public void setBruttoGehaltAktuellesJahr(decimal value)
        {
            bruttoGehaltAktuellesJahr = value;
        }
        public decimal getBruttoGehaltAktuellesJahr()
        {
            return bruttoGehaltAktuellesJahr;
        }
        public void setGehaltssteigerung(decimal value)
        {
            gehaltssteigerung = value;
        }
        public decimal getGehaltssteigerung()
        {
            return gehaltssteigerung;
        }

        /// <summary>
        /// Die Methode gibt das Bruttogehalt des Vorjahres zurück.
        /// </summary>
        /// <param name="jahr">aktuelles Jahr</param>
        /// <param name="beitragsBeginnjahr">Beginnjahr erster Beitrag</param>
        /// <returns>Bruttogehalt aktuelles bzw. Jahr Beitragsbeginn</returns>
        public decimal getBruttoGehaltDesVorjahres(int jahr, int beitragsBeginnjahr)
        {
            // With beitragsBeginnjahr 2020, a current salary of 40000 and growth of 0.02, the year
            // 2020 returns the stored previous-year salary, 2021 uses exponent 0 and gives 40000,
            // and 2023 gives 40000 × 1.0404 = 41616. The power is taken in double, so small
            // rounding can appear.
            if (jahr == beitragsBeginnjahr)                 // ist aktuelles Jahr Beitragsbeginnjahr?
                return getBruttoGehaltVorJahr();
            else
                return getBruttoGehaltAktuellesJahr() * Convert.ToDecimal(Math.Pow(Convert.ToDouble(1 + getGehaltssteigerung()), (jahr - 1 - beitragsBeginnjahr)));
        }
    }
}
