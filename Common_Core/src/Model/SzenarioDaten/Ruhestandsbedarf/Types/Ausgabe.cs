/*
 * One expense item: an amount per payment and a payment frequency, which it converts into yearly
 * and monthly totals. Cloning delegates to ObjectUtilsJN.shallowCopy.
 */
using System;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types {
    [Serializable]
    public class Ausgabe : ICloneable {
        /// <summary>
        /// This is the amount of a single payment, not of a year. The frequency turns it into a
        /// yearly amount.
        /// </summary>
        private decimal betrag = 0.0m;
        private Zahlungsweise zahlungsweise;

        public decimal getBetrag() {
            return betrag;
        }

        public void setBetrag(decimal betrag) {
            this.betrag = betrag;
        }

        public Zahlungsweise getZahlungsweise() {
            return zahlungsweise;
        }

        public void setZahlungsweise(Zahlungsweise zahlungsweise) {
            this.zahlungsweise = zahlungsweise;
        }

        /// <summary>
        /// Multiplies the amount by the number of payments per year. Example: 50 paid quarterly
        /// gives 50 * 4 = 200.
        /// </summary>
        public decimal getBetragGesamtProJahr() {
            return getBetrag() * getZahlungsFaktor();
        }

        /**
	 * Berechnet den monatlichen Durchschnitt der jährlichen Ausgaben
	 *
	 * @return Durchschnitt
	 */

        public decimal getBetragGesamtProMonat() {
            // Decimal division keeps the fraction. For example, 200 per year gives about 16.67 per
            // month.
            return getBetragGesamtProJahr() / 12;
        }

        /// <summary>
        /// Any frequency other than monthly, quarterly or half-yearly, including the enum's default
        /// value, counts as one payment per year.
        /// </summary>
        private decimal getZahlungsFaktor() {
            switch (getZahlungsweise()) {
                case Zahlungsweise.MONATLICH:
                    return 12.0m;
                case Zahlungsweise.VIERTELJAEHRLICH:
                    return 4.0m;
                case Zahlungsweise.HALBJAEHRLICH:
                    return 2.0m;
                default:
                    return 1.0m;
            }
        }

        public object Clone() {
            return ObjectUtilsJN.shallowCopy(this);
        }

        public decimal Betrag {
            get {
                return betrag;
            }
            set {
                betrag = value;
            }
        }

        public Zahlungsweise Zahlungsweise {
            get {
                return zahlungsweise;
            }
            set {
                zahlungsweise = value;
            }
        }
    }
}
