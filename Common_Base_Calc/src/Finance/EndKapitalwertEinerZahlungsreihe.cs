namespace Common_Base_Calc.Types.Finance
{
    /// <summary>
    /// One year of a payment series that accumulates with interest: the capital at the end of the
    /// year, the payment after costs made in it and the interest earned in it.
    /// </summary>
    public class EndKapitalwertEinerZahlungsreihe
    {
        private readonly int jahr;
        private decimal kapitalwert;
        private readonly decimal jahresZahlungNachKosten;
        private readonly decimal zinsen;

        public EndKapitalwertEinerZahlungsreihe(int jahr, decimal kapitalwert, decimal jahresZahlungNachKosten, decimal zinsen)
        {
            this.jahr = jahr;
            this.kapitalwert = kapitalwert;
            this.jahresZahlungNachKosten = jahresZahlungNachKosten;
            this.zinsen = zinsen;
        }

        public int getJahr()
        {
            return jahr;
        }

        public decimal getKapitalwert()
        {
            return kapitalwert;
        }

        public void setKapitalwert(decimal value)
        {
            kapitalwert = value;
        }

        public decimal getJahresZahlungNachKosten()
        {
            return jahresZahlungNachKosten;
        }

        public decimal getZinsen()
        {
            return zinsen;
        }
    }
}
