/*
 * Holds the scenario data for one VIPA value: a list of contract entries, one
 * VersorgungswegPRIDEREN, payout settings and a cached birth date. Child objects are wired to this
 * object's doDataChangedEvent when the customer is set or a contract is added, and are unwired
 * when a contract is removed. Getters such as getAuszahlungssumme and getVorgabenErrorGIR first
 * call cleanUp, which runs the customer's TORRARELSzenario calculation for this VIPA when the
 * object is dirty. Kunde_DataChangedEvent keeps derived data in line with the customer: it
 * reassigns contracts, sets SofortBeginnendeRente by age and clamps the Rentenzahlungsbeginn date.
 */
using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;

using Common_Base;
using Delegates = Common_Base.Delegates;

using EvraRia.Collection;
using EvraRia.Util;
using EvraRia.Collection.Interfaces;


using Common_Base_Calc.Types.Enums;

namespace EvnoTo.TORRAREL.Model.SzenarioDaten
{
    public class PersonenDatenTORRAREL : AbstractBaseObject
    {
        /// <summary>
        /// Starts empty in the public constructor, and setVertragsAnzahl grows or shrinks it from
        /// the end.
        /// </summary>
        private IListJN<VertragsdatenTORRAREL> vertragsdatenTORRAREL;
        private VersorgungswegPRIDEREN versorgungswegPRIDEREN;
        private decimal auszahlungssumme;
        /// <summary>
        /// Defaults are percentage mode on and a factor of 1. setProzentAuszahlungssumme raises a
        /// change event, but setBerechnungInProzent does not.
        /// </summary>
        private bool berechnungInProzent = true;
        private decimal prozentAuszahlungssumme = 1;
        /// <summary>
        /// setAnlagebetrag sets this flag, and it is cleared only through setAnlageBetragChanged or
        /// the AnlageBetragChanged property.
        /// </summary>
        private bool anlageBetragChanged = false;
        /// <summary>
        /// This year-1 date differs from any real birth date, so the first Kunde_DataChangedEvent
        /// copies the person's date and resets Rentenzahlungsbeginn to the minimum.
        /// </summary>
        private DateTimeJN geburtsdatum = new DateTimeJN(1, 1, 1);
        private VIPA vipa;

        /// <summary>
        /// Alibi-Constructor, damit man PersonenDatenTORRAREL überhaupt als Return / Parameter einer DataBox verwenden kann (Tool BaseDataType).
        /// </summary>
        protected PersonenDatenTORRAREL()
        {
        }

        /// <summary>
        /// Unlike the protected constructor, this one creates the empty contract list and a
        /// VersorgungswegPRIDEREN for the same VIPA. Neither gets a customer or change handler
        /// until setKunde runs.
        /// </summary>
        public PersonenDatenTORRAREL(VIPA vipa)
        {
            this.vipa = vipa;
            vertragsdatenTORRAREL = new ListJN<VertragsdatenTORRAREL>();
            versorgungswegPRIDEREN = new VersorgungswegPRIDEREN(vipa);
        }

        /// <summary>
        /// Only contracts that have no customer yet get the customer and the change handler, so
        /// contracts added through addVertragsdatenTORRAREL are not wired twice.
        /// </summary>
        public override void setKunde(Kunde k)
        {
            base.setKunde(k);
            versorgungswegPRIDEREN.setKunde(k);
            versorgungswegPRIDEREN.registerDataChangedEvent(new Delegates.DataChanged(doDataChangedEvent));
            foreach (VertragsdatenTORRAREL vw in getVertragsdatenTORRAREL())
            {
                if(vw.getKunde() == null)
                {
                    vw.setKunde(getKunde());
                    vw.registerDataChangedEvent(new Delegates.DataChanged(doDataChangedEvent));
                }
            }
        }

        public void setVertragsdatenTORRAREL(IListJN<VertragsdatenTORRAREL> value)
        {
            // Stores the list as given without wiring its entries. A later setKunde wires only the
            // entries that still have no customer.
            vertragsdatenTORRAREL = value;
        }

        public IListJN<VertragsdatenTORRAREL> getVertragsdatenTORRAREL()
        {
            return vertragsdatenTORRAREL;
        }

        public void addVertragsdatenTORRAREL()
        {
            // Each new contract gets the current customer and this object's change handler before
            // it joins the list.
            VertragsdatenTORRAREL vw = new VertragsdatenTORRAREL(getVipa());
            vw.setKunde(getKunde());
            vw.registerDataChangedEvent(new Delegates.DataChanged(doDataChangedEvent));
            getVertragsdatenTORRAREL().add(vw);
        }


