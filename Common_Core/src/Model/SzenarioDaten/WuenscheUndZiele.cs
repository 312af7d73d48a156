/*
 * Abstract base that stores suitability values for four provision types, which a subclass
 * recomputes lazily. Every normal getter and property read first runs cleanUp, which clears the
 * dirty flag and calls berechneErgebnis when the object is dirty. The setters only store values
 * and do not mark the object dirty themselves. The WithoutCleanup getters read the field directly
 * and skip any pending recalculation.
 */
using System;
using Common_Core.Basisklassen;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable()]
    public abstract class WuenscheUndZiele : AbstractBaseObject
    {
        #region MemberVariables
        private Eignung privateVersorgung;
        private Eignung riesterRente;
        private Eignung betrieblichAlterversorgung;
        private Eignung basisrente;
        #endregion MemberVariables

        #region constructor
        #endregion constructor

        #region abstract
        /// <summary>
        /// Implemented by subclasses to fill the four Eignung fields. In this class it is called
        /// only from cleanUp.
        /// </summary>
        public abstract void berechneErgebnis();
        #endregion abstract

        #region concrete Implementation

        public void setPrivateVersorgung(Eignung value)
        {
            this.privateVersorgung = value;
        }

        public Eignung getPrivateVersorgung()
        {
            this.cleanUp();
            return this.privateVersorgung;
        }

        public void setRiesterRente(Eignung value)
        {
            this.riesterRente = value;
        }

        public Eignung getRiesterRente()
        {
            this.cleanUp();
            return this.riesterRente;
        }

        public void setBetrieblichAlterversorgung(Eignung value)
        {
            this.betrieblichAlterversorgung = value;
        }
        
        public Eignung getBetrieblichAlterversorgung()
        {
            this.cleanUp();
            return this.betrieblichAlterversorgung;
        }
        /// <summary>
        /// Returns the stored value even while a recalculation is pending.
        /// </summary>
        public Eignung getBetrieblichAlterversorgungWithoutCleanup()
        {
            return this.betrieblichAlterversorgung;
        }

        public void setBasisrente(Eignung value)
        {
            this.basisrente = value;
        }
        
        public Eignung getBasisrente()
        {
            this.cleanUp();
            return this.basisrente;
        }

        public Eignung getBasisrenteWithoutCleanup()
        {
            return this.basisrente;
        }

        /// <summary>
        /// The flag is cleared before berechneErgebnis runs, so normal getters called during the
        /// calculation see a clean object and do not recurse. If the calculation throws, the flag
        /// stays cleared and the next read does not retry.
        /// </summary>
        protected override void cleanUp()
         {
             if (this.isDirty())
             {
                 this.setDirty(false);
                 this.berechneErgebnis();
             }
         }

        /// <summary>
        /// These properties delegate to the get and set methods, so reading one also triggers any
        /// pending recalculation.
        /// </summary>
        public Eignung PrivateVersorgung
        {
            get { return this.getPrivateVersorgung();}
            set { this.setPrivateVersorgung(value); }
        }

        public Eignung RiesterRente
        {
            get { return this.getRiesterRente();}
            set { this.setRiesterRente(value); }
        }

        public Eignung BetrieblichAlterversorgung
        {
            get { return this.getBetrieblichAlterversorgung();}
            set { this.setBetrieblichAlterversorgung(value); }
        }

        public Eignung Basisrente
        {
            get { return this.getBasisrente();}
            set { this.setBasisrente(value); }
        }

        #endregion concrete Implementation


    }
}
