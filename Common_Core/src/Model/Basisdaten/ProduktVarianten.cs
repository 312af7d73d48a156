/*
 * Keeps six independent Produktparameter sets, one per ProduktVariante, and each is created with
 * its own defaults when the object is built. Callers either address a slot directly through the
 * numbered getters, setters and properties, or pick a slot by enum value through getVariante and
 * setValue, which share the same six-way switch. setValue changes the parameter object already in
 * the slot rather than replacing it, so references obtained earlier through getVariante see the
 * new numbers. Clone copies each slot through Produktparameter.Clone, so the copy and the source
 * do not share parameter objects.
 */
using System;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Basisdaten {
    [Serializable]
    public class ProduktVarianten : ICloneable {
        /// <summary>
        /// All six slots are filled on construction, so getVariante returns a non-null object
        /// unless a setter has stored null.
        /// </summary>
        private Produktparameter variante1 = new Produktparameter();
        private Produktparameter variante2 = new Produktparameter();
        private Produktparameter variante3 = new Produktparameter();
        private Produktparameter variante4 = new Produktparameter();
        private Produktparameter variante5 = new Produktparameter();
        private Produktparameter variante6 = new Produktparameter();

        public void setVariante1(Produktparameter value) {
            variante1 = value;
        }

        public Produktparameter getVariante1() {
            return variante1;
        }

        public void setVariante2(Produktparameter value) {
            variante2 = value;
        }

        public Produktparameter getVariante2() {
            return variante2;
        }

        public void setVariante3(Produktparameter value) {
            variante3 = value;
        }

        public Produktparameter getVariante3() {
            return variante3;
        }

        public void setVariante4(Produktparameter value) {
            variante4 = value;
        }

        public Produktparameter getVariante4() {
            return variante4;
        }

        public void setVariante5(Produktparameter value) {
            variante5 = value;
        }

        public Produktparameter getVariante5() {
            return variante5;
        }

        public void setVariante6(Produktparameter value) {
            variante6 = value;
        }

        public Produktparameter getVariante6() {
            return variante6;
        }

        public Produktparameter getVariante(ProduktVariante? produktvariante) {
            // A null argument skips the switch and falls through to the variante1 return below.
            // For example, getVariante(null) and getVariante(ProduktVariante.variante1) give the
            // same object.
            if (produktvariante != null) {
                switch (produktvariante) {
                    case ProduktVariante.variante1:
                        return getVariante1();
                    case ProduktVariante.variante2:
                        return getVariante2();
                    case ProduktVariante.variante3:
                        return getVariante3();
                    case ProduktVariante.variante4:
                        return getVariante4();
                    case ProduktVariante.variante5:
                        return getVariante5();
                    case ProduktVariante.variante6:
                        return getVariante6();
                }
            }
            // Any enum value not named in the switch also reaches this line, so such a value is
            // served by variante1 instead of failing.
            return getVariante1();
        }

        /// <summary>
        /// Forwards the four numbers in the order Produktparameter.setValue expects
        /// (abschlusskosten, rendite, verteilung, verwaltungskosten) and leaves the slot's
        /// SatzTeilfreistellung unchanged. Example: setValue(ProduktVariante.variante2, 0.02M,
        /// 0.04M, 3, 0.05M) makes getVariante2() report Abschlusskosten 0.02, Bruttorendite 0.04,
        /// Verteilung 3 and Verwaltungskosten 0.05.
        /// </summary>
        public void setValue(ProduktVariante produktvariante, decimal abschlusskosten, decimal rendite, int verteilung, decimal verwaltungskosten) {
            switch (produktvariante) {
                case ProduktVariante.variante1:
                    getVariante1().setValue(abschlusskosten, rendite, verteilung, verwaltungskosten);
                    break;
                case ProduktVariante.variante2:
                    getVariante2().setValue(abschlusskosten, rendite, verteilung, verwaltungskosten);
                    break;
                case ProduktVariante.variante3:
                    getVariante3().setValue(abschlusskosten, rendite, verteilung, verwaltungskosten);
                    break;
                case ProduktVariante.variante4:
                    getVariante4().setValue(abschlusskosten, rendite, verteilung, verwaltungskosten);
                    break;
                case ProduktVariante.variante5:
                    getVariante5().setValue(abschlusskosten, rendite, verteilung, verwaltungskosten);
                    break;
                case ProduktVariante.variante6:
                    getVariante6().setValue(abschlusskosten, rendite, verteilung, verwaltungskosten);
                    break;
                // Unlike getVariante, an unmatched value here changes nothing and does not fall
                // back to variante1.
                default:
                    break;
            }
        }

        /// <summary>
        /// Each slot must hold an object here, because a slot set to null makes its Clone call
        /// throw NullReferenceException.
        /// </summary>
        public object Clone() {
            ProduktVarianten clone = new ProduktVarianten();
            clone.setVariante1((Produktparameter)this.getVariante1().Clone());
            clone.setVariante2((Produktparameter)this.getVariante2().Clone());
            clone.setVariante3((Produktparameter)this.getVariante3().Clone());
            clone.setVariante4((Produktparameter)this.getVariante4().Clone());
            clone.setVariante5((Produktparameter)this.getVariante5().Clone());
            clone.setVariante6((Produktparameter)this.getVariante6().Clone());
            return clone;
        }

        /// <summary>
        /// These properties use the same fields as the numbered get/set methods. Assigning here
        /// replaces the slot object, so references taken earlier keep pointing to the old one.
        /// </summary>
        public Produktparameter Variante1 {
            get {
                return variante1;
            }
            set {
                variante1 = value;
            }
        }
        public Produktparameter Variante2 {
            get {
                return variante2;
            }
            set {
                variante2 = value;
            }
        }
        public Produktparameter Variante3 {
            get {
                return variante3;
            }
            set {
                variante3 = value;
            }
        }
        public Produktparameter Variante4 {
            get {
                return variante4;
            }
            set {
                variante4 = value;
            }
        }
        public Produktparameter Variante5 {
            get {
                return variante5;
            }
            set {
                variante5 = value;
            }
        }
        public Produktparameter Variante6 {
            get {
                return variante6;
            }
            set {
                variante6 = value;
            }
        }
    }
}
