/*
 * Holds ten decimal parameters, each with its own field. Each has a get/set method pair and a
 * property, and both access the field directly with no range or sign check, so any decimal is
 * accepted. Clone copies all ten values into a new instance. Every field is a decimal, so the copy
 * shares no state with its source.
 */
using System;

namespace Common_Core.Model.Basisdaten {
    [Serializable]
    public class WohnRiesterParameter : ICloneable {
        private decimal zinsAnsparphaseBausparvertrag = 0.005M;
        /// <summary>
        /// Both this field and mindestZuteilungsQuoteFinanzierungsbausparvertrag start at 0.4, but
        /// they are stored separately, so changing one leaves the other unchanged.
        /// </summary>
        private decimal mindestZuteilungsQuote = 0.4M;
        private decimal quoteBausparabschlussgebuehr = 0.01M;
        /// <summary>
        /// This field, zinsBankdarlehen, zinsFestdarlehen and
        /// zinsDarlehensphaseFinanzierungsbausparvertrag all start at 0.0325 but are independent
        /// fields, so each must be set on its own.
        /// </summary>
        private decimal zinsDarlehensphaseBausparvertrag = 0.0325M;
        private decimal zinsBankdarlehen = 0.0325M;
        private decimal zinsFestdarlehen = 0.0325M;
        private decimal zinsDarlehensphaseFinanzierungsbausparvertrag = 0.0325M;
        /// <summary>
        /// This is the only field without an initializer, so it starts at the decimal default 0
        /// until its setter or property assigns a value.
        /// </summary>
        private decimal zinsAnsparphaseFinanzierungsbausparvertrag;
        private decimal mindestZuteilungsQuoteFinanzierungsbausparvertrag = 0.4M;
        private decimal zinsBankdarlehenNachFestschreibung = 0.05M;

        /// <summary>
        /// Der Standardwert ist 0.00500M.
        /// </summary>
        public void setZinsAnsparphaseBausparvertrag(decimal value) {
            zinsAnsparphaseBausparvertrag = value;
        }

        public decimal getZinsAnsparphaseBausparvertrag() {
            return zinsAnsparphaseBausparvertrag;
        }

        /// <summary>
        /// Der Standardwert ist 0.40M.
        /// </summary>
        public void setMindestZuteilungsQuote(decimal value) {
            mindestZuteilungsQuote = value;
        }

        public decimal getMindestZuteilungsQuote() {
            return mindestZuteilungsQuote;
        }

        /// <summary>
        /// Der Standardwert ist 0.01M.
        /// </summary>
        public void setQuoteBausparabschlussgebuehr(decimal value) {
            quoteBausparabschlussgebuehr = value;
        }

        public decimal getQuoteBausparabschlussgebuehr() {
            return quoteBausparabschlussgebuehr;
        }

        /// <summary>
        /// Der Standardwert ist 0.0325M.
        /// </summary>
        public void setZinsDarlehensphaseBausparvertrag(decimal value) {
            zinsDarlehensphaseBausparvertrag = value;
        }

        public decimal getZinsDarlehensphaseBausparvertrag() {
            return zinsDarlehensphaseBausparvertrag;
        }

        /// <summary>
        /// Der Standardwert ist 0.0325M.
        /// </summary>
        public void setZinsBankdarlehen(decimal value) {
            zinsBankdarlehen = value;
        }

        public decimal getZinsBankdarlehen() {
            return zinsBankdarlehen;
        }

        /// <summary>
        /// Der Standardwert ist 0.0325M.
        /// </summary>
        public void setZinsFestdarlehen(decimal value) {
            zinsFestdarlehen = value;
        }

        public decimal getZinsFestdarlehen() {
            return zinsFestdarlehen;
        }

        /// <summary>
        /// Der Standardwert ist 0.0325M.
        /// </summary>
        public void setZinsDarlehensphaseFinanzierungsbausparvertrag(decimal value) {
            zinsDarlehensphaseFinanzierungsbausparvertrag = value;
        }

        public decimal getZinsDarlehensphaseFinanzierungsbausparvertrag() {
            return zinsDarlehensphaseFinanzierungsbausparvertrag;
        }

        /// <summary>
        /// Unlike the setters around it, this one documents no default, because its field has no
        /// initializer and a new instance reports 0 here.
        /// </summary>
        public void setZinsAnsparphaseFinanzierungsbausparvertrag(decimal value) {
            zinsAnsparphaseFinanzierungsbausparvertrag = value;
        }

        public decimal getZinsAnsparphaseFinanzierungsbausparvertrag() {
            return zinsAnsparphaseFinanzierungsbausparvertrag;
        }

