using System;

using Common_Base.Application;
using Common_Core.Basisklassen;

using EvraRia.Util;
using Common_Core.Model.Kundendaten;

using Tool_Core.BRASANOR.Calc;

namespace Tool_Core.BRASANOR.Model.SzenarioDaten
{
    /**
     * Enthält die Daten zu Darlehen und Versicherung des BRASANOR-Produkts (Netto-Variante). 
     * @version 2.1
     */
    public class Darlehensangaben : AbstractBaseObject
    {
        private Darlehen annuitaetenDarlehen;
        private Darlehen festDarlehen;
        private decimal darlehensbetrag;
        private int laufzeit;
        private bool identischeWerte;
        private decimal jahresBeitragFiktiv;
        private decimal abdiskontierungsFaktor;
        private int minLaufzeit;
        private int maxLaufzeit;
        private int minDarlehensbetragFaktor;
        private int maxDarlehensbetragFaktor;

        /// <summary>
        /// The term starts at 25 within the range 5..100; the minimum amount factor starts at 0, so
        /// the amount has no lower bound until it is set.
        /// </summary>
        public Darlehensangaben()
            : base()
        {
            this.laufzeit = 25;
            this.identischeWerte = true;
            this.jahresBeitragFiktiv = 1000;

            this.minLaufzeit = 5;
            this.maxLaufzeit = 100;
            this.maxDarlehensbetragFaktor = Int32.MaxValue;

            // init Darlehen
            this.annuitaetenDarlehen = new Darlehen();
            this.annuitaetenDarlehen.setDarlehensart(Calc_AnnuitaetenDarlehen.Darlehensart.ANNUITAETENDARLEHEN);
            // Both loans forward their own changes through this object's change event, so edits
            // inside a loan mark dependents as changed.
            this.annuitaetenDarlehen.registerDataChangedEvent(doDataChangedEvent);

            this.festDarlehen = new Darlehen();
            this.festDarlehen.setDarlehensart(Calc_AnnuitaetenDarlehen.Darlehensart.FESTDARLEHEN);
            this.festDarlehen.registerDataChangedEvent(doDataChangedEvent);
        }

        /*
         * Über diese Methode muss der Kunde an diese Klasse und die im Objekt enthaltenen Klassen gesetzt werden
         */
        public override void setKunde( Kunde k )
        {
            // Both loans need the customer too, since they read scenario data through it.
            base.setKunde( k );
            this.annuitaetenDarlehen.setKunde( k );
            this.festDarlehen.setKunde( k );
        }

        /*
         * Setter fuer die Eigenschaft annuitaetenDarlehen
         * @param ein Objekt vom Type Darlehen 
         */
        public void setAnnuitaetenDarlehen(Darlehen value)
        {
            // The old loan is unsubscribed before the swap, so it no longer triggers events for
            // this object; value must not be null, since it is subscribed at once.
            this.annuitaetenDarlehen.deregisterDataChangedEvent(doDataChangedEvent);
            Darlehen tmp = this.annuitaetenDarlehen;
            this.annuitaetenDarlehen = value;
            this.annuitaetenDarlehen.registerDataChangedEvent(doDataChangedEvent);
            // nur wenn Wert wirklich geändert, löse "Änderung"-Event aus
            if (! tmp.Equals(this.annuitaetenDarlehen))
            {
                doDataChangedEvent();
            }
        }

        /*
         * Getter fuer die Eigenschaft annuitaetenDarlehen
         * @return ein Objekt vom Type Darlehen
         */
        public Darlehen getAnnuitaetenDarlehen()
        {
            return this.annuitaetenDarlehen;
        }

        /**
         * Setter fuer die Eigenschaft festDarlehen
         * @param ein Objekt vom Type Darlehen
         */
        public void setFestDarlehen(Darlehen value)
        {
            // Same swap as for the annuity loan: unsubscribe the old loan, subscribe the new one,
            // notify only when they are not equal.
            this.festDarlehen.deregisterDataChangedEvent(doDataChangedEvent);
            Darlehen tmp = this.festDarlehen;
            this.festDarlehen = value;
            this.festDarlehen.registerDataChangedEvent(doDataChangedEvent);
            // nur wenn Wert wirklich geändert, löse "Änderung"-Event aus
            if (!tmp.Equals(this.festDarlehen))
            {
                doDataChangedEvent();
            }
        }

        /**
         * Getter fuer die Eigenschaft festDarlehen
         * @return ein Objekt vom Type Darlehen
         */
        public Darlehen getFestDarlehen()
        {
            return this.festDarlehen;
        }

        /*
         * Setter fuer die Eigenschaft darlehensbetrag
         * @param ein Objekt vom Type decimal
         */
        public void setDarlehensbetrag( decimal value )
        {
            decimal tmp = this.darlehensbetrag;
            this.darlehensbetrag = value;
            doDataChangedEvent(tmp, this.darlehensbetrag);
        }

