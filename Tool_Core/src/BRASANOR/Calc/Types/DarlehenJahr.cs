/*
 * Extends a KapitalverrentungJahr schedule row with three loan-specific figures: tax relief on
 * interest, net cost, and discounted net cost. The accessors for payment, remaining debt and
 * principal read the base class's static values, so those figures are stored only once.
 */
using ZaldeNor.Calc_Financial.Types;
using System;

namespace Tool_Core.BRASANOR.Calc.Types
{
    public class DarlehenJahr : KapitalverrentungJahr
    {
        private Decimal steuerabzugZinsenJahr;
        private Decimal nettoAufwandJahr;
        private Decimal nettoaufwandAbdiskontiertJahr;

        public DarlehenJahr()
        {
        }

        /// <summary>
        /// Passes the six schedule values unchanged to the base constructor, then keeps the three
        /// loan figures. Calc_AnnuitaetenDarlehen passes the row's position in the plan as jahr.
        /// </summary>
        public DarlehenJahr(int jahr, Decimal jahresZahlungStatisch, Decimal restKapitalwertStatisch,
                Decimal jahresZinsenStatisch, Decimal kapitalverzehrStatisch, Decimal jahresZahlungDynamisch,
                Decimal steuerabzugZinsen, Decimal nettoAufwand, Decimal nettoaufwandAbdiskontiert) : base(jahr,
            jahresZahlungStatisch, restKapitalwertStatisch, jahresZinsenStatisch, kapitalverzehrStatisch, jahresZahlungDynamisch)
        {
            steuerabzugZinsenJahr = steuerabzugZinsen;
            nettoAufwandJahr = nettoAufwand;
            nettoaufwandAbdiskontiertJahr = nettoaufwandAbdiskontiert;
        }

        /// <summary>
        /// Copies every value from an existing schedule row and adds the three loan figures.
        /// </summary>
        public DarlehenJahr(KapitalverrentungJahr jahr, Decimal steuerabzugZinsen, Decimal nettoAufwand,
                Decimal nettoaufwandAbdiskontiert) : this(jahr.getJahr(), jahr.getJahresZahlungStatisch(), jahr
            .getRestKapitalwertStatisch(), jahr.getJahresZinsenStatisch(), jahr.getKapitalverzehrStatisch(), jahr.getJahresZahlungDynamisch(),
            steuerabzugZinsen, nettoAufwand, nettoaufwandAbdiskontiert)
        {
        }

        /// <summary>
        /// Annual payment, principal and remaining debt come from the base values
        /// JahresZahlungStatisch, KapitalverzehrStatisch and RestKapitalwertStatisch.
        /// </summary>
        public Decimal getAnnuitaetJahr()
        {
            return base.getJahresZahlungStatisch();
        }

        public Decimal getRestschuldJahr()
        {
            return base.getRestKapitalwertStatisch();
        }

        public Decimal getTilgungJahr()
        {
            return base.getKapitalverzehrStatisch();
        }

        public void setSteuerabzugZinsenJahr(Decimal value)
        {
            steuerabzugZinsenJahr = value;
        }

        public Decimal getSteuerabzugZinsenJahr()
        {
            return steuerabzugZinsenJahr;
        }

        public void setNettoAufwandJahr(Decimal value)
        {
            nettoAufwandJahr = value;
        }

        public Decimal getNettoAufwandJahr()
        {
            return nettoAufwandJahr;
        }

        public void setNettoaufwandAbdiskontiertJahr(Decimal value)
        {
            nettoaufwandAbdiskontiertJahr = value;
        }

        public Decimal getNettoaufwandAbdiskontiertJahr()
        {
            return nettoaufwandAbdiskontiertJahr;
        }
    }
}
