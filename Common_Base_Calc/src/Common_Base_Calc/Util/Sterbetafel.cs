namespace Common_Base_Calc.Util
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Interfaces;
    using EvraRia.Util;

    /// <summary>
    /// Life expectancy from the German period life table that ships as Sterbetafel.csv: the
    /// further life expectancy of men and women at the tabulated ages, linear in between and
    /// held constant above the last age.
    /// </summary>
    public class Sterbetafel : ISterbetafel
    {
        private const string RESOURCE = "Common_Base_Calc.Util.Sterbetafel.csv";

        private readonly List<int> alterTabelle = new List<int>();
        private readonly List<decimal> maennlich = new List<decimal>();
        private readonly List<decimal> weiblich = new List<decimal>();

        public Sterbetafel()
        {
            using (Stream stream = typeof(Sterbetafel).Assembly.GetManifestResourceStream(RESOURCE))
            using (StreamReader reader = new StreamReader(stream))
            {
                string zeile;
                while ((zeile = reader.ReadLine()) != null)
                {
                    if (zeile.Length == 0 || zeile.StartsWith("#"))
                    {
                        continue;
                    }
                    string[] werte = zeile.Split(';');
                    alterTabelle.Add(int.Parse(werte[0], CultureInfo.InvariantCulture));
                    maennlich.Add(decimal.Parse(werte[1], CultureInfo.InvariantCulture));
                    weiblich.Add(decimal.Parse(werte[2], CultureInfo.InvariantCulture));
                }
            }
        }

        /// <summary>
        /// Expected age at death in whole years, rounded. A person who lives to the pension start
        /// is counted from that age, one who is older from the current age; a start age of -1
        /// means none is set. The period table does not depend on the birth date.
        /// </summary>
        public int getLebenserwartung(Geschlecht geschlecht, int alter, int rentenbeginnalter, DateTimeJN geburtsdatum)
        {
            int ab = Math.Max(0, Math.Max(alter, rentenbeginnalter));
            decimal weitere = getWeitereLebenserwartung(geschlecht, ab);
            return (int)Math.Round(ab + weitere, MidpointRounding.AwayFromZero);
        }

        private decimal getWeitereLebenserwartung(Geschlecht geschlecht, int ab)
        {
            List<decimal> werte = geschlecht == Geschlecht.WEIBLICH ? weiblich : maennlich;
            int letzter = this.alterTabelle.Count - 1;
            if (ab >= this.alterTabelle[letzter])
            {
                return werte[letzter];
            }
            int i = 0;
            while (this.alterTabelle[i + 1] <= ab)
            {
                i++;
            }
            decimal anteil = (decimal)(ab - this.alterTabelle[i]) / (this.alterTabelle[i + 1] - this.alterTabelle[i]);
            return werte[i] + (werte[i + 1] - werte[i]) * anteil;
        }
    }
}