        /*
         * Getter fuer die Eigenschaft darlehensbetrag
         * @return ein Objekt vom Type decimal
         */
        public decimal getDarlehensbetrag()
        {
            // The lower bound scales with the term: with laufzeit 25 and minDarlehensbetragFaktor
            // 1000 any amount below 25000 is raised to 25000 and stored, so this getter changes
            // state; with the factor left at 0 the bound is 0.
            if( this.darlehensbetrag < getLaufzeit() * getMinDarlehensbetragFaktor() )
                this.darlehensbetrag = MathUtilsJN.roundDefault( getLaufzeit() * getMinDarlehensbetragFaktor() );

            // Despite its name, maxDarlehensbetragFaktor is used as an absolute cap, not
            // multiplied by the term; its default Int32.MaxValue means no cap. The clamp writes
            // the field without raising a change event.
            if (this.darlehensbetrag > getMaxDarlehensbetragFaktor())
                this.darlehensbetrag = getMaxDarlehensbetragFaktor();

            return this.darlehensbetrag;
        }

        /*
         * Setter fuer die Eigenschaft jahresBeitragFiktiv
         * @param ein Objekt vom Type decimal
         */
        public void setJahresBeitragFiktiv(decimal value)
        {
            decimal tmp = this.jahresBeitragFiktiv;
            this.jahresBeitragFiktiv = value;
            doDataChangedEvent(tmp, this.jahresBeitragFiktiv);
        }

        /*
         * Getter fuer die Eigenschaft jahresBeitragFiktiv
         * @return ein Objekt vom Type decimal
         */
        public decimal getJahresBeitragFiktiv()
        {
            return this.jahresBeitragFiktiv;
        }

        /*
         * Setter fuer die Eigenschaft laufzeit
         * @param ein Objekt vom Type int
         */
        public void setLaufzeit(int value)
        {
            int tmp = this.laufzeit;
            this.laufzeit = value;
            // Clamping to min first and then max means that if minLaufzeit exceeds maxLaufzeit,
            // the max wins.
            if( this.laufzeit < getMinLaufzeit() ) 
                this.laufzeit = getMinLaufzeit();

            if( this.laufzeit > getMaxLaufzeit() )
                this.laufzeit = getMaxLaufzeit();

            // wir kennen die Laufzeit erst nachdem wir die Darlehen erzeugt haben, daher hier etwas merkwürdiger Code
            // es kann sein, dass die gesetzte Festschreibungsdauer nicht mehr zur Laufzeit passt, 
            // z.B. wenn die Laufzeit verkürzt wird.  In diesem Fall muss die Festschreibungsdauer ebenfalls verkürzt werden.
            
            if (this.laufzeit < getAnnuitaetenDarlehen().getFestschreibungZinsSatzJahre())
            {
                getAnnuitaetenDarlehen().setFestschreibungZinsSatzJahre(this.laufzeit);
            }
            if (this.laufzeit < getFestDarlehen().getFestschreibungZinsSatzJahre())
            {
                getFestDarlehen().setFestschreibungZinsSatzJahre(this.laufzeit);
            }

            // When no customer or scenario is attached, the rate after the fixed period falls back
            // to 0 instead of the scenario default.
            if (getKunde() != null && getKunde().getSzenario() != null)
            {
                // bestehende Kunden haben evtl.  "preserve"-flag gesetzt; nur im Ausnahmefall den defaultZinssatzNachFestschreibung für die Darlehen setzen
                BRASANORSzenario tS = (BRASANORSzenario)getKunde().getSzenario();
                // With the preserve flag set, the rate after the fixed period is left untouched
                // even when the fixed period now equals the term.
                if (!tS.isPreserveZinssatzNachFestschreibung())
                {
                    //Wird die Laufzeit auf evtl. RestlaufzeitArbeitsleben gesetzt, müssen auch hier die Werte für die Before/After-Anlagesumme auf den default gesetzt werden
                    if (this.laufzeit == getAnnuitaetenDarlehen().getFestschreibungZinsSatzJahre())
                    {
                        getAnnuitaetenDarlehen().setZinssatzNachFestschreibung(tS.getDefaultZinssatzNachFestschreibung());
                    }
                    if (this.laufzeit == getFestDarlehen().getFestschreibungZinsSatzJahre())
                    {
                        getFestDarlehen().setZinssatzNachFestschreibung(tS.getDefaultZinssatzNachFestschreibung());
                    }
                }
            }
            else
            {
                //Wird die Laufzeit auf evtl. RestlaufzeitArbeitsleben gesetzt, müssen auch hier die Werte für die Before/After-Anlagesumme auf den default gesetzt werden
                if (this.laufzeit == getAnnuitaetenDarlehen().getFestschreibungZinsSatzJahre())
                {
                    getAnnuitaetenDarlehen().setZinssatzNachFestschreibung(0);
                }
                if (this.laufzeit == getFestDarlehen().getFestschreibungZinsSatzJahre())
                {
                    getFestDarlehen().setZinssatzNachFestschreibung(0);
                }
            }
            // Fired with the previous and the clamped value, so a request clamped back to the old
            // value reports old and new as equal.
            doDataChangedEvent( tmp, this.laufzeit );
        }

