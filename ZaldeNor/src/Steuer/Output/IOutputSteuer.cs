/*
 * Tax results that mix setters and getters. Kirchensteuer, Solidaritaetszuschlag, Grenzsteuersatz,
 * Abgeltungsteuersatz, DurschschnittSteuersatz, Steuerngesamt and the Kirchensteuer and Soli
 * Grenzsteuersatz values have only getters here, so an implementer must fill them by other means.
 */
namespace ZaldeNor.Steuer.Output
{
    /// <summary>
    /// Outputparameter für die Steuerberechnung
    /// </summary>
    public interface IOutputSteuer
    {

        void setJahressteuer(decimal jahressteuer);

        void setSummeEinkuenfteVI(decimal value);

        void setSummeEinkuenftePA(decimal value);

        void setZVEinkommen(decimal zuVEinkommen);

        void setGrenzsteuersatzEinkommensteuer(decimal p);

        decimal getZVEinkommen();

        decimal getJahressteuer();

        decimal getKirchensteuer();

        decimal getSolidaritaetszuschlag();

        decimal getGrenzsteuersatz();

        decimal getAbgeltungsteuersatz();

        decimal getDurschschnittSteuersatz();

        decimal getSteuerngesamt();

        /// <summary>
        /// Filled through setGrenzsteuersatzEinkommensteuer above, unlike getGrenzsteuersatz, which
        /// has no setter.
        /// </summary>
        decimal getGrenzsteuersatzEinkommensteuer();

        decimal getGrenzsteuersatzKirchensteuer();

        decimal getGrenzsteuersatzSoli();

        void setAltersentlastung(decimal altersentlastung1);

        decimal getAltersentlastung();

        void setSonderausgaben(decimal sonderausgaben);

        decimal getSonderausgaben();

        decimal getSummeEinkuenfteVI();

        decimal getSummeEinkuenftePA();

        decimal getKindergeld();

        void setKindergeld(decimal p);
    }
}
