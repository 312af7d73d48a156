using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using EvnoTo.Model.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace EvnoTo.Model.SzenarioDaten
{
    /// <summary>
    /// Product recommendation of the BAVCheck and DRAMEVAN scenarios: two questions on the
    /// customer's investment attitude rate the product lines, from the guaranteed pension plan
    /// (line 1) through 100 %, 50 % and 0 % FENTATIA fund share (lines 2 to 4). An answer fits a
    /// line when it points to that line's place between guarantee and return; a line that both
    /// answers fit is suitable, one answer conditionally suitable, none unsuitable.
    /// </summary>
    [Serializable]
    public class Produktempfehlung : AbstractBaseObject
    {
        /// <summary>Emphasis of the investment.</summary>
        public enum eFrage1
        {
            NONE = 0,
            GARANTIE = 1,
            AUSGEWOGEN = 2,
            RENDITECHANCE = 3,

            // Further names for the values above, as the report uses them.
            a = GARANTIE,
            b = AUSGEWOGEN,
            c = RENDITECHANCE
        }

        /// <summary>Form of the investment.</summary>
        public enum eFrage2
        {
            NONE = 0,
            PRODUKTBEZOGEN = 1,
            KOMBINATION = 2,
            SELBSTGEWAEHLT = 3,

            // Further names for the values above, as the report uses them.
            a = PRODUKTBEZOGEN,
            b = KOMBINATION,
            c = SELBSTGEWAEHLT
        }

        // The order of the lines in getEignungProduktlinien on equal suitability: the guaranteed
        // pension plan, no longer offered, comes last.
        private static readonly Produktlinie[] PRODUKTLINIEN =
        {
            Produktlinie.PRODUKTLINIE2, Produktlinie.PRODUKTLINIE3, Produktlinie.PRODUKTLINIE4, Produktlinie.PRODUKTLINIE1
        };

        private eFrage1 frage1 = eFrage1.NONE;
        private eFrage2 frage2 = eFrage2.NONE;

        public void setFrage1(eFrage1 value)
        {
            Enum oldValue = frage1;
            frage1 = value;
            doDataChangedEvent(oldValue, frage1);
        }

        public eFrage1 getFrage1()
        {
            return frage1;
        }

        public void setFrage2(eFrage2 value)
        {
            Enum oldValue = frage2;
            frage2 = value;
            doDataChangedEvent(oldValue, frage2);
        }

        public eFrage2 getFrage2()
        {
            return frage2;
        }

        public bool isAlleFragenBeantwortet()
        {
            return frage1 != eFrage1.NONE && frage2 != eFrage2.NONE;
        }

        public void reset()
        {
            frage1 = eFrage1.NONE;
            frage2 = eFrage2.NONE;
            doDataChangedEvent();
        }

        /// <summary>KeineAngabe while a question is open.</summary>
        public Eignung getEignungProduktlinie(Produktlinie produktlinie)
        {
            if (!isAlleFragenBeantwortet())
            {
                return Eignung.KeineAngabe;
            }
            int stufe = getStufe(produktlinie);
            int passend = ((int)frage1 == stufe ? 1 : 0) + ((int)frage2 == stufe ? 1 : 0);
            switch (passend)
            {
                case 2: return Eignung.GEEIGNET;
                case 1: return Eignung.BEDINGT_GEEIGNET;
                default: return Eignung.NICHT_GEEIGNET;
            }
        }

        /// <summary>The product lines with their suitability, best first; never empty.</summary>
        public IListJN<KeyValuePairJN<Produktlinie, Eignung>> getEignungProduktlinien()
        {
            ListJN<KeyValuePairJN<Produktlinie, Eignung>> list = new ListJN<KeyValuePairJN<Produktlinie, Eignung>>();
            foreach (Eignung eignung in new[] { Eignung.GEEIGNET, Eignung.BEDINGT_GEEIGNET, Eignung.NICHT_GEEIGNET, Eignung.KeineAngabe })
            {
                foreach (Produktlinie produktlinie in PRODUKTLINIEN)
                {
                    if (getEignungProduktlinie(produktlinie) == eignung)
                    {
                        list.add(new KeyValuePairJN<Produktlinie, Eignung>(produktlinie, eignung));
                    }
                }
            }
            return list;
        }

        /// <summary>
        /// Basic, company and private pension are offered on every line, so each gets the
        /// suitability of the best line; other products are not recommended here.
        /// </summary>
        public Eignung getEignung(Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.BASIS:
                case Rententyp.BAV:
                case Rententyp.UnterstützungskasseBAV:
                case Rententyp.BAVStreicheln:
                case Rententyp.PensionskasseBAV:
                case Rententyp.UnterstützungskasseBAVStreicheln:
                case Rententyp.PRIVAT:
                    return getEignungProduktlinien().get(0).Value;
                default:
                    return Eignung.Nein;
            }
        }

        /// <summary>GENERATION business, the company pension of lines 2 to 4.</summary>
        public Eignung getEignungGNB()
        {
            return getEignungProduktlinien().get(0).Value;
        }

        /// <summary>GENERATION private plus with 100 % FENTATIA fund.</summary>
        public Eignung getEignungGNP()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE2);
        }

        public Eignung getEignungGNRProduktlinie2()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE2);
        }

        public Eignung getEignungGNRProduktlinie3()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE3);
        }

        public Eignung getEignungGNRProduktlinie4()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE4);
        }

        public Eignung getEignungXRPProduktlinie3()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE3);
        }

        public Eignung getEignungXRPProduktlinie4()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE4);
        }

        /// <summary>The guaranteed pension plan (line 1) as basic, company and private pension.</summary>
        public Eignung getEignungGRPbasis()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE1);
        }

        public Eignung getEignungGRPbAV()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE1);
        }

        public Eignung getEignungGRPprivat()
        {
            return getEignungProduktlinie(Produktlinie.PRODUKTLINIE1);
        }

        // The place of a line between guarantee (1) and return (3), as the answers' values give
        // theirs; lines 1 and 2 both stand for guarantee.
        private static int getStufe(Produktlinie produktlinie)
        {
            switch (produktlinie)
            {
                case Produktlinie.PRODUKTLINIE3: return 2;
                case Produktlinie.PRODUKTLINIE4: return 3;
                default: return 1;
            }
        }

        protected override void cleanUp()
        {
        }

        public eFrage1 Frage1
        {
            get { return getFrage1(); }
            set { setFrage1(value); }
        }

        public eFrage2 Frage2
        {
            get { return getFrage2(); }
            set { setFrage2(value); }
        }
    }
}
