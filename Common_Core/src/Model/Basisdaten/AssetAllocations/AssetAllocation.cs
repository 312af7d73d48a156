/*
 * Holds default portfolio mixes for four investment horizons, each with five asset classes, and
 * picks one mix by strategy and horizon. The constructor creates the four Anlagehorizont objects
 * and then sets fixed shares in every class for equity, bond, open real-estate, mixed-fund and
 * life-insurance parts. In every default mix the five shares add up to 1.0. getRelevanteAsset
 * first resolves the horizon through getAnlagehorizont and then maps strategy A to E onto
 * getKlasse1 to getKlasse5. Clone builds a new object and swaps in clones of the current horizons.
 */
using System;

using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Basisdaten.AssetAllocations
{
    /// <summary>
    /// [Serializable] lets .NET runtime serialization store the private horizon fields, and that
    /// only succeeds if the Anlagehorizont type is serializable as well.
    /// </summary>
    [Serializable]
    public class AssetAllocation : ICloneable
    {
        /// <summary>
        /// Holds one Anlagehorizont per horizon type, each created in the constructor; the get/set
        /// pairs and the properties below replace these fields directly.
        /// </summary>
        private Anlagehorizont kurzfristig;
        private Anlagehorizont mittelfristig;
        private Anlagehorizont langfristig;
        private Anlagehorizont sehrLangfristig;

        ///////////////////////////////////////////////////////////////////////////
        // Konstruktor
        ///////////////////////////////////////////////////////////////////////////
        public AssetAllocation()
        {
            // The horizons must exist before fillDefaults runs, because the default helpers write
            // straight into the class objects that getKlasse1 to getKlasse5 return from these four
            // fields.
            kurzfristig = new Anlagehorizont(AnlagehorizontType.Kurzfristig);
            mittelfristig = new Anlagehorizont(AnlagehorizontType.Mittelfristig);
            langfristig = new Anlagehorizont(AnlagehorizontType.Langfristig);
            sehrLangfristig = new Anlagehorizont(AnlagehorizontType.SehrLangfristig);
            // Runs on every construction, including inside Clone, where the freshly filled
            // horizons are then replaced by copies of the source's horizons.
            fillDefaults();
        }

        ///////////////////////////////////////////////////////////////////////////
        // öffentliche Methoden
        ///////////////////////////////////////////////////////////////////////////
        public Asset getRelevanteAsset(Anlagestrategie strategie, AnlagehorizontType horizont)
        {
            // The horizon is resolved before the strategy, so an unknown horizon value has already
            // fallen back to mittelfristig. Example: (C, Langfristig) returns
            // langfristig.getKlasse3(), which by default holds 0.25 Aktienfonds, 0.65 Rentenfonds
            // and 0.1 offene Immobilienfonds.
            Anlagehorizont relevantAnlagehorizont = getAnlagehorizont(horizont);

            // Strategies A to E map one-to-one onto classes 1 to 5. Any other enum value reaches
            // default and gets class 1, the same result as A.
            switch (strategie)
            {
                case Anlagestrategie.A:
                    return relevantAnlagehorizont.getKlasse1();
                case Anlagestrategie.B:
                    return relevantAnlagehorizont.getKlasse2();
                case Anlagestrategie.C:
                    return relevantAnlagehorizont.getKlasse3();
                case Anlagestrategie.D:
                    return relevantAnlagehorizont.getKlasse4();
                case Anlagestrategie.E:
                    return relevantAnlagehorizont.getKlasse5();
                default:
                    return relevantAnlagehorizont.getKlasse1();
            }
        }

        ///////////////////////////////////////////////////////////////////////////
        // private Methoden
        ///////////////////////////////////////////////////////////////////////////
        private Anlagehorizont getAnlagehorizont(AnlagehorizontType horizont)
        {
            // Reads through the public getters, so a horizon replaced by a setter or property is
            // what the lookup sees. Any value outside the four cases yields mittelfristig, a
            // different fallback from the strategy switch's class 1.
            switch (horizont)
            {
                case AnlagehorizontType.Kurzfristig:
                    return getKurzfristig();
                case AnlagehorizontType.Mittelfristig:
                    return getMittelfristig();
                case AnlagehorizontType.Langfristig:
                    return getLangfristig();
                case AnlagehorizontType.SehrLangfristig:
                    return getSehrLangfristig();
                default:
                    return getMittelfristig();
            }
        }

        /// <summary>
        /// Setters assign the field without any check, which replaces what getRelevanteAsset and
        /// Clone read from then on.
        /// </summary>
        public void setKurzfristig(Anlagehorizont value)
        {
            kurzfristig = value;
        }

        public Anlagehorizont getKurzfristig()
        {
            return kurzfristig;
        }

        public void setMittelfristig(Anlagehorizont value)
        {
            mittelfristig = value;
        }

        public Anlagehorizont getMittelfristig()
        {
            return mittelfristig;
        }

        public void setLangfristig(Anlagehorizont value)
        {
            langfristig = value;
        }

        public Anlagehorizont getLangfristig()
        {
            return langfristig;
        }

        public void setSehrLangfristig(Anlagehorizont value)
        {
            sehrLangfristig = value;
        }

        public Anlagehorizont getSehrLangfristig()
        {
            return sehrLangfristig;
        }

        /// <summary>
        /// Applies the built-in mixes one horizon at a time. Each helper sets all five shares of
        /// all five classes, so no share keeps the value it had before.
        /// </summary>
        private void fillDefaults()
        {
            getDefaultsKurzfristig();
            getDefaultsMittelfristig();
            getDefaultsLangfristig();
            getDefaultsSehrLangfristig();
        }

        /// <summary>
        /// Short horizon: classes 1 to 4 are entirely Rentenfonds (1.0), and only class 5 holds
        /// equity, 0.2 Aktienfonds against 0.8 Rentenfonds. Mischfonds and Lebensversicherung are
        /// 0.0 here and in every other default set.
        /// </summary>
        private void getDefaultsKurzfristig()
        {
            // Anlagestrategie A
            kurzfristig.getKlasse1().setAnteilAktienfonds(0.0m);
            kurzfristig.getKlasse1().setAnteilRentenfonds(1.0m);
            kurzfristig.getKlasse1().setAnteilOffeneImmobilienfonds(0.0m);
            kurzfristig.getKlasse1().setAnteilMischfonds(0.0m);
            kurzfristig.getKlasse1().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie B
            kurzfristig.getKlasse2().setAnteilAktienfonds(0.0m);
            kurzfristig.getKlasse2().setAnteilRentenfonds(1.0m);
            kurzfristig.getKlasse2().setAnteilOffeneImmobilienfonds(0.0m);
            kurzfristig.getKlasse2().setAnteilMischfonds(0.0m);
            kurzfristig.getKlasse2().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie C
            kurzfristig.getKlasse3().setAnteilAktienfonds(0.0m);
            kurzfristig.getKlasse3().setAnteilRentenfonds(1.0m);
            kurzfristig.getKlasse3().setAnteilOffeneImmobilienfonds(0.0m);
            kurzfristig.getKlasse3().setAnteilMischfonds(0.0m);
            kurzfristig.getKlasse3().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie D
            kurzfristig.getKlasse4().setAnteilAktienfonds(0.0m);
            kurzfristig.getKlasse4().setAnteilRentenfonds(1.0m);
            kurzfristig.getKlasse4().setAnteilOffeneImmobilienfonds(0.0m);
            kurzfristig.getKlasse4().setAnteilMischfonds(0.0m);
            kurzfristig.getKlasse4().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie E
            kurzfristig.getKlasse5().setAnteilAktienfonds(0.2m);
            kurzfristig.getKlasse5().setAnteilRentenfonds(0.8m);
            kurzfristig.getKlasse5().setAnteilOffeneImmobilienfonds(0.0m);
            kurzfristig.getKlasse5().setAnteilMischfonds(0.0m);
            kurzfristig.getKlasse5().setAnteilLebensversicherung(0.0m);
        }

        /// <summary>
        /// Medium horizon: the Aktienfonds share rises with the class as 0.0, 0.0, 0.1, 0.3, 0.5,
        /// and Rentenfonds takes the rest, so each class still totals 1.0.
        /// </summary>
        private void getDefaultsMittelfristig()
        {
            // Anlagestrategie A
            mittelfristig.getKlasse1().setAnteilAktienfonds(0.0m);
            mittelfristig.getKlasse1().setAnteilRentenfonds(1.0m);
            mittelfristig.getKlasse1().setAnteilOffeneImmobilienfonds(0.0m);
            mittelfristig.getKlasse1().setAnteilMischfonds(0.0m);
            mittelfristig.getKlasse1().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie B
            mittelfristig.getKlasse2().setAnteilAktienfonds(0.0m);
            mittelfristig.getKlasse2().setAnteilRentenfonds(1.0m);
            mittelfristig.getKlasse2().setAnteilOffeneImmobilienfonds(0.0m);
            mittelfristig.getKlasse2().setAnteilMischfonds(0.0m);
            mittelfristig.getKlasse2().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie C
            mittelfristig.getKlasse3().setAnteilAktienfonds(0.1m);
            mittelfristig.getKlasse3().setAnteilRentenfonds(0.9m);
            mittelfristig.getKlasse3().setAnteilOffeneImmobilienfonds(0.0m);
            mittelfristig.getKlasse3().setAnteilMischfonds(0.0m);
            mittelfristig.getKlasse3().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie D
            mittelfristig.getKlasse4().setAnteilAktienfonds(0.3m);
            mittelfristig.getKlasse4().setAnteilRentenfonds(0.7m);
            mittelfristig.getKlasse4().setAnteilOffeneImmobilienfonds(0.0m);
            mittelfristig.getKlasse4().setAnteilMischfonds(0.0m);
            mittelfristig.getKlasse4().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie E
            mittelfristig.getKlasse5().setAnteilAktienfonds(0.5m);
            mittelfristig.getKlasse5().setAnteilRentenfonds(0.5m);
            mittelfristig.getKlasse5().setAnteilOffeneImmobilienfonds(0.0m);
            mittelfristig.getKlasse5().setAnteilMischfonds(0.0m);
            mittelfristig.getKlasse5().setAnteilLebensversicherung(0.0m);
        }

        /// <summary>
        /// Long horizon adds offene Immobilienfonds to the lower classes. Class 1 is 0.8 Renten
        /// plus 0.2 Immobilien, class 2 is 0.15/0.7/0.15 and class 3 is 0.25/0.65/0.1
        /// (Aktien/Renten/Immobilien). Classes 4 and 5 split only between Aktien and Renten, at
        /// 0.5/0.5 and 0.7/0.3.
        /// </summary>
        private void getDefaultsLangfristig()
        {
            // Anlagestrategie A
            langfristig.getKlasse1().setAnteilAktienfonds(0.0m);
            langfristig.getKlasse1().setAnteilRentenfonds(0.8m);
            langfristig.getKlasse1().setAnteilOffeneImmobilienfonds(0.2m);
            langfristig.getKlasse1().setAnteilMischfonds(0.0m);
            langfristig.getKlasse1().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie B
            langfristig.getKlasse2().setAnteilAktienfonds(0.15m);
            langfristig.getKlasse2().setAnteilRentenfonds(0.7m);
            langfristig.getKlasse2().setAnteilOffeneImmobilienfonds(0.15m);
            langfristig.getKlasse2().setAnteilMischfonds(0.0m);
            langfristig.getKlasse2().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie C
            langfristig.getKlasse3().setAnteilAktienfonds(0.25m);
            langfristig.getKlasse3().setAnteilRentenfonds(0.65m);
            langfristig.getKlasse3().setAnteilOffeneImmobilienfonds(0.1m);
            langfristig.getKlasse3().setAnteilMischfonds(0.0m);
            langfristig.getKlasse3().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie D
            langfristig.getKlasse4().setAnteilAktienfonds(0.5m);
            langfristig.getKlasse4().setAnteilRentenfonds(0.5m);
            langfristig.getKlasse4().setAnteilOffeneImmobilienfonds(0.0m);
            langfristig.getKlasse4().setAnteilMischfonds(0.0m);
            langfristig.getKlasse4().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie E
            langfristig.getKlasse5().setAnteilAktienfonds(0.7m);
            langfristig.getKlasse5().setAnteilRentenfonds(0.3m);
            langfristig.getKlasse5().setAnteilOffeneImmobilienfonds(0.0m);
            langfristig.getKlasse5().setAnteilMischfonds(0.0m);
            langfristig.getKlasse5().setAnteilLebensversicherung(0.0m);
        }

        /// <summary>
        /// Very long horizon repeats the long-horizon values for classes 1 and 2. It moves classes
        /// 3 to 5 further toward equity: 0.3/0.6/0.1, 0.6/0.4 and 0.8/0.2
        /// (Aktien/Renten/Immobilien).
        /// </summary>
        private void getDefaultsSehrLangfristig()
        {
            // Anlagestrategie A
            sehrLangfristig.getKlasse1().setAnteilAktienfonds(0.0m);
            sehrLangfristig.getKlasse1().setAnteilRentenfonds(0.8m);
            sehrLangfristig.getKlasse1().setAnteilOffeneImmobilienfonds(0.2m);
            sehrLangfristig.getKlasse1().setAnteilMischfonds(0.0m);
            sehrLangfristig.getKlasse1().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie B
            sehrLangfristig.getKlasse2().setAnteilAktienfonds(0.15m);
            sehrLangfristig.getKlasse2().setAnteilRentenfonds(0.7m);
            sehrLangfristig.getKlasse2().setAnteilOffeneImmobilienfonds(0.15m);
            sehrLangfristig.getKlasse2().setAnteilMischfonds(0.0m);
            sehrLangfristig.getKlasse2().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie C
            sehrLangfristig.getKlasse3().setAnteilAktienfonds(0.3m);
            sehrLangfristig.getKlasse3().setAnteilRentenfonds(0.6m);
            sehrLangfristig.getKlasse3().setAnteilOffeneImmobilienfonds(0.1m);
            sehrLangfristig.getKlasse3().setAnteilMischfonds(0.0m);
            sehrLangfristig.getKlasse3().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie D
            sehrLangfristig.getKlasse4().setAnteilAktienfonds(0.6m);
            sehrLangfristig.getKlasse4().setAnteilRentenfonds(0.4m);
            sehrLangfristig.getKlasse4().setAnteilOffeneImmobilienfonds(0.0m);
            sehrLangfristig.getKlasse4().setAnteilMischfonds(0.0m);
            sehrLangfristig.getKlasse4().setAnteilLebensversicherung(0.0m);

            // Anlagestrategie E
            sehrLangfristig.getKlasse5().setAnteilAktienfonds(0.8m);
            sehrLangfristig.getKlasse5().setAnteilRentenfonds(0.2m);
            sehrLangfristig.getKlasse5().setAnteilOffeneImmobilienfonds(0.0m);
            sehrLangfristig.getKlasse5().setAnteilMischfonds(0.0m);
            sehrLangfristig.getKlasse5().setAnteilLebensversicherung(0.0m);
        }

        /// <summary>
        /// The new instance's constructor-filled defaults are overwritten at once by clones of this
        /// instance's four horizons, so the copy carries the current mixes rather than the
        /// defaults. How deep the copy goes depends on Anlagehorizont.Clone.
        /// </summary>
        public object Clone()
        {
            var res = new AssetAllocation();

            // ICloneable.Clone returns object, so each result is cast back to Anlagehorizont
            // before the setter takes it.
            res.setKurzfristig((Anlagehorizont)getKurzfristig().Clone());
            res.setMittelfristig((Anlagehorizont)getMittelfristig().Clone());
            res.setLangfristig((Anlagehorizont)getLangfristig().Clone());
            res.setSehrLangfristig((Anlagehorizont)getSehrLangfristig().Clone());

            return res;
        }

        // Properties
        public Anlagehorizont Kurzfristig { get { return kurzfristig; } set { kurzfristig = value; } }
        /// <summary>
        /// Like Kurzfristig, these properties wrap the same fields as the get/set pairs, so a value
        /// assigned through either path is seen by getRelevanteAsset and Clone.
        /// </summary>
        public Anlagehorizont Mittelfristig { get { return mittelfristig; } set { mittelfristig = value; } }
        public Anlagehorizont Langfristig { get { return langfristig; } set { langfristig = value; } }
        public Anlagehorizont SehrLangfristig { get { return sehrLangfristig; } set { sehrLangfristig = value; } }
    }
}
