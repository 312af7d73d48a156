/*
 * Holds one detailed side-cost entry: its type, the amount per payment and the payment frequency.
 * The class converts the per-payment amount to a yearly figure. Getter/setter method pairs store
 * the values, and properties delegate to those methods, so both access paths reach the same three
 * fields. Clone gives a shallow copy.
 */
using Tool_Core.ELLEREL.Types;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.ELLEREL.Model.SzenarioDaten
{
    public class NebenkostenDetailliertData : System.ICloneable
    {
        private NebenkostenTypDetailliert typ;
        private decimal nebenkosten;
        /// <summary>
        /// Default when no frequency is set, so getNebenkostenNachZahlungsweise returns the amount
        /// unscaled until setZahlungsweise changes it.
        /// </summary>
        private Zahlungsweise zahlungsweise = Zahlungsweise.EinmalUndSonstige;

        /// <summary>
        /// Leaves typ at its default value and the amount at 0, with the frequency defaulting as
        /// above.
        /// </summary>
        protected NebenkostenDetailliertData() { }

        /// <summary>
        /// Sets the amount to 0 explicitly, which is the same as the decimal default. Only the type
        /// is taken from the caller.
        /// </summary>
        public NebenkostenDetailliertData(NebenkostenTypDetailliert t)
        {
            nebenkosten = 0;
            typ = t;
        }

        /// <summary>
        /// MemberwiseClone copies the fields one to one, so the amount and frequency of the copy
        /// can change without touching the original.
        /// </summary>
        public object Clone()
        {
            return this.MemberwiseClone();
        }

        /// <summary>
        /// Converts the amount per payment to a yearly amount. For example, 50 quarterly gives 200,
        /// 50 half-yearly gives 100, and yearly or one-off stays 50.
        /// </summary>
        public decimal getNebenkostenNachZahlungsweise()
        {
            switch (getZahlungsweise())
            {
                case Zahlungsweise.Halbjährlich:
                {
                    return getNebenkosten() * 2;
                }
                case Zahlungsweise.Quartalsweise:
                {
                    return getNebenkosten() * 4;
                }
                case Zahlungsweise.JAEHRLICH:
                case Zahlungsweise.EINMALZAHLUNG:
                case Zahlungsweise.EinmalUndSonstige:
                {
                    return getNebenkosten();
                }
                // Every other frequency is treated as twelve payments a year, so 50 becomes 600.
                // This also catches any frequency added later. This branch reads the field
                // directly, while the other branches go through the getter.
                default:
                {
                    return nebenkosten * 12;
                }
            }
        }

        public void setTyp(NebenkostenTypDetailliert value)
        {
            typ = value;
        }

        public NebenkostenTypDetailliert getTyp()
        {
            return typ;
        }

        public void setNebenkosten(decimal value)
        {
            nebenkosten = value;
        }

        public decimal getNebenkosten()
        {
            return nebenkosten;
        }

        public void setZahlungsweise(Zahlungsweise value)
        {
            zahlungsweise = value;
        }

        public Zahlungsweise getZahlungsweise()
        {
            return zahlungsweise;
        }

        /// <summary>
        /// The properties call the get/set methods rather than the fields, so any check added to a
        /// setter applies to both ways of access.
        /// </summary>
        public NebenkostenTypDetailliert Typ
        {
            get
            {
                return getTyp();
            }
            set
            {
                setTyp(value);
            }
        }

        public decimal Nebenkosten
        {
            get
            {
                return getNebenkosten();
            }
            set
            {
                setNebenkosten(value);
            }
        }

        public Zahlungsweise Zahlungsweise
        {
            get
            {
                return getZahlungsweise();
            }
            set
            {
                setZahlungsweise(value);
            }
        }
    }
}