        /// <summary>
        /// Der Standardwert ist 0.40M.
        /// </summary>
        public void setMindestZuteilungsQuoteFinanzierungsbausparvertrag(decimal value) {
            mindestZuteilungsQuoteFinanzierungsbausparvertrag = value;
        }

        public decimal getMindestZuteilungsQuoteFinanzierungsbausparvertrag() {
            return mindestZuteilungsQuoteFinanzierungsbausparvertrag;
        }

        /// <summary>
        /// Der Standardwert ist 0.05M.
        /// </summary>
        public void setZinsBankdarlehenNachFestschreibung(decimal value) {
            zinsBankdarlehenNachFestschreibung = value;
        }

        public decimal getZinsBankdarlehenNachFestschreibung() {
            return zinsBankdarlehenNachFestschreibung;
        }

        /// <summary>
        /// Copies the ten values through the setters. The order differs from the field order but
        /// does not matter, because each setter only assigns its own field. Example: if the source
        /// has ZinsBankdarlehen 0.04, the clone reports 0.04 there and the source's values for the
        /// other nine; setting the clone's ZinsBankdarlehen to 0.05 afterwards leaves the source at
        /// 0.04.
        /// </summary>
        public object Clone() {
            WohnRiesterParameter clone = new WohnRiesterParameter();
            clone.setMindestZuteilungsQuote(this.getMindestZuteilungsQuote());
            clone.setQuoteBausparabschlussgebuehr(this.getQuoteBausparabschlussgebuehr());
            clone.setZinsAnsparphaseBausparvertrag(this.getZinsAnsparphaseBausparvertrag());
            clone.setZinsBankdarlehen(this.getZinsBankdarlehen());
            clone.setZinsDarlehensphaseBausparvertrag(this.getZinsDarlehensphaseBausparvertrag());
            clone.setZinsFestdarlehen(this.getZinsFestdarlehen());
            clone.setZinsDarlehensphaseFinanzierungsbausparvertrag(this.getZinsDarlehensphaseFinanzierungsbausparvertrag());
            clone.setZinsAnsparphaseFinanzierungsbausparvertrag(this.getZinsAnsparphaseFinanzierungsbausparvertrag());
            clone.setMindestZuteilungsQuoteFinanzierungsbausparvertrag(this.getMindestZuteilungsQuoteFinanzierungsbausparvertrag());
            clone.setZinsBankdarlehenNachFestschreibung(this.getZinsBankdarlehenNachFestschreibung());

            return clone;
        }

        /// <summary>
        /// The properties below read and write the same fields as the methods above, so values set
        /// through either style are read back by the other and copied by Clone.
        /// </summary>
        public decimal ZinsAnsparphaseBausparvertrag {
            get {
                return zinsAnsparphaseBausparvertrag;
            }
            set {
                zinsAnsparphaseBausparvertrag = value;
            }
        }
        public decimal MindestZuteilungsQuote {
            get {
                return mindestZuteilungsQuote;
            }
            set {
                mindestZuteilungsQuote = value;
            }
        }
        public decimal QuoteBausparabschlussgebuehr {
            get {
                return quoteBausparabschlussgebuehr;
            }
            set {
                quoteBausparabschlussgebuehr = value;
            }
        }
        public decimal ZinsDarlehensphaseBausparvertrag {
            get {
                return zinsDarlehensphaseBausparvertrag;
            }
            set {
                zinsDarlehensphaseBausparvertrag = value;
            }
        }
        public decimal ZinsBankdarlehen {
            get {
                return zinsBankdarlehen;
            }
            set {
                zinsBankdarlehen = value;
            }
        }
        public decimal ZinsFestdarlehen {
            get {
                return zinsFestdarlehen;
            }
            set {
                zinsFestdarlehen = value;
            }
        }
        public decimal ZinsDarlehensphaseFinanzierungsbausparvertrag {
            get {
                return zinsDarlehensphaseFinanzierungsbausparvertrag;
            }
            set {
                zinsDarlehensphaseFinanzierungsbausparvertrag = value;
            }
        }
        public decimal ZinsAnsparphaseFinanzierungsbausparvertrag {
            get {
                return zinsAnsparphaseFinanzierungsbausparvertrag;
            }
            set {
                zinsAnsparphaseFinanzierungsbausparvertrag = value;
            }
        }
        public decimal MindestZuteilungsQuoteFinanzierungsbausparvertrag {
            get {
                return mindestZuteilungsQuoteFinanzierungsbausparvertrag;
            }
            set {
                mindestZuteilungsQuoteFinanzierungsbausparvertrag = value;
            }
        }
        public decimal ZinsBankdarlehenNachFestschreibung {
            get {
                return zinsBankdarlehenNachFestschreibung;
            }
            set {
                zinsBankdarlehenNachFestschreibung = value;
            }
        }
    }
}
