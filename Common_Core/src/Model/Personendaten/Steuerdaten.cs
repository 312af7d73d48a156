/*
 * Holds the tax flag KuerzungVorwegabzugGGF as a serializable model object. The property and the
 * ISteuerdaten is/set methods share one field, and writes report the change through
 * doDataChangedEvent.
 */
using ZaldeNor.Steuer;
using Common_Base;
using Common_Core.Basisklassen;
using System;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;

namespace Common_Core.Model.Personendaten
{
    /// <summary>
    /// Model für die P-Steuerdaten einer Person. 
    /// </summary>
    [Serializable]
    public class Steuerdaten : AbstractBaseObject, ISteuerdaten
    {
        public Steuerdaten()
        {
        }

        private bool kuerzungVorwegabzugGGF;

        public bool KuerzungVorwegabzugGGF
        {
            get { return this.isKuerzungVorwegabzugGGF(); }
            set { this.setKuerzungVorwegabzugGGF(value); }
        }

        #region ISteuerdaten Member

        /// <summary>
        /// Captures the old flag before storing the new one so that doDataChangedEvent receives
        /// both values. The property setter also runs through here.
        /// </summary>
        public void setKuerzungVorwegabzugGGF(bool value)
        {
            var oldValue = this.kuerzungVorwegabzugGGF;
            this.kuerzungVorwegabzugGGF = value;
            doDataChangedEvent(oldValue, this.kuerzungVorwegabzugGGF);
        }

        public bool isKuerzungVorwegabzugGGF()
        {
            return this.kuerzungVorwegabzugGGF;
        }

        #endregion

        protected override void cleanUp()
        {
        }
    }
}
