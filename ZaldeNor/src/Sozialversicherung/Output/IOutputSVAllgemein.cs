namespace ZaldeNor.Sozialversicherung.Output
{
    public interface IOutputSVAllgemein
    {
        /// <summary>
        /// Auf Status im Input folgt zwingend initialer brutto-Wert
        /// </summary>
        void setSVBruttoInitial(decimal svBrutto);

        void setSVBruttoAN(decimal svBruttoAN);

        void setSVBruttoAG(decimal svBruttoAG);

    }
}
