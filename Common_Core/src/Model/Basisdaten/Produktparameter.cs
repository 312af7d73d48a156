/*
 * Holds five numeric product parameters, each with a starting value from its field initializer, so
 * a new instance is usable without any setter call. No setter checks its value, so a negative rate
 * or a verteilung of zero is stored as given. The methods and the properties read and write the
 * same fields, and ProduktVarianten keeps six of these objects and fills four of their fields
 * through setValue.
 */
using System;

namespace Common_Core.Model.Basisdaten {
    [Serializable]
    public class Produktparameter : ICloneable {
        private decimal bruttorendite = 0.03M;
        private decimal verwaltungskosten = 0.047M;
        private decimal abschlusskosten = 0.025M;
        private int verteilung = 5;
        private decimal satzTeilfreistellung = 0.0M;

        public void setBruttorendite(decimal value) {
            bruttorendite = value;
        }

        public decimal getBruttorendite() {
            return bruttorendite;
        }

        public void setVerwaltungskosten(decimal value) {
            verwaltungskosten = value;
        }

        public decimal getVerwaltungskosten() {
            return verwaltungskosten;
        }

        public void setAbschlusskosten(decimal value) {
            abschlusskosten = value;
        }

        public decimal getAbschlusskosten() {
            return abschlusskosten;
        }

        public void setVerteilung(int value) {
            verteilung = value;
        }

        public int getVerteilung() {
            return verteilung;
        }

        public void setSatzTeilfreistellung(decimal value) {
            satzTeilfreistellung = value;
        }

        public decimal getSatzTeilfreistellung() {
            return satzTeilfreistellung;
        }

        /// <summary>
        /// Sets four of the five fields in one call and leaves satzTeilfreistellung as it was. For
        /// example, setValue(0.01M, 0.05M, 10, 0.02M) on a new instance keeps satzTeilfreistellung
        /// at 0.0.
        /// </summary>
        public void setValue(decimal abschlusskosten1, decimal rendite1, int verteilung1, decimal verwaltungskosten1) {
            setAbschlusskosten(abschlusskosten1);
            setBruttorendite(rendite1);
            setVerteilung(verteilung1);
            setVerwaltungskosten(verwaltungskosten1);
        }

        /// <summary>
        /// Copies all five fields, including satzTeilfreistellung, which setValue does not touch.
        /// Since they are all value types, later changes to the clone do not reach this object.
        /// </summary>
        public object Clone() {
            Produktparameter clone = new Produktparameter();
            clone.setBruttorendite(this.getBruttorendite());
            clone.setVerwaltungskosten(this.getVerwaltungskosten());
            clone.setAbschlusskosten(this.getAbschlusskosten());
            clone.setVerteilung(this.getVerteilung());
            clone.setSatzTeilfreistellung(this.getSatzTeilfreistellung());
            return clone;
        }

        public decimal Bruttorendite {
            get {
                return bruttorendite;
            }
            set {
                bruttorendite = value;
            }
        }
        public decimal Verwaltungskosten {
            get {
                return verwaltungskosten;
            }
            set {
                verwaltungskosten = value;
            }
        }
        public decimal Abschlusskosten {
            get {
                return abschlusskosten;
            }
            set {
                abschlusskosten = value;
            }
        }
        public int Verteilung {
            get {
                return verteilung;
            }
            set {
                verteilung = value;
            }
        }
        public decimal SatzTeilfreistellung {
            get {
                return satzTeilfreistellung;
            }
            set {
                satzTeilfreistellung = value;
            }
        }
    }
}