        /*
         * Getter fuer die Eigenschaft laufzeit
         * @return ein Objekt vom Type int
         */
        public int getLaufzeit()
        {
            // Re-clamps if maxLaufzeit was lowered after the term was set; this goes through
            // setLaufzeit and so can shorten fixed periods and raise an event from inside a
            // getter.
            if( this.laufzeit > getMaxLaufzeit() )
                setLaufzeit( getMaxLaufzeit() );

            return this.laufzeit;
        }

        /*
         * Setter fuer die Eigenschaft identischeWerte
         * @param ein Objekt vom Type bool
         */
        public void setIdentischeWerte(bool value)
        {
            bool tmp = this.identischeWerte;
            this.identischeWerte = value;
            doDataChangedEvent(tmp, this.identischeWerte);
        }

        /*
         * Getter fuer die Eigenschaft identischeWerte
         * @return ein Objekt vom Type bool
         */
        public bool isIdentischeWerte()
        {
            return this.identischeWerte;
        }

        /*
        * Setter fuer die Eigenschaft abdiskontierungsFaktor
        * @param ein Objekt vom Type decimal
        */
        public void setAbdiskontierungsFaktor(decimal value)
        {
            decimal tmp = this.abdiskontierungsFaktor;
            this.abdiskontierungsFaktor = value;
            doDataChangedEvent(tmp, this.abdiskontierungsFaktor);
        }

        /*
         * Getter fuer die Eigenschaft abdiskontierungsFaktor
         * @return ein Objekt vom Type decimal
         */
        public decimal getAbdiskontierungsFaktor()
        {
            return this.abdiskontierungsFaktor;
        }

        /*
         * Setter fuer die Eigenschaft minLaufzeit
         * @param ein Objekt vom Type int
         */
        public void setMinLaufzeit(int value)
        {
            // The limit setters raise no change event and do not re-clamp the stored term or
            // amount; the clamps take effect on the next get or set.
            this.minLaufzeit = value;
        }

        /*
         * Getter fuer die Eigenschaft minLaufzeit
         * @return ein Objekt vom Type int
         */
        public int getMinLaufzeit()
        {
            return this.minLaufzeit;
        }

        /*
         * Setter fuer die Eigenschaft maxLaufzeit
         * @param ein Objekt vom Type int
         */
        public void setMaxLaufzeit(int value)
        {
            this.maxLaufzeit = value;
        }

        /*
         * Getter fuer die Eigenschaft maxLaufzeit
         * @return ein Objekt vom Type int
         */
        public int getMaxLaufzeit()
        {
            return this.maxLaufzeit;
        }

        /*
        * Setter fuer die Eigenschaft minDarlehensbetragFaktor
        * @param ein Objekt vom Type int
        */
        public void setMinDarlehensbetragFaktor(int value)
        {
            this.minDarlehensbetragFaktor = value;
        }

        /*
         * Getter fuer die Eigenschaft minDarlehensbetragFaktor
         * @return ein Objekt vom Type int
         */
        public int getMinDarlehensbetragFaktor()
        {
            return this.minDarlehensbetragFaktor;
        }

        /*
         * Setter fuer die Eigenschaft maxDarlehensbetragFaktor
         * @param ein Objekt vom Type int
         */
        public void setMaxDarlehensbetragFaktor(int value)
        {
            this.maxDarlehensbetragFaktor = value;
        }

        /*
         * Getter fuer die Eigenschaft maxDarlehensbetragFaktor
         * @return ein Objekt vom Type int
         */
        public int getMaxDarlehensbetragFaktor()
        {
            return this.maxDarlehensbetragFaktor;
        }

        protected override void cleanUp()
        {
        }

        #region Property Getter/Setter Declarations

        public Darlehen AnnuitaetenDarlehen
        {
            get { return getAnnuitaetenDarlehen(); }
            set { setAnnuitaetenDarlehen(value); }
        }
        public Darlehen FestDarlehen
        {
            get { return getFestDarlehen(); }
            set { setFestDarlehen(value); }
        }
        public decimal Darlehensbetrag
        {
            get { return getDarlehensbetrag(); }
            set { setDarlehensbetrag(value); }
        }
        public decimal JahresBeitragFiktiv
        {
            get { return getJahresBeitragFiktiv(); }
            set { setJahresBeitragFiktiv(value); }
        }
        public int Laufzeit
        {
            get { return getLaufzeit(); }
            set { setLaufzeit(value); }
        }
        public bool IdentischeWerte
        {
            get { return isIdentischeWerte(); }
            set { setIdentischeWerte(value); }
        }
        public decimal AbdiskontierungsFaktor
        {
            get { return getAbdiskontierungsFaktor(); }
            set { setAbdiskontierungsFaktor(value); }
        }
        public int MinDarlehensbetragFaktor
        {
            get { return getMinDarlehensbetragFaktor(); }
            set { setMinDarlehensbetragFaktor(value); }
        }
        public int MaxDarlehensbetragFaktor
        {
            get { return getMaxDarlehensbetragFaktor(); }
            set { setMaxDarlehensbetragFaktor(value); }
        }

        #endregion
    }
}
