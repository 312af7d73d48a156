/*
 * Supplies the fixed German answer texts for the contract questionnaire: reasons for accepting the
 * offered contract, reasons for declining it, and criteria for choosing the provider. Each getter
 * returns a string literal and has no inputs or state, so the texts can be read in any order. The
 * number in each method name is the only identifier of a text.
 */
using System;

namespace Common_Core.Util
{
    public static class VertragsFragen
    {
        /// <summary>
        /// Yes reasons 1 to 4 concern the product itself, 5 to 8 the insurer, and 9 to 10 the terms
        /// and tariff.
        /// </summary>
        public static String getTextJaFrage1()
        {
            return "Der angebotene Vertrag deckt die in der Risikoanalyse festgestellten Risiken ab.";
        }

        public static String getTextJaFrage2()
        {
            return "Das Produkt weist ein ausgewogenes Preis-/ Leistungsverhältnis auf.";
        }

        public static String getTextJaFrage3()
        {
            return "Das Produkt wird dem festgestellten Bedarf des Kunden in besonderem Maß gerecht.";
        }

        public static String getTextJaFrage4()
        {
            return "Der Kunde wünscht ausschließlich dieses Produkt.";
        }

        public static String getTextJaFrage5()
        {
            return "Das Versicherungsunternehmen verfügt zum Zeitpunkt der Risikoanalyse und Produktauswahl über eine entsprechende finanzielle Stärke.";
        }

        public static String getTextJaFrage6()
        {
            return "Das Versicherungsunternehmen weist zum Zeitpunkt der Risikoanalyse und Produktauswahl eine ausreichende Marktgröße auf.";
        }

        public static String getTextJaFrage7()
        {
            return "Das Versicherungsunternehmen kann nach den Erfahrungen des Vermittlers eine hohe Servicequalität bieten.";
        }

        public static String getTextJaFrage8()
        {
            return "Der Kunde wünscht ausschließlich diesen Versicherer.";
        }

        public static String getTextJaFrage9()
        {
            return "Die Bedingungen für das angebotene Produkt entsprechen seinen Vorstellungen.";
        }

        public static String getTextJaFrage10()
        {
            return "Die Tarifmerkmale sind mit dem Kunden abgestimmt und entsprechen vollständig/ weitgehend seinem Bedarf.";
        }

        public static String getTextJaFrage11()
        {
            // This catch-all closes the yes list and has the same wording as getTextNeinFrage7, so
            // the two cannot be told apart by their text alone.
            return "Weiterer Grund";
        }

        /// <summary>
        /// No reasons 1 to 3 concern the offer itself; 4 to 6 cover the customer wanting time,
        /// advice or information before deciding.
        /// </summary>
        public static String getTextNeinFrage1()
        {
            return "Die angebotene Versicherung ist ihm zu teuer.";
        }

        public static String getTextNeinFrage2()
        {
            return "Die angebotene Versicherung entspricht nicht seinen Wünschen und Vorstellungen.";
        }

        public static String getTextNeinFrage3()
        {
            return "Die angebotene Versicherung deckt nicht seinen Bedarf.";
        }

        public static String getTextNeinFrage4()
        {
            return "Der Kunde möchte Bedenkzeit haben.";
        }

        public static String getTextNeinFrage5()
        {
            return "Der Kunde möchte zunächst den Rat anderer Versicherungsunternehmen bzw. anderer Vermittler einholen.";
        }

        public static String getTextNeinFrage6()
        {
            return "Der Kunde möchte zunächst weitere Informationen einholen.";
        }

        public static String getTextNeinFrage7()
        {
            // This catch-all closes the no list and has the same text as getTextJaFrage11.
            return "Weiterer Grund";
        }


        // Anbieterauswahl
        public static String getTextAnbieterauswahl1()
        {
            // Provider-selection criteria run from 1 to 10, and several overlap with yes reasons,
            // such as financial strength and service.
            return "Finanzstärke";
        }

        public static String getTextAnbieterauswahl2()
        {
            return "Bedingungen";
        }

        public static String getTextAnbieterauswahl3()
        {
            return "Rentabilität / Anlagerisiko";
        }

        public static String getTextAnbieterauswahl4()
        {
            return "Antragsgestaltung";
        }

        public static String getTextAnbieterauswahl5()
        {
            return "Tarifmerkmale";
        }

        public static String getTextAnbieterauswahl6()
        {
            return "Insolvenzsicherungsfonds";
        }

        public static String getTextAnbieterauswahl7()
        {
            return "Preis";
        }

        public static String getTextAnbieterauswahl8()
        {
            return "Kalkulation";
        }

        public static String getTextAnbieterauswahl9()
        {
            return "Service";
        }

        public static String getTextAnbieterauswahl10()
        {
            // This catch-all closes the provider criteria and is worded differently from the
            // Weiterer Grund entries of the yes and no lists.
            return "Sonstiges";
        }

    }
}
