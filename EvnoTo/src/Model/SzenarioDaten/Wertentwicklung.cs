/*
 * Holds one general growth rate as a decimal, defaulting to 0.06, and reports changes through the
 * inherited data-change event. Assigning through setWertentwicklungAllgemein or the property
 * raises the event only when the value actually differs, while
 * setWertentwicklungAllgemeinOhneChange stores the rate without notifying anyone registered for
 * changes.
 */
using System;

namespace EvnoTo.Model.SzenarioDaten
{
    public class Wertentwicklung : Common_Core.Basisklassen.AbstractBaseObject
    {
        #region Constructors and Destructors

        public Wertentwicklung()
        {
        }

        #endregion

        #region Public methods

        /// <summary>
        /// Raises a data change only when the rate really changes.
        /// </summary>
        public void setWertentwicklungAllgemein(decimal value)
        {
            decimal wertAlt = wertentwicklungAllgemein;
            wertentwicklungAllgemein = value;

            // Decimal equality compares numeric value, not scale, so replacing 0.06 with 0.060
            // counts as unchanged and raises no event.
            if (!wertAlt.Equals(wertentwicklungAllgemein))
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Es wird ENBEDINGT KEIN DataChange ausgelöst.  
        /// ABPRUFEN VOR AUFRUF
        /// </summary>
        /// <param name="value"></param>
        public void setWertentwicklungAllgemeinOhneChange(decimal value)
        {
            // Because no event follows, anything tracking this object's changes keeps working with
            // its old view of the rate.
            wertentwicklungAllgemein = value;
        }

        public decimal getWertentwicklungAllgemein()
        {
            return wertentwicklungAllgemein;
        }

        protected override void cleanUp()
        {
        }
        #endregion

        #region Members

        /// <summary>
        /// Default von WertentwicklungAllgemein mit 0.06
        /// </summary>
        private decimal wertentwicklungAllgemein = new decimal(0.06);

        #endregion
        
        #region Attributes

        public decimal WertentwicklungAllgemein
        {
            get
            {
                return getWertentwicklungAllgemein();
            }

            set
            {
                // Property assignment goes through the event-raising setter, not the silent one.
                setWertentwicklungAllgemein(value);
            }
        }
        #endregion
    }
}
