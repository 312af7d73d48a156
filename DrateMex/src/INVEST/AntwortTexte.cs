/*
 * Holds one process-wide lookup of display texts for answer options, keyed first by the enum type
 * of a question's answers and then by the answer value. getInstance creates the single instance on
 * its first call and fills it from initAntwortTexte, and later calls return the same object and
 * the same map. Callers read through getAntwortTexte; for example
 * getAntwortTexte()[typeof(AntwortenFrage15)][AntwortenFrage15.AW2] gives "stimmt teilweise".
 * setAntwortTexte swaps the whole map for every caller at once.
 */
using System;
using System.Collections.Generic;
using EvnoTo.INVEST.Model.Szenariodaten;
using static EvnoTo.INVEST.Model.Szenariodaten.InvestmentFragen;

namespace DrateMex.INVEST
{
    /// <summary>
    /// Einmal definierte Antwort im Singleton-Pattern wiederverwenden
    /// </summary>
    public class AntwortTexte
    {
        /// <summary>
        /// Shared by all callers and stays null until the first getInstance call.
        /// </summary>
        private static AntwortTexte instance;
        /// <summary>
        /// Starts empty and is replaced by getInstance; asking the indexer for a type or value that
        /// is not in the map throws KeyNotFoundException.
        /// </summary>
        private Dictionary<Type, Dictionary<Enum, string>> antwortTexte = new Dictionary<Type, Dictionary<Enum, string>>();

        /// <summary>
        /// Builds a fresh map on each call, and Add throws ArgumentException if a type or an answer
        /// value is entered twice. Each table maps AWLEER to string.Empty, so an empty answer shows
        /// no text.
        /// </summary>
        private static Dictionary<Type, Dictionary<Enum, string>> initAntwortTexte()
        {

            Dictionary<Type, Dictionary<Enum, string>> pAntwortTexte = new Dictionary<Type, Dictionary<Enum, string>>();

            // Alter
            #region AntwortenFrageAlter
            Dictionary<Enum, string> DictSingleAW = new Dictionary<Enum, string>();
            DictSingleAW.Add(AntwortenFrageAlter.AWLEER, string.Empty);
            DictSingleAW.Add(AntwortenFrageAlter.AW1, "bis 25 Jahre");
            DictSingleAW.Add(AntwortenFrageAlter.AW2, "26-35 Jahre");
            DictSingleAW.Add(AntwortenFrageAlter.AW3, "36-45 Jahre");
            DictSingleAW.Add(AntwortenFrageAlter.AW4, "46-55 Jahre");
            DictSingleAW.Add(AntwortenFrageAlter.AW5, "56-65 Jahre");
            DictSingleAW.Add(AntwortenFrageAlter.AW6, "66-75 Jahre");
            DictSingleAW.Add(AntwortenFrageAlter.AW7, "76-85 Jahre");
            DictSingleAW.Add(AntwortenFrageAlter.AW8, "über 85 Jahre");

            pAntwortTexte.Add(typeof(AntwortenFrageAlter), DictSingleAW);
            #endregion

            #region AntwortenFrage15
            // A new table is needed here, because reusing the previous one would leave several
            // answer types pointing at one merged table.
            DictSingleAW = new Dictionary<Enum, string>();
            DictSingleAW.Add(AntwortenFrage15.AWLEER, string.Empty);
            DictSingleAW.Add(AntwortenFrage15.AW1, "stimmt");
            DictSingleAW.Add(AntwortenFrage15.AW2, "stimmt teilweise");
            DictSingleAW.Add(AntwortenFrage15.AW3, "stimmt nicht");

            pAntwortTexte.Add(typeof(AntwortenFrage15), DictSingleAW);
            #endregion

            #region AntwortenFrage16
            // Same texts as question 15 but in its own table, since lookups go by
            // typeof(AntwortenFrage16) and a boxed AntwortenFrage16 value never equals an
            // AntwortenFrage15 value.
            DictSingleAW = new Dictionary<Enum, string>();
            DictSingleAW.Add(AntwortenFrage16.AWLEER, string.Empty);
            DictSingleAW.Add(AntwortenFrage16.AW1, "stimmt");
            DictSingleAW.Add(AntwortenFrage16.AW2, "stimmt teilweise");
            DictSingleAW.Add(AntwortenFrage16.AW3, "stimmt nicht");

            pAntwortTexte.Add(typeof(AntwortenFrage16), DictSingleAW);
            #endregion

            #region AntwortenFrage17
            DictSingleAW = new Dictionary<Enum, string>();
            DictSingleAW.Add(AntwortenFrage17.AWLEER, string.Empty);
            DictSingleAW.Add(AntwortenFrage17.AW1, "gleich ist");
            DictSingleAW.Add(AntwortenFrage17.AW2, "etwas höher ist");
            DictSingleAW.Add(AntwortenFrage17.AW3, "höher ist");

            pAntwortTexte.Add(typeof(AntwortenFrage17), DictSingleAW);
            #endregion
            return pAntwortTexte;
        }

        public static AntwortTexte getInstance()
        {
            if (instance == null)
            {
                // The instance is stored before its map is filled, so for that moment it holds the
                // empty default map.
                instance = new AntwortTexte();
                instance.setAntwortTexte(initAntwortTexte());
            }
            return instance;
        }

        /**
         * Setter für das Property AntwortTexte.
         * @param value der neue Wert für das Property AntwortTexte.
         */
        public void setAntwortTexte(Dictionary<Type, Dictionary<Enum, string>> value)
        {
            // Replaces the reference rather than the contents, so every holder of the singleton
            // sees the new map.
            this.antwortTexte = value;
        }

        /**
         * Getter für das Property AntwortTexte.
         * @return Wert des Attributs AntwortTexte.
         */
        public Dictionary<Type, Dictionary<Enum, string>> getAntwortTexte()
        {
            // Returns the live map, not a copy, so changes made through it affect all callers.
            return this.antwortTexte;
        }

    }
}