        /// <summary>
        /// Entfernt den letzten Vertrag
        /// </summary>
        public void removeVertragsdatenTORRAREL()
        {
            // This is the index of the last entry, so the list must hold at least one contract.
            // With three entries, index 2 is removed.
            int count = getVertragsdatenTORRAREL().size() - 1;
            VertragsdatenTORRAREL vw = getVertragsdatenTORRAREL().get(count);
            // A new delegate for the same method and target compares equal to the one registered
            // in addVertragsdatenTORRAREL, so it can stand in for it here.
            vw.deregisterDataChangedEvent(new Delegates.DataChanged(doDataChangedEvent));
            getVertragsdatenTORRAREL().remove(vw);
        }

        public void setVersorgungswegPRIDEREN(VersorgungswegPRIDEREN value)
        {
            versorgungswegPRIDEREN = value;
        }

        public VersorgungswegPRIDEREN getVersorgungswegPRIDEREN()
        {
            return versorgungswegPRIDEREN;
        }

        /// <summary>
        /// Setzt die Anzahl der Verträge
        /// </summary>
        /// <param name="value"></param>
        public void setVertragsAnzahl(int value)
        {
            // With 2 contracts, value 5 adds 3 through addVertragsdatenTORRAREL, value 0 removes
            // both from the end, and value 2 changes nothing and raises no event.
            bool isDirty = false;
            if (value > vertragsdatenTORRAREL.size())
            {
                int zuviele = value - vertragsdatenTORRAREL.size();
                for (int i = 0; i < zuviele; i++)
                {
                    this.addVertragsdatenTORRAREL();
                    isDirty = true;
                }
            }
            else if (value < vertragsdatenTORRAREL.size())
            {
                int zuwenige = vertragsdatenTORRAREL.size() - value;
                for (int i = 0; i < zuwenige; i++)
                {
                    this.removeVertragsdatenTORRAREL();
                    isDirty = true;
                }
            }

            // Dirty tells the next cleanUp to recalculate the scenario. The event is raised once
            // after all adds or removes, not once per contract.
            if (isDirty)
            {
                this.setDirty(true);
                doDataChangedEvent();
            }
        }

        public decimal getAuszahlungssumme()
        {
            // Runs any pending scenario calculation before the stored sum is read.
            cleanUp();
            return auszahlungssumme;
        }

        public void setAuszahlungssumme(decimal value)
        {
            // Stores the value without raising a change event or marking the object dirty.
            auszahlungssumme = value;
        }

        public bool isBerechnungInProzent()
        {
            return berechnungInProzent;
        }

        public void setBerechnungInProzent(bool value)
        {
            berechnungInProzent = value;
        }

        public void setProzentAuszahlungssumme(decimal value)
        {
            // Passes the old and new values to doDataChangedEvent, and does so even when the value
            // is unchanged.
            decimal alt = prozentAuszahlungssumme;
            prozentAuszahlungssumme = value;
            doDataChangedEvent(alt, prozentAuszahlungssumme);
        }

        public decimal getProzentAuszahlungssumme()
        {
            return prozentAuszahlungssumme;
        }

        /// <summary>
        /// Setzt den Anlagebetrag der Versorungswegs. (nur für Input-Form)
        /// </summary>
        /// <param name="betrag"></param>
        public void setAnlagebetrag(decimal betrag)
        {
            // The flag is set before the amount is forwarded. It stays true until it is set back
            // through setAnlageBetragChanged.
            anlageBetragChanged = true;
            getVersorgungswegPRIDEREN().setAnlagebetrag(betrag);
        }

        public void setAnlageBetragChanged(bool value)
        {
            anlageBetragChanged = value;
        }

        public bool isAnlageBetragChanged()
        {
            return anlageBetragChanged;
        }



        public string getVorgabenErrorGIR()
        {
            // Brings results up to date before reading the sum. The age is taken at the supply
            // path's Versicherungsbeginn, and ablebenAlter comes from
            // getRentenbeginnAlterVALBEREL; all three go to getErrorText.
            cleanUp();
            decimal summeAnlagebetrag = this.getVersorgungswegPRIDEREN().getSummeAnlagebetrag();

            int alter = getKunde().getPerson(getVipa()).getAlterExakt(getVersorgungswegPRIDEREN().getVersicherungsbeginn());
            int ablebenAlter = getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(getVipa());

            return versorgungswegPRIDEREN.getErrorText(summeAnlagebetrag, ablebenAlter, alter);

        }





        public void setVipa(VIPA value)
        {
            vipa = value;
        }

        public VIPA getVipa()
        {
            return vipa;
        }



        public void setGeburtsdatum(DateTimeJN value)
        {
            this.geburtsdatum = value;
        }
        public DateTimeJN getGeburtsdatum()
        {
            return this.geburtsdatum;
        }


