namespace ZaldeNor.Sozialversicherung.Output
{
    /// <summary>
    /// Interface für Ausgabewerte der Basisversorgung
    /// </summary>
    public interface IOutputBasisKV
    {

        /// <summary>
        /// The basic tariff is set both with and without subsidy, so both values must be written.
        /// </summary>
        void setNichtabzugsfaehig(decimal nichtabzugsfaehig);

        void setBasistarifOhneZuschuss(decimal p);

        void setBasistarifMitZuschuss(decimal basistarif);

    }
}
