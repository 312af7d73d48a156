namespace ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter
{
    /// <summary>
    /// Statutory Riester subsidy values, keyed by calendar year. Each year limit is inclusive, and
    /// any year before the first limit gets the oldest value.
    /// </summary>
    public static class GesetzlicheVorgaben
    {
        /// <summary>
        /// Die Methode gibt die Grundzulage für Riesterrenten in Abhängigkeit vom gegebenen Jahr zurück.
        /// </summary>
        /// <param name="jahr">Jahr als Eingabeparameter</param>
        /// <returns>Grundzulage</returns>
        public static decimal getGrundzulage(int jahr)
        {
            // 2007 itself still gets the lower amount. 2008 to 2017 get the middle amount, and
            // 2018 onwards gets the last one.
            if (jahr <= 2007)
                return 114;
            else
            {
                if (jahr <= 2017)
                    return 154;
                else
                    return 175;
            }
        }

        /// <summary>
        /// Die Methode gibt die Kinderzulage für Riesterrenten in Abhängigkeit vom gegebenen Jahr zurück.
        /// </summary>
        /// <param name="jahr">Jahr als Eingabeparameter</param>
        /// <returns>Kinderzulage</returns>
        public static int getKinderzulage(int jahr)
        {
            // The change applies from 2008. 2007 and all earlier years return the old amount.
            if (jahr <= 2007)
                return 138;
            else
                return 185;
        }
		
        /// <summary>
        /// Dies ist der Gesetzlich festgelegte Sockelbetrag in der Riester Rente
        /// </summary>
        public static int getSockelbetrag()
        {
            // Fixed amount with no year dependency.
            return 60;
        }
        /// <summary>
        /// Die Methode gibt den maximalen Sonderausgabenabzug in Abhängigkeit vom gegebenen Jahr zurück.
        /// </summary>
        /// <param name="jahr">Jahr als Eingabeparameter</param>
        /// <returns>maximaler Sonderausgabenabzug</returns>
        public static int getMaximalerSonderausgabenabzug(int jahr)
        {
            // Same 2007/2008 split as the other year-based rates.
            if (jahr <= 2007)
                return 1575;
            else
                return 2100;
        }
		
        /// <summary>
        /// Die Methode gibt den Prozentsatz vom Einkommen in Abhängigkeit vom gegebenen Jahr zurück.
        /// </summary>
        /// <param name="jahr">Jahr als Eingabeparameter</param>
        /// <returns>Prozentsatz vom Einkommen</returns>
        public static decimal getProzentsatzvomEinkommen(int jahr)
        {
            // Returned as a fraction, not a percentage: 0.03 up to 2007 and 0.04 from 2008.
            // Callers multiply income by it directly.
            if (jahr <= 2007)
                return 3.0M / 100.0M;
            else
                return 4.00M / 100.0M;
        }

        /// <summary>
        /// Die Methode gibt die Kinderzulage für Riesterrenten für Kindergeborene nach dem 31.12.2007 zurück.
        /// </summary>
        /// <returns>Kinderzulage für Kinder, die nach dem 31.12.2007 geboren wurden</returns>
        public static decimal getKinderzulageKinderAb2008()
        {
            // Unlike getKinderzulage, this value does not depend on the year passed in.
            return 300;
        }
    }
}
