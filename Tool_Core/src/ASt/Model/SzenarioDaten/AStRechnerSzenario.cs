/*
 * Holds the state of an ASt calculator scenario: an EmpfehlungRenteEinmalBeitrag object, the
 * selected Rentenprodukt, the payout type, a BreakEvenAlter and the fund-switch settings. The
 * fund-switch setters keep their own value and push each change to the Aktien, Renten, Immo and
 * Misch fund ways of the EmpfehlungRenteEinmalBeitrag object. The count and end-year setters then
 * raise doDataChangedEvent. The lifecycle overrides create the two owned objects, hand them the
 * customer, register and deregister the change handler, and finally drop the objects. When
 * customer data changes, manually set end years that are too late or already past are pruned here
 * and in each fund way, and the switch counts follow the remaining list sizes.
 */
using System;
using Common_Base.Application;
using Common_Base.Delegates;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Tool_Core.ASt.Model.SzenarioDaten
{
    [Serializable]
    public class AStRechnerSzenario : Szenario
    {
        /// <summary>
        /// Created in initSzenario and set to null in deinitSzenario. Every fund-switch setter
        /// below dereferences it, so they only work while it is set.
        /// </summary>
        private EmpfehlungRenteEinmalBeitrag empfehlungRentenProdukteEinmalBeitrag;
        private Rentenprodukt selectedRentenprodukt;

        /// <summary>
        /// Switching this off through setFondswechsel also resets the switch count to 0.
        /// </summary>
        private Boolean fondswechsel;
        private Int32 anzahlFondswechsel;
        private Auszahlungsart auszahlungsart;
        private BreakEvenAlter breakEvenAlter;
        /// <summary>
        /// True when the end years were chosen by hand. Any change of the switch count resets it to
        /// false.
        /// </summary>
        private Boolean fondswechselJahreManuellVorgeben;
        /// <summary>
        /// End years of the fund switches. Kunde_DataChangedEvent prunes it only while the manual
        /// flag is set.
        /// </summary>
        private IListJN<DateTimeJN> endjahrFondswechsel;

        /// <summary>
        /// Only the end-year list is created here; the other owned objects come from initSzenario.
        /// </summary>
        public AStRechnerSzenario()
        {
            endjahrFondswechsel = new ListJN<DateTimeJN>();
            
        }

        /// <summary>
        /// Each call replaces the EmpfehlungRenteEinmalBeitrag and BreakEvenAlter objects with new
        /// ones, so data held in the previous ones is discarded.
        /// </summary>
        protected override void initSzenario()
        {
            base.initSzenario();
            empfehlungRentenProdukteEinmalBeitrag = new EmpfehlungRenteEinmalBeitrag();
            breakEvenAlter = new BreakEvenAlter();
            this.setAuswertungTabellenData(new AuswertungTabellenDataASt());
            this.setProduktauswahl(Produktvergleichsauswahl.KEINE);
        }

        public override void addEvents()
        {
            base.addEvents();
            // The recommendation and the general settings both report through the same
            // doDataChangedEvent handler of this scenario.
            empfehlungRentenProdukteEinmalBeitrag.registerDataChangedEvent(doDataChangedEvent);
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(doDataChangedEvent);
        }

        

        public override void initKunde()
        {
            // The customer is passed to both owned objects before base.initKunde is called, so
            // they already hold it during the base initialisation.
            empfehlungRentenProdukteEinmalBeitrag.setKunde(getKunde());
            breakEvenAlter.setKunde(getKunde());
            base.initKunde();
        }

        public override void deinitSzenario()
        {
            // After this the two owned objects are null, so removeEvents and the fund-switch
            // setters would throw a NullReferenceException. removeEvents has to run before this.
            base.deinitSzenario();
            empfehlungRentenProdukteEinmalBeitrag = null;
            breakEvenAlter = null;
        }

        public override void removeEvents()
        {
            base.removeEvents();
            // The handler is removed from the object the field holds now. That is only the
            // registered one if setEmpfehlungRentenProdukteEinmalBeitrag did not replace it after
            // addEvents.
            empfehlungRentenProdukteEinmalBeitrag.deregisterDataChangedEvent(doDataChangedEvent);
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(doDataChangedEvent);
        }

        public override void validateAfterLoadSavedData()
        {
            base.validateAfterLoadSavedData();
            Int32 anzahlMoeglicheFondswechsel = getAnzahlMoeglicheFondswechsel();
            // Saved data can hold more switches than the current dates allow, so the count is
            // clamped. For example, 7 saved with a limit of 5 becomes 5, and through
            // setAnzahlFondswechsel this also clears the manual end-year flag and updates the four
            // fund ways.
            if (anzahlFondswechsel > anzahlMoeglicheFondswechsel)
            {
                setAnzahlFondswechsel(anzahlMoeglicheFondswechsel);
            }
        }
        
        public void setEmpfehlungRentenProdukteEinmalBeitrag(EmpfehlungRenteEinmalBeitrag value)
        {
            // Plain assignment. Neither the event registration nor the customer moves to the new
            // object.
            this.empfehlungRentenProdukteEinmalBeitrag = value;
        }

        public EmpfehlungRenteEinmalBeitrag getEmpfehlungRentenProdukteEinmalBeitrag()
        {
            return empfehlungRentenProdukteEinmalBeitrag;
        }

        public void setSelectedRentenprodukt(Rentenprodukt value)
        {
            Rentenprodukt oldValue = this.selectedRentenprodukt;
            this.selectedRentenprodukt = value;
            // The old and new product are compared with !=, and only a difference marks the
            // recommendation dirty. No data-changed event is raised here.
            if (oldValue != selectedRentenprodukt)
            {
                empfehlungRentenProdukteEinmalBeitrag.setDirty(true);
            }
        }

        public Rentenprodukt getSelectedRentenprodukt()
        {
            return selectedRentenprodukt;
        }

        public void setFondswechsel(Boolean value)
        {
            this.fondswechsel = value;
            // Switching on keeps the current count. Switching off goes through
            // setAnzahlFondswechsel(0), which changes nothing further if the count is 0 already.
            if (!this.fondswechsel)
            {
                setAnzahlFondswechsel(0);
            }
        }


        public Boolean isFondswechsel()
        {
            return fondswechsel;
        }

        public void setAnzahlFondswechsel(Int32 value)
        {
            Int32 temp = this.anzahlFondswechsel;
            this.anzahlFondswechsel = value;
            if (anzahlFondswechsel == temp)
            {
                // Wert hat sich nicht geändert
                return;
            }
            // A new count invalidates hand-picked end years, so the manual flag is cleared and
            // propagated first. Then the count goes to all four fund ways and listeners are
            // notified. Kunde_DataChangedEvent relies on this reset and sets the flag again
            // afterwards.
            setFondswechselJahreManuellVorgeben(false);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setAnzahlFondswechsel(value);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setAnzahlFondswechsel(value);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegImmoFonds().setAnzahlFondswechsel(value);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegMischFonds().setAnzahlFondswechsel(value);
            doDataChangedEvent();
        }

        public Int32 getAnzahlFondswechsel()
        {
            return anzahlFondswechsel;
        }

        public void setFondswechselJahreManuellVorgeben(Boolean value)
        {
            Boolean temp = fondswechselJahreManuellVorgeben;
            this.fondswechselJahreManuellVorgeben = value;
            
            if (fondswechselJahreManuellVorgeben == temp)
            {
                // Ist schon übernommen worden
                return;
            }
            
            // Unlike the count setter, this raises no data-changed event and leaves the end-year
            // list untouched.
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setFondswechselJahreManuellVorgeben(value); 
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setFondswechselJahreManuellVorgeben(value);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegImmoFonds().setFondswechselJahreManuellVorgeben(value);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegMischFonds().setFondswechselJahreManuellVorgeben(value);
        }

        public Boolean getFondswechselJahreManuellVorgeben()
        {
            return fondswechselJahreManuellVorgeben;
        }
        public void setEndjahrFondswechsel(IListJN<DateTimeJN> value)
        {
            // Nothing is compared here: even the same list passed again is handed to all four fund
            // ways, and the event is always raised.
            this.endjahrFondswechsel = value;
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setEndjahrFondswechsel(value);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setEndjahrFondswechsel(value);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegImmoFonds().setEndjahrFondswechsel(value);
            getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegMischFonds().setEndjahrFondswechsel(value);
            doDataChangedEvent();
        }

        public IListJN<DateTimeJN> getEndjahrFondswechsel()
        {
            return endjahrFondswechsel;
        }
       
        public void setAuszahlungsart(Auszahlungsart value)
        {
            // Plain assignment with no propagation to the fund ways and no event.
            this.auszahlungsart = value;
        }

        public Auszahlungsart getAuszahlungsart()
        {
            return auszahlungsart;
        }


        public void setBreakEvenAlter(BreakEvenAlter value)
        {
            this.breakEvenAlter = value;
        }

        public BreakEvenAlter getBreakEvenAlter()
        {
            return breakEvenAlter;
        }

        

        /// <summary>
        /// Ermittelt den größtmöglichen Wert an Fondswechsel.
        /// Darf maximal bis zur Rentenbeginn - 1 Jahr möglich sein
        /// </summary>
        /// <returns>Max. Anzahl Fondswechsel</returns>
        public Int32 getAnzahlMoeglicheFondswechsel()
        {
            Int32 ret = 0;
            VersorgungswegFondswechsel versorgungsweg = null;
            // The fund way is chosen by the product variant of the Versorgungsluecke. Any variant
            // not listed falls back to the Aktien way.
            switch (getVersorgungsluecke().getProduktVariante())
            {
                case ProduktVariante.AKTIENFONDS: versorgungsweg = getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
                	break;
                case ProduktVariante.RENTENFONDS: versorgungsweg = getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds();
                	break;
				case ProduktVariante.IMMOFONDS:   versorgungsweg = getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegImmoFonds();
                	break;
                case ProduktVariante.MISCHFONDS:  versorgungsweg = getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegMischFonds();
                	break;
                default: versorgungsweg = getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds(); 
                break;
            }
            // Only calendar years count. For example, Beitragsbeginn 2024 and Rentenbeginn 2030
            // give 2030 - 2024 - 1 = 5 possible switches.
            ret = versorgungsweg.getRentenbeginnJahr().getYear() - versorgungsweg.getBeitragsbeginn().getYear()-1; 
            
            // Contribution start and pension start in the same year give -1, which is raised to 0.
            if (ret < 0)
            {
                ret = 0;
            }
            return ret;
        }

        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();
            // Pruning only happens with a customer, a non-empty end-year list and manually chosen
            // years; otherwise only the base handler runs.
            if (getKunde() == null)
            {
                return;
            }
            if (getEndjahrFondswechsel().size() <= 0)
            { 
                return;
            }
            if (!getFondswechselJahreManuellVorgeben())
            {
                return;
            }
            // The list is copied into an array first, so entries can be removed from the list
            // while looping over the copy.
            DateTimeJN[] arrayEndjahre = new DateTimeJN[getEndjahrFondswechsel().size()];
            getEndjahrFondswechsel().copyTo(arrayEndjahre);
            for (Int32 i = 0; i < arrayEndjahre.Length; i++)
            {
                DateTimeJN dt = arrayEndjahre[i];
                // Drops the end years that compare as later (compareDate returns 1) than the VBAV
                // pension start date minus one year.
                if (dt.compareDate(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VBAV).addYears(-1)) == 1)
                {
                    getEndjahrFondswechsel().remove(dt);
                }
            }
            // Past years go next, then the count follows the remaining list size. If that size
            // differs from the old count, setAnzahlFondswechsel clears the manual flag here and in
            // all four ways, and the last call of this method sets it again.
            removeOldFondwechsel(getEndjahrFondswechsel());
            setAnzahlFondswechsel(getEndjahrFondswechsel().size());

            // Each fund way's end-year list is pruned of past years only. Its count is then set
            // from that list's size, overriding the count setAnzahlFondswechsel just pushed to it.
            removeOldFondwechsel(empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegAktienFonds().getEndjahrFondswechsel());
            empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegAktienFonds().setAnzahlFondswechsel(empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegAktienFonds().getEndjahrFondswechsel().size());

            removeOldFondwechsel(empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegRentenFonds().getEndjahrFondswechsel());
            empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegRentenFonds().setAnzahlFondswechsel(empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegRentenFonds().getEndjahrFondswechsel().size());

            // Only the Immo and Misch lists are checked for null; the Aktien and Renten lists are
            // dereferenced without a check.
            if (empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegImmoFonds().getEndjahrFondswechsel() != null)
            {
                removeOldFondwechsel(empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegImmoFonds().getEndjahrFondswechsel());
                empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegImmoFonds().setAnzahlFondswechsel(empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegImmoFonds().getEndjahrFondswechsel().size());
            }
            if (empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegMischFonds().getEndjahrFondswechsel() != null)
            {
                removeOldFondwechsel(empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegMischFonds().getEndjahrFondswechsel());
                empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegMischFonds().setAnzahlFondswechsel(empfehlungRentenProdukteEinmalBeitrag.getVersorgungsWegMischFonds().getEndjahrFondswechsel().size());
            }
            // Restores the manual flag in this scenario and in the four ways after
            // setAnzahlFondswechsel may have cleared it.
            setFondswechselJahreManuellVorgeben(true);
        }

        /// <summary>
        /// Removes end years in the year of the Berechnungsdatum or earlier, changing the passed
        /// list in place. For example, with a Berechnungsdatum in 2025, entries for 2024 and 2025
        /// are removed and 2026 stays.
        /// </summary>
        private void removeOldFondwechsel(IListJN<DateTimeJN> fondwechsel)
        {
            // Entferne alte Endjahr
            DateTimeJN[] arrayEndjahre = new DateTimeJN[fondwechsel.size()];
            fondwechsel.copyTo(arrayEndjahre);
            for (Int32 i = 0; i < arrayEndjahre.Length; i++)
            {
                DateTimeJN dt = arrayEndjahre[i];
                if (dt.getYear() <= AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                {
                    fondwechsel.remove(dt);
                }
            }
        }

        /// <summary>
        /// Direct field access, the same as the plain get/set methods.
        /// </summary>
        public EmpfehlungRenteEinmalBeitrag EmpfehlungRentenProdukteEinmalBeitrag
        {
            get { return this.empfehlungRentenProdukteEinmalBeitrag; }
            set { this.empfehlungRentenProdukteEinmalBeitrag = value; }
        }

        /// <summary>
        /// These properties go through the get/set methods, so assigning through them runs the same
        /// propagation and events.
        /// </summary>
        public Rentenprodukt SelectedRentenprodukt
        {
            get { return this.getSelectedRentenprodukt(); }
            set { this.setSelectedRentenprodukt(value); }
        }

        public Boolean Fondswechsel
        {
            get { return this.isFondswechsel(); }
            set { this.setFondswechsel(value); }
        }

        public Int32 AnzahlFondswechsel
        {
            get { return this.getAnzahlFondswechsel(); }
            set { this.setAnzahlFondswechsel(value); }
        }

        public Boolean FondswechselJahreManuellVorgeben
        {
            get { return this.getFondswechselJahreManuellVorgeben(); }
            set { this.setFondswechselJahreManuellVorgeben(value); }
        }

        public ListJN<DateTimeJN> EndjahrFondswechsel
        {
            // The getter casts to ListJN, so a list of another IListJN type set through
            // setEndjahrFondswechsel makes it throw InvalidCastException.
            get { return (ListJN<DateTimeJN>)this.getEndjahrFondswechsel(); }
            set { this.setEndjahrFondswechsel(value); }
        }

        public Auszahlungsart Auszahlungsart
        {
            // Direct field access like setAuszahlungsart, with no event.
            get { return auszahlungsart; }
            set { auszahlungsart = value; }
        }

    }
}