        /// <summary>
        /// Returns the exact age of this VIPA's person on Versicherungsbeginn. getVorgabenErrorGIR
        /// and Kunde_DataChangedEvent compute the same value inline.
        /// </summary>
        public int getAlter()
        {
            return getKunde().getPerson(getVipa()).getAlterExakt(
                getVersorgungswegPRIDEREN().getVersicherungsbeginn()
                );
        }

        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();
            // For P1, when the customer is not Verheiratet, each contract assigned to P2 is moved
            // to P1. Contracts with no assignment fail the == P2 test and stay as they are.
            if (getVipa() == VIPA.P1 && !getKunde().Verheiratet)
            {
                foreach (VertragsdatenTORRAREL vertragsdatenTORRAREL in getVertragsdatenTORRAREL())
                {
                    if ((vertragsdatenTORRAREL.getZuordnung() == VIPA.P2) && (vertragsdatenTORRAREL.getZuordnung().HasValue == true))
                    {
                        vertragsdatenTORRAREL.setZuordnung(VIPA.P1);
                    }
                }
            }
            // Ages form three bands: above 70 turns SofortBeginnendeRente on, below 60 turns it
            // off, and 60 to 70 keeps the current setting. For example, age 65 leaves it
            // unchanged.
            if (getKunde().getPerson(getVipa()).getAlterExakt(getVersorgungswegPRIDEREN().getVersicherungsbeginn()) > 70)
            {
                getVersorgungswegPRIDEREN().setSofortBeginnendeRente(true);
            }
            if (getKunde().getPerson(getVipa()).getAlterExakt(getVersorgungswegPRIDEREN().getVersicherungsbeginn()) < 60)
            {
                getVersorgungswegPRIDEREN().setSofortBeginnendeRente(false);
            }
            // A changed birth date resets Rentenzahlungsbeginn to the minimum and updates the
            // cached date, so this reset runs only once per change.
            if (getGeburtsdatum().compareDate(getKunde().getPerson(getVipa()).getGeburtsdatum()) != 0)
            {
                setGeburtsdatum(getKunde().getPerson(getVipa()).getGeburtsdatum());
                getVersorgungswegPRIDEREN().setRentenzahlungsbeginn(getVersorgungswegPRIDEREN().getMindestrentenzahlungsbeginn());
            }
            // Clamps the start date into the minimum-to-maximum range; a date before the minimum
            // is raised to it. The minimum check runs first, so if the minimum lies after the
            // maximum, the maximum wins.
            if (getVersorgungswegPRIDEREN().getRentenzahlungsbeginnDatum().compareDate(getVersorgungswegPRIDEREN().getMindestrentenzahlungsbeginn()) < 0)
            {
                getVersorgungswegPRIDEREN().setRentenzahlungsbeginn(getVersorgungswegPRIDEREN().getMindestrentenzahlungsbeginn());
            }
            if (getVersorgungswegPRIDEREN().getRentenzahlungsbeginnDatum().compareDate(getVersorgungswegPRIDEREN().getMaxrentenzahlungsbeginn()) > 0)
            {
                getVersorgungswegPRIDEREN().setRentenzahlungsbeginn(getVersorgungswegPRIDEREN().getMaxrentenzahlungsbeginn());
            }
            
        }


        protected override void cleanUp()
        {
            // The flag is cleared before calculate runs, so any getter that reaches cleanUp during
            // the calculation returns without starting another one. The cast needs the customer's
            // scenario to be a TORRARELSzenario.
            if (isDirty())
            {
                setDirty(false);
                ((TORRARELSzenario)getKunde().getSzenario()).calculate(getVipa());
            }
        }

        #region Implementation of Properties

        public ListJN<VertragsdatenTORRAREL> VertragsdatenTORRAREL
        {
            // This cast needs the stored list to be a ListJN; any other IListJN set through
            // setVertragsdatenTORRAREL throws InvalidCastException here.
            get { return (ListJN<VertragsdatenTORRAREL>)getVertragsdatenTORRAREL(); }
            set { setVertragsdatenTORRAREL(value); }
        }

        public VersorgungswegPRIDEREN VersorgungswegPRIDEREN
        {
            get { return getVersorgungswegPRIDEREN(); }
            set { setVersorgungswegPRIDEREN(value); }
        }

        public bool BerechnungInProzent
        {
            get { return isBerechnungInProzent(); }
            set { setBerechnungInProzent(value); }
        }

        /// <summary>
        /// The setter goes through setProzentAuszahlungssumme and so raises the change event, while
        /// the BerechnungInProzent setter does not.
        /// </summary>
        public decimal ProzentAuszahlungssumme
        {
            get { return getProzentAuszahlungssumme(); }
            set { setProzentAuszahlungssumme(value); }
        }

        public bool AnlageBetragChanged
        {
            get { return isAnlageBetragChanged(); }
            set { setAnlageBetragChanged(value); }
        }

        public VIPA VIPA
        {
            get { return getVipa(); }
            // Only replaces the stored value; the contracts and VersorgungswegPRIDEREN were built
            // with the VIPA given earlier.
            set { setVipa(value); }
        }

        public DateTimeJN Geburtsdatum
        {
            get { return this.getGeburtsdatum(); }
            set { this.setGeburtsdatum(value); }
        }
        #endregion

    }
}
