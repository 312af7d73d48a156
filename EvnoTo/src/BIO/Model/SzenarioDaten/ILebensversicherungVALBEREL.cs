/*
 * Contract for one life-insurance scenario entry. It gives contribution and benefit bounds, the
 * current contribution and benefit, and the desired and implemented insured sums. Existing and
 * open coverage are computed from three pension amounts that the caller passes in. The entry is
 * switched on or off through setzeUmsetzung.
 */
namespace EvnoTo.BIO.Model.SzenarioDaten
{
    public interface ILebensversicherungVALBEREL
    {
        #region GetterSetter

        decimal getMaxBeitrag();

        decimal getMinBeitrag();

        decimal getBeitrag();

        decimal getLeistung();

        decimal getGewuenschteVersicherungssumme();

        decimal getBestehendeAbsicherungGesamt(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU);

        decimal getOffeneAbsicherungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU);

        bool isUmsetzen();

        string getKey();

        string getTextShort();

        decimal getMaxLeistung();

        decimal getMinLeistung();

        bool isProduktMitMonatlicherLeistung();

        void setDefaultGeandert(bool value);

        void setLeistung(decimal value);

        void setUmsetzen(bool value);

        decimal getUmgesetzteVersicherungssummeGesamt();

        #endregion

        /// <summary>
        /// Besides the three pension amounts used by the coverage getters, this takes flags for a
        /// default pension start and for applying the minimum.
        /// </summary>
        void setzeUmsetzung(bool umsetzung, bool mitDefaultRentenbeginn, bool setzteMinimum, decimal volleErwerbsminderungsrente,
            decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU);
    }
}
