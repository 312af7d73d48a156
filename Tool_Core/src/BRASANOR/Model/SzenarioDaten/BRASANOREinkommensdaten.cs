/*
 * Holds the marginal income tax rates for today as three separate overridable values: one without
 * church tax, one for church-tax-liable customers in Baden-Württemberg or Bayern, and one for
 * church-tax-liable customers in every other state. A flag records whether the rate should be
 * computed instead. The combined getter picks one of the three from the current customer. The
 * combined setter writes all three at once, while the per-variant setters change only their own
 * value. Every setter raises the data-changed event, which a parent scenario can forward.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;
using System;

namespace Tool_Core.BRASANOR.Model.SzenarioDaten {
    [Serializable]
    public class BRASANOREinkommensdaten : AbstractBaseObject, ICloneable {
        //Grenzsteuersätze, um die Einkommensteuer- und Kirchensteuerzahlungen zu berechnen.
        private decimal grenzsteuersatzHeuteUeberschrieben = 0.4431m;
        /// <summary>
        /// Returned only for church-tax-liable customers whose Bundesland is Baden-Württemberg or
        /// Bayern.
        /// </summary>
        private decimal grenzsteuersatzHeuteUeberschriebenKIST8 = 0.4612m;
        /// <summary>
        /// Returned for church-tax-liable customers in any other Bundesland, including when the
        /// Bundesland is null.
        /// </summary>
        private decimal grenzsteuersatzHeuteUeberschriebenKIST9 = 0.4633m;
        /// <summary>
        /// False by default, so the stored rates are used. BRASANORSzenario.initKunde reads this
        /// flag before copying the rate into the customer's tax data.
        /// </summary>
        private bool grenzsteuersatzHeuteBerechnen;
        /// <summary>
        /// With no customer, or with a customer who is not church-tax liable, the plain rate is
        /// returned. The result therefore changes when the customer or their Bundesland changes,
        /// even if no rate was set.
        /// </summary>
        public decimal getGrenzsteuersatzHeuteUeberschrieben() {
            Kunde kunde = getKunde();
            if (kunde != null && kunde.getInteressent().isKirchensteuerpflichtig())
            {
                Bundesland? bundesland = kunde.getBundesland();
                if (bundesland == Bundesland.BADEN_WUERTTEMBERG || bundesland == Bundesland.BAYERN)
                {
                    return grenzsteuersatzHeuteUeberschriebenKIST8;
                }
                return grenzsteuersatzHeuteUeberschriebenKIST9;
            }
            return grenzsteuersatzHeuteUeberschrieben;
        }
        /// <summary>
        /// Writes the same value into all three variants, so any KIST8 or KIST9 value set earlier
        /// is lost. The single event carries only the old and new plain rate.
        /// </summary>
        public void setGrenzsteuersatzHeuteUeberschrieben(decimal value) {
            decimal oldValue = grenzsteuersatzHeuteUeberschrieben;
            grenzsteuersatzHeuteUeberschrieben = value;
            grenzsteuersatzHeuteUeberschriebenKIST8 = value;
            grenzsteuersatzHeuteUeberschriebenKIST9 = value;
            doDataChangedEvent(oldValue, grenzsteuersatzHeuteUeberschrieben);
        }
        public bool isGrenzsteuersatzHeuteBerechnen() {
            return grenzsteuersatzHeuteBerechnen;
        }
        public void setGrenzsteuersatzHeuteBerechnen(bool value) {
            bool oldValue = grenzsteuersatzHeuteBerechnen;
            grenzsteuersatzHeuteBerechnen = value;
            doDataChangedEvent(oldValue, grenzsteuersatzHeuteBerechnen);
        }
        /// <summary>
        /// Reads the plain rate directly, skipping the customer lookup done by
        /// getGrenzsteuersatzHeuteUeberschrieben.
        /// </summary>
        public decimal getGrenzsteuersatzHeuteUeberschriebenOHNEKIST() {
            return grenzsteuersatzHeuteUeberschrieben;
        }
        public void setGrenzsteuersatzHeuteUeberschriebenOHNEKIST(decimal value) {
            decimal oldValue = grenzsteuersatzHeuteUeberschrieben;
            grenzsteuersatzHeuteUeberschrieben = value;
            doDataChangedEvent(oldValue, grenzsteuersatzHeuteUeberschrieben);
        }
        public decimal getGrenzsteuersatzHeuteUeberschriebenKIST8() {
            return grenzsteuersatzHeuteUeberschriebenKIST8;
        }
        public void setGrenzsteuersatzHeuteUeberschriebenKIST8(decimal value) {
            decimal oldValue = grenzsteuersatzHeuteUeberschriebenKIST8;
            grenzsteuersatzHeuteUeberschriebenKIST8 = value;
            doDataChangedEvent(oldValue, grenzsteuersatzHeuteUeberschriebenKIST8);
        }
        public decimal getGrenzsteuersatzHeuteUeberschriebenKIST9() {
            return grenzsteuersatzHeuteUeberschriebenKIST9;
        }
        public void setGrenzsteuersatzHeuteUeberschriebenKIST9(decimal value) {
            decimal oldValue = grenzsteuersatzHeuteUeberschriebenKIST9;
            grenzsteuersatzHeuteUeberschriebenKIST9 = value;
            doDataChangedEvent(oldValue, grenzsteuersatzHeuteUeberschriebenKIST9);
        }
        /// <summary>
        /// The property goes through the customer-dependent getter and the all-three setter, not
        /// through the per-variant accessors.
        /// </summary>
        public decimal GrenzsteuersatzHeuteUeberschrieben { get => getGrenzsteuersatzHeuteUeberschrieben(); set => setGrenzsteuersatzHeuteUeberschrieben(value); }
        public bool GrenzsteuersatzHeuteBerechnen { get => isGrenzsteuersatzHeuteBerechnen(); set => setGrenzsteuersatzHeuteBerechnen(value); }
        protected override void cleanUp() {
        }
        /// <summary>
        /// Copies the three rates through their separate setters, so each keeps its own value.
        /// Using the combined setter here would make all three equal. The customer is not set on
        /// the copy.
        /// </summary>
        public object Clone() {
            BRASANOREinkommensdaten clone = new BRASANOREinkommensdaten();
            clone.setGrenzsteuersatzHeuteBerechnen(this.isGrenzsteuersatzHeuteBerechnen());
            clone.setGrenzsteuersatzHeuteUeberschriebenOHNEKIST(this.getGrenzsteuersatzHeuteUeberschriebenOHNEKIST());
            clone.setGrenzsteuersatzHeuteUeberschriebenKIST8(this.getGrenzsteuersatzHeuteUeberschriebenKIST8());
            clone.setGrenzsteuersatzHeuteUeberschriebenKIST9(this.getGrenzsteuersatzHeuteUeberschriebenKIST9());
            return clone;
        }
    }
}
