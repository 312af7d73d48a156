/*
 * Holds the results of one year's income tax calculation as plain fields, filled through setters
 * and read through getters; nothing is computed on set. Only two getters combine values: the
 * overall marginal rate and the total tax. Fields that were never set read as 0 or false.
 */
using ZaldeNor.Steuer.Output;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Steuer
{
    public class OutputSteuer : IOutputSteuer
    {
        private decimal abgeltungsteuersatz;
        private decimal altersentlastung;
        private decimal durschschnittSteuersatz;
        private decimal grenzsteuersatzEinkommensteuer;
        private decimal grenzsteuersatzKirchensteuer;
        private decimal grenzsteuersatzSoli;
        private decimal jahressteuer;
        private decimal kindergeld;
        private decimal kirchensteuer;
        /// <summary>
        /// Church tax share kept apart from kirchensteuer and reachable only through the internal
        /// accessors.
        /// </summary>
        private decimal kistAnteilig;
        private bool mitRiester;
        private decimal solidaritaetszuschlag;
        private decimal sonderausgaben;
        private decimal summeEinkuenftePA;
        private decimal summeEinkuenfteVI;
        private decimal zuVEinkommen;

        public void setJahressteuer(decimal jahressteuer)
        {
            this.jahressteuer = jahressteuer;
        }

        public decimal getJahressteuer()
        {
            return jahressteuer;
        }

        public decimal getKirchensteuer()
        {
            return kirchensteuer;
        }

        public void setSummeEinkuenftePA(decimal value)
        {
            summeEinkuenftePA = value;
        }

        public decimal getSummeEinkuenftePA()
        {
            return summeEinkuenftePA;
        }

        public void setSummeEinkuenfteVI(decimal value)
        {
            summeEinkuenfteVI = value;
        }

        public decimal getSummeEinkuenfteVI()
        {
            return summeEinkuenfteVI;
        }

        public decimal getSolidaritaetszuschlag()
        {
            return solidaritaetszuschlag;
        }

        public void setZVEinkommen(decimal zuVEinkommen)
        {
            this.zuVEinkommen = zuVEinkommen;
        }

        public decimal getZVEinkommen()
        {
            return zuVEinkommen;
        }

        public void setGrenzsteuersatzEinkommensteuer(decimal p)
        {
            grenzsteuersatzEinkommensteuer = p;
        }

        public decimal getGrenzsteuersatzEinkommensteuer()
        {
            return grenzsteuersatzEinkommensteuer;
        }

        public decimal getDurschschnittSteuersatz()
        {
            return durschschnittSteuersatz;
        }

        public decimal getGrenzsteuersatzKirchensteuer()
        {
            return grenzsteuersatzKirchensteuer;
        }

        public decimal getGrenzsteuersatzSoli()
        {
            return grenzsteuersatzSoli;
        }

        /// <summary>
        /// The income tax rate is scaled by one plus the church tax and solidarity rates, so those
        /// two act as fractions of the income tax. The product is then rounded by roundOffPercent.
        /// Example: 0.42 × (1 + 0.09 + 0.055) = 0.4809 before rounding.
        /// </summary>
        public decimal getGrenzsteuersatz()
        {
            return
                MathUtilsJN.roundOffPercent(MathUtilsJN.multiply(grenzsteuersatzEinkommensteuer,
                    1 + grenzsteuersatzKirchensteuer + grenzsteuersatzSoli));
        }

        public decimal getAbgeltungsteuersatz()
        {
            return abgeltungsteuersatz;
        }

        /// <summary>
        /// Income tax, church tax and solidarity surcharge. The flat-rate capital tax, Kindergeld
        /// and the internal church tax share are not included.
        /// </summary>
        public decimal getSteuerngesamt()
        {
            return jahressteuer + kirchensteuer + solidaritaetszuschlag;
        }

        public void setAltersentlastung(decimal altersentlastung)
        {
            this.altersentlastung = altersentlastung;
        }

        public decimal getAltersentlastung()
        {
            return altersentlastung;
        }

        public void setSonderausgaben(decimal sonderausgaben)
        {
            this.sonderausgaben = sonderausgaben;
        }

        public decimal getSonderausgaben()
        {
            return sonderausgaben;
        }

        public decimal getKindergeld()
        {
            return kindergeld;
        }

        public void setKindergeld(decimal p)
        {
            kindergeld = p;
        }

        public void setKirchensteuer(decimal kirchensteuer)
        {
            this.kirchensteuer = kirchensteuer;
        }

        /// <summary>
        /// Only stores the flag; no stored amount changes with it.
        /// </summary>
        public void setRiester(bool mitRiester)
        {
            this.mitRiester = mitRiester;
        }

        public bool isRiester()
        {
            return mitRiester;
        }

        public void setSolidaritaetszuschlag(decimal soli)
        {
            solidaritaetszuschlag = soli;
        }

        public void setDurschschnittSteuersatz(decimal p)
        {
            durschschnittSteuersatz = p;
        }

        public void setGrenzsteuersatzKirchensteuer(decimal p)
        {
            grenzsteuersatzKirchensteuer = p;
        }

        public void setGrenzsteuersatzSoli(decimal p)
        {
            grenzsteuersatzSoli = p;
        }

        internal decimal getKISTAnteilig()
        {
            return kistAnteilig;
        }

        internal void setKISTAnteilig(decimal p)
        {
            kistAnteilig = p;
        }

        public void setAbgeltungsteuersatz(decimal p)
        {
            abgeltungsteuersatz = p;
        }
    }
}
