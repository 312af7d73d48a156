/*
 * Keeps a customer's pension provision situation: a Kapitalverrentung, a list of
 * VersorgungswegBestand entries (each tagged with a VIPA person and a VersorgungswegType), and
 * cached Berufsgruppe and Pflichtversorgung values for the Interessent and the Ehepartner. Entries
 * added through this class get the owning Kunde and a DataChanged handler that points at
 * doDataChangedEvent, so their changes reach this object. Most readers call cleanUp first. When
 * the object is dirty and has a Kunde, cleanUp copies the persons' current Berufsgruppe and
 * Pflichtversorgung into the cache and adds or removes statutory pension (GesRV) entries to match.
 * The yearly sums and the hat* queries therefore work on the list after that reconciliation.
 */
using System;
using Common_Base_Calc;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Basisdaten;
using Common_Core.Basisklassen;
using Common_Core.Util;

namespace Common_Core.Model.Personendaten.Versorgungssituation {
    [System.Serializable]
    public class Versorgungssituation : AbstractBaseObject {
        /// <summary>
        /// Created empty in the constructor; only setKapitalverrentung hooks its change event to
        /// this object.
        /// </summary>
        private Kapitalverrentung kapitalverrentung;
        /// <summary>
        /// Order matters here: replaceVersorgungsweg puts a new entry at the old entry's position.
        /// </summary>
        private IListJN<VersorgungswegBestand> versorgungswegListe;

        /// <summary>
        /// Cached copies of the persons' values. A null Interessent Berufsgruppe means the cache is
        /// not yet filled, and cleanUp then loads every value and checks the statutory pension.
        /// </summary>
        private Berufsgruppe? berufsgruppeInteressent = null;
        private Berufsgruppe? berufsgruppeEhepartner = null;

        private Pflichtversorgung? pflichtversorgungInteressent = null;
        private Pflichtversorgung? pflichtversorgungEhepartner = null;

        public Versorgungssituation() {
            this.kapitalverrentung = new Kapitalverrentung();
            this.versorgungswegListe = new ListJN<VersorgungswegBestand>();
        }

        /// <summary>
        /// The value must not be null, because its event registration is called straight away.
        /// </summary>
        public void setKapitalverrentung(Kapitalverrentung value)
        {
            this.kapitalverrentung = value;
            this.kapitalverrentung.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
        }

        public Kapitalverrentung getKapitalverrentung()
        {
            return this.kapitalverrentung;
        }

        /// <summary>
        /// Takes the list as it is; its entries get a Kunde and the change handler only later, in
        /// checkVersorgungswege.
        /// </summary>
        public void setVersorgungswegListe(IListJN<VersorgungswegBestand> value)
        {
            this.versorgungswegListe = value;
        }

        /// <summary>
        /// Returns the live stored list, not a copy, so callers that change it directly bypass the
        /// event handling of addVersorgungsweg. checkVersorgungswege runs even when cleanUp skips
        /// its work.
        /// </summary>
        public IListJN<VersorgungswegBestand> getVersorgungswegListe()
        {
            cleanUp();
            this.checkVersorgungswege();
            return this.versorgungswegListe;
        }
        /// <summary>
        /// Does nothing when the old entry is not in the list. Otherwise it moves the handler from
        /// the old entry to the new one, gives the new one the Kunde, and swaps it in at the same
        /// index. For example, replacing c in [a,b,c,d] yields [a,b,new,d]. One change event is
        /// fired.
        /// </summary>
        public void replaceVersorgungsweg(VersorgungswegBestand versorgungswegOld, VersorgungswegBestand versorgungswegNew)
        {
            int idx = this.versorgungswegListe.indexOf(versorgungswegOld);
            if (idx >= 0)
            {
                versorgungswegOld.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
                versorgungswegNew.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
                versorgungswegNew.setKunde(this.getKunde());
                this.versorgungswegListe.remove(idx);
                this.versorgungswegListe.insert(idx, versorgungswegNew);
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Sums, for the given year and person, the contribution-bearing income and its BAVAG
        /// counterpart over all Direktvers_363 entries. For example, two entries with 1200 and 300
        /// each give 3000. With no matching entries the result is 0.
        /// </summary>
        public decimal getVorhandeneDirektversicherung363JahrI(int jahr, VIPA vipa)
        {
            decimal result = 0;
            foreach (VersorgungswegBestand versorgungsweg in this.getVersorgungsweg(VersorgungswegType.Direktvers_363, vipa))
            {
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag().getBetragJahrI(jahr);
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag_BAVAG().getBetragJahrI(jahr);
            }

            return result;
        }
        /// <summary>
        /// Same summation as the Direktvers_363 method, over Direktvers entries.
        /// </summary>
        public decimal getVorhandeneDirektversicherung100JahrI(int jahr, VIPA vipa)
        {
            decimal result = 0;
            foreach (VersorgungswegBestand versorgungsweg in this.getVersorgungsweg(VersorgungswegType.Direktvers, vipa))
            {
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag().getBetragJahrI(jahr);
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag_BAVAG().getBetragJahrI(jahr);
            }

            return result;
        }

        /// <summary>
        /// Same summation, over PensKasse entries.
        /// </summary>
        public decimal getVorhandenePensionskasseJahrI(int jahr, VIPA vipa)
        {
            decimal result = 0;
            foreach (VersorgungswegBestand versorgungsweg in this.getVersorgungsweg(VersorgungswegType.PensKasse, vipa))
            {
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag().getBetragJahrI(jahr);
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag_BAVAG().getBetragJahrI(jahr);
            }

            return result;
        }

        /// <summary>
        /// Same summation, over PensFonds entries.
        /// </summary>
        public decimal getVorhandenePensionsFondsJahrI(int jahr, VIPA vipa)
        {
            decimal result = 0;
            foreach (VersorgungswegBestand versorgungsweg in this.getVersorgungsweg(VersorgungswegType.PensFonds, vipa))
            {
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag().getBetragJahrI(jahr);
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag_BAVAG().getBetragJahrI(jahr);
            }

            return result;
        }

        /// <summary>
        /// Unlike the bAV sums, only the main contribution-bearing income is added; no BAVAG part
        /// is counted for Basisrente entries.
        /// </summary>
        public decimal getVorhandeneBasisrenteJahrI(int jahr, VIPA vipa)
        {
            decimal result = 0;
            foreach (VersorgungswegBestand versorgungsweg in this.getVersorgungsweg(VersorgungswegType.Basisrente, vipa))
            {
                result += versorgungsweg.getVersorgungswegAlsEinkommenMitBeitrag().getBetragJahrI(jahr);
            }

            return result;
        }

        public void setBerufsgruppeInteressent(Berufsgruppe? value)
        {
            this.berufsgruppeInteressent = value;
        }

        public Berufsgruppe? getBerufsgruppeInteressent()
        {
            return this.berufsgruppeInteressent;
        }

        public void setBerufsgruppeEhepartner(Berufsgruppe? value)
        {
            this.berufsgruppeEhepartner = value;
        }

        public Berufsgruppe? getBerufsgruppeEhepartner()
        {
            return this.berufsgruppeEhepartner;
        }

        public void setPflichtversorgungInteressent(Pflichtversorgung? value)
        {
            this.pflichtversorgungInteressent = value;
        }

        public Pflichtversorgung? getPflichtversorgungInteressent()
        {
            return this.pflichtversorgungInteressent;
        }

        public void setPflichtversorgungEhepartner(Pflichtversorgung? value)
        {
            this.pflichtversorgungEhepartner = value;
        }

        public Pflichtversorgung? getPflichtversorgungEhepartner()
        {
            return this.pflichtversorgungEhepartner;
        }

        /// <summary>
        /// Works only when dirty and a Kunde is set. The dirty flag is cleared before the other
        /// steps so that the nested cleanUp calls inside getVersorgungsweg and
        /// getVersorgungswegListe, reached through checkGesetzlicheRente, return at once instead of
        /// recursing.
        /// </summary>
        protected override void cleanUp()
        {
            if (this.isDirty() && this.getKunde() != null)
            {
                this.checkVersorgungswege();
                this.setDirty(false);

                // First load: takes all values from the Kunde and checks the statutory pension for
                // the Interessent and, if married, for the Ehepartner.
                if(this.berufsgruppeInteressent == null) {
                    this.berufsgruppeInteressent = getKunde().getInteressent().getBerufsgruppe();
                    this.pflichtversorgungInteressent = getKunde().getInteressent().getPflichtversorgung();

                    this.checkGesetzlicheRente(VIPA.Interessent);
                    if (this.getKunde().isVerheiratet())
                    {
                        this.berufsgruppeEhepartner = getKunde().getEhegatte().getBerufsgruppe();
                        this.pflichtversorgungEhepartner = getKunde().getEhegatte().getPflichtversorgung();

                        this.checkGesetzlicheRente(VIPA.Ehepartner);
                    }
                } else {
                    // Only a change in Berufsgruppe or Pflichtversorgung triggers a new check.
                    // Repeated cleanUp calls with unchanged persons therefore leave the GesRV
                    // entries alone.
                    if(this.berufsgruppeInteressent != getKunde().getInteressent().getBerufsgruppe() ||
                       this.pflichtversorgungInteressent != getKunde().getInteressent().getPflichtversorgung())
                    {
                        this.berufsgruppeInteressent = getKunde().getInteressent().getBerufsgruppe();
                        this.pflichtversorgungInteressent = getKunde().getInteressent().getPflichtversorgung();

                        this.checkGesetzlicheRente(VIPA.Interessent);
                    }

                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.berufsgruppeEhepartner != getKunde().getEhegatte().getBerufsgruppe() ||
                           this.pflichtversorgungEhepartner != getKunde().getEhegatte().getPflichtversorgung())
                        {
                            this.berufsgruppeEhepartner = getKunde().getEhegatte().getBerufsgruppe();
                            this.pflichtversorgungEhepartner = getKunde().getEhegatte().getPflichtversorgung();

                            this.checkGesetzlicheRente(VIPA.Ehepartner);
                        }
                    } else 
                    {
                        // An unmarried Kunde keeps no Ehepartner GesRV entry; removing these also
                        // clears the Ehepartner cache.
                        if(this.getVersorgungsweg(VersorgungswegType.GesRV, VIPA.Ehepartner).size() > 0) 
                        {
                            this.removeGesetzlicheRenten(VIPA.Ehepartner);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Makes one person's GesRV entries match whether the statutory pension is mandatory for
        /// them. If it is mandatory and none exists, one is added, but for the Ehepartner only when
        /// the current program allows automatic creation. If it is not mandatory, all existing ones
        /// are removed. Removal also clears that person's cached values, so the next dirty cleanUp
        /// loads them again.
        /// </summary>
        private void checkGesetzlicheRente(VIPA vipa)
        {
            if (GesetzlicheRenteHelper.isGesetzlicheRenteMandatory(getKunde().getPerson(vipa)))
            {
                if (this.getVersorgungsweg(VersorgungswegType.GesRV, vipa).size() == 0 &&
                    (vipa != VIPA.Ehepartner || getKunde().getAktuellesProgramm().isAutocreateGRVEhePartner()))
                {
                    GesetzlicheRente gesRente = new GesetzlicheRente(VersorgungswegType.GesRV);
                    gesRente.setVipa(vipa);
                    this.addVersorgungsweg(gesRente);
                }
            }
            else
            {
                if (this.getVersorgungsweg(VersorgungswegType.GesRV, vipa).size() > 0)
                {
                    this.removeGesetzlicheRenten(vipa);
                }
            }
        }

		/// <summary>
		/// Calls cleanUp first so the answer reflects the Kunde's current data; hatBav100 and
		/// hatLAK do the same for their types.
		/// </summary>
		public bool hatGesetzlicheAltersrente(VIPA vipa)
		{
			cleanUp();
			return this.getVersorgungsweg(VersorgungswegType.GesRV, vipa).size() > 0;
		}

		public bool hatBav100(VIPA vipa)
		{
			cleanUp();
			return this.getVersorgungsweg(VersorgungswegType.Direktvers, vipa).size() > 0;
		}
		public bool hatLAK(VIPA vipa)
		{
			cleanUp();
			return this.getVersorgungsweg(VersorgungswegType.LAK, vipa).size() > 0;
		}

        /// <summary>
        /// Adds a GesRV entry for the Interessent, or for the Ehepartner when married, if that
        /// person has none. Unlike checkGesetzlicheRente, it ignores whether the pension is
        /// mandatory and the program's autocreate setting. Any other case does nothing.
        /// </summary>
        public void fillGesetzlicheRenten(VIPA vipa)
        {
            if ((this.getKunde().isVerheiratet() && vipa == VIPA.Ehepartner) ||
                (vipa == VIPA.Interessent))
            {
                if (this.getVersorgungsweg(VersorgungswegType.GesRV, vipa).size() == 0)
                {
                    GesetzlicheRente gesRente = new GesetzlicheRente(VersorgungswegType.GesRV);
                    gesRente.setVipa(vipa);

                    // Fills an empty cache, so a later cleanUp compares against these values
                    // instead of taking its first-load path.
                    if (this.berufsgruppeInteressent == null)
                    {
                        this.berufsgruppeInteressent = getKunde().getInteressent().getBerufsgruppe();
                        this.pflichtversorgungInteressent = getKunde().getInteressent().getPflichtversorgung();

                        if (this.getKunde().isVerheiratet())
                        {
                            this.berufsgruppeEhepartner = getKunde().getEhegatte().getBerufsgruppe();
                            this.pflichtversorgungEhepartner = getKunde().getEhegatte().getPflichtversorgung();
                        }
                    }
                    this.addVersorgungsweg(gesRente);
                }
            }
        }

        /// <summary>
        /// Matches are collected first and removed afterwards, because removing while enumerating
        /// the same list would disturb the enumeration. One change event fires per removed entry.
        /// </summary>
        public void removeGesetzlicheRenten(VIPA? vipa)
        {
            IListJN<VersorgungswegBestand> gesRenten = new ListJN<VersorgungswegBestand>();
            foreach (VersorgungswegBestand versorgungsWeg in this.getVersorgungswegListe())
            {
                if (versorgungsWeg.getVipa() == vipa &&
                    versorgungsWeg.getVersorgungswegType() == VersorgungswegType.GesRV)
                {
                    gesRenten.add(versorgungsWeg);
                }
            }

            foreach (VersorgungswegBestand versorgungsWeg in gesRenten)
            {
                this.getVersorgungswegListe().remove(versorgungsWeg);
                doDataChangedEvent();
            }

            // Interessent clears that person's cache; any other value, including null, clears the
            // Ehepartner cache.
            if (vipa == VIPA.Interessent)
            {
                this.berufsgruppeInteressent = null;
                this.pflichtversorgungInteressent = null;
            }
            else 
            {
                this.berufsgruppeEhepartner = null;
                this.pflichtversorgungEhepartner = null;
            }
        }

        /// <summary>
        /// Removes every entry of the person through removeVersorgungsweg, so each one is also
        /// detached from the change handler. Collecting first keeps the enumeration on an unchanged
        /// list.
        /// </summary>
        public void removeVersorgungswegeVIPA(VIPA vipa)
        {
            IListJN<VersorgungswegBestand> versWege = new ListJN<VersorgungswegBestand>();
            foreach (VersorgungswegBestand versorgungsWeg in this.getVersorgungswegListe())
            {
                if (versorgungsWeg.getVipa() == vipa)
                {
                    versWege.add(versorgungsWeg);
                }
            }

            foreach (VersorgungswegBestand versorgungsWeg in versWege)
            {
                this.removeVersorgungsweg(versorgungsWeg);
            }
        }

        /// <summary>
        /// Detaches the change handler from every entry; the entries themselves stay in the list.
        /// </summary>
        public void deInitVersorgungswege()
        {
            foreach(VersorgungswegBestand vsw in this.versorgungswegListe) 
            {
                vsw.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
            }
        }

        /// <summary>
        /// An entry without a Kunde is treated as not yet attached: it gets this object's Kunde and
        /// the change handler. Entries that already have a Kunde are skipped, so the handler is not
        /// attached to them a second time.
        /// </summary>
        private void checkVersorgungswege()
        {
            foreach (VersorgungswegBestand versorgungsweg in this.versorgungswegListe)
            {
                if (versorgungsweg.getKunde() == null)
                {
                    versorgungsweg.setKunde(getKunde());
                    versorgungsweg.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
                }
            }
        }

        /// <summary>
        /// The handler and Kunde are set before the entry joins the list and the change event
        /// fires.
        /// </summary>
        public void addVersorgungsweg(VersorgungswegBestand versorgungsweg)
        {
            versorgungsweg.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            versorgungsweg.setKunde(this.getKunde());
            this.versorgungswegListe.add(versorgungsweg);
            doDataChangedEvent();
        }

        /// <summary>
        /// Detaches the handler before removing, so the removed entry no longer reports changes
        /// here.
        /// </summary>
        public void removeVersorgungsweg(VersorgungswegBestand versorgungsweg)
        {
            versorgungsweg.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.versorgungswegListe.remove(versorgungsweg);
            doDataChangedEvent();
        }

        /// <summary>
        /// Reads the field directly after cleanUp and leaves the selection by person to ListUtil.
        /// </summary>
        public IListJN<VersorgungswegBestand> getVersorgungswegeVIPA(VIPA vipa) {
            cleanUp();
            return ListUtil.getVersorgungswegBestandListe(this.versorgungswegListe, vipa);
        }

        /// <summary>
        /// vipa is nullable here. The list comes from getVersorgungswegListe, so
        /// checkVersorgungswege also runs before ListUtil selects by person and type.
        /// </summary>
        public IListJN<VersorgungswegBestand> getVersorgungsweg(VersorgungswegType versorgungsType, VIPA? vipa) {
            cleanUp();
            return ListUtil.getVersorgungswegBestandListe(getVersorgungswegListe(), vipa, versorgungsType);
        }

        /// <summary>
        /// Matches on type alone, across both persons. The result is a new list, so adding to it or
        /// removing from it leaves the stored list unchanged.
        /// </summary>
        public IListJN<VersorgungswegBestand> getVersorgungsweg(VersorgungswegType versorgungsType)
        {
            cleanUp();
            IListJN<VersorgungswegBestand> versorgungswegListeVIPA = new ListJN<VersorgungswegBestand>();
            foreach(VersorgungswegBestand vwb in getVersorgungswegListe()) {
                if (vwb.getVersorgungswegType() == versorgungsType) {
                    versorgungswegListeVIPA.add(vwb);
                }
            }
            return versorgungswegListeVIPA;
        }

        /// <summary>
        /// An entry is kept if its type is any of the given types; an empty type list gives an
        /// empty result.
        /// </summary>
        public IListJN<VersorgungswegBestand> getVersorgungsweg(IListJN<VersorgungswegType> versorgungsTypes)
        {
            cleanUp();
            IListJN<VersorgungswegBestand> versorgungswegListeVIPA = new ListJN<VersorgungswegBestand>();
            foreach (VersorgungswegBestand vwb in getVersorgungswegListe())
            {
                if (versorgungsTypes.contains(vwb.getVersorgungswegType()))
                {
                    versorgungswegListeVIPA.add(vwb);
                }
            }
            return versorgungswegListeVIPA;
        }

        /// <summary>
        /// Both person and type must match.
        /// </summary>
        public IListJN<VersorgungswegBestand> getVersorgungsweg(IListJN<VersorgungswegType> versorgungsTypes, VIPA vipa)
        {
            cleanUp();
            IListJN<VersorgungswegBestand> versorgungswegListeVIPA = new ListJN<VersorgungswegBestand>();
            foreach (VersorgungswegBestand vwb in getVersorgungswegListe())
            {
                if (vwb.getVipa() == vipa && versorgungsTypes.contains(vwb.getVersorgungswegType()))
                {
                    versorgungswegListeVIPA.add(vwb);
                }
            }
            return versorgungswegListeVIPA;
        }

        public Kapitalverrentung Kapitalverrentung {
            get {
                return this.getKapitalverrentung();
            }
            set {
                this.setKapitalverrentung(value);
            }
        }

        public ListJN<VersorgungswegBestand> VersorgungswegListe {
            get {
                // The cast requires the stored list to be a ListJN, while setVersorgungswegListe
                // accepts any IListJN.
                return (ListJN<VersorgungswegBestand>) this.getVersorgungswegListe();
            }
            set {
                this.setVersorgungswegListe(value);
            }
        }

        public Berufsgruppe? BerufsgruppeInteressent {
            get {
                return this.berufsgruppeInteressent;
            }
            set {
                this.berufsgruppeInteressent = value;
            }
        }

        public Berufsgruppe? BerufsgruppeEhepartner {
            get {
                return this.berufsgruppeEhepartner;
            }
            set {
                this.berufsgruppeEhepartner = value;
            }
        }

        public Pflichtversorgung? PflichtversorgungInteressent {
            get {
                return this.pflichtversorgungInteressent;
            }
            set {
                this.pflichtversorgungInteressent = value;
            }
        }

        public Pflichtversorgung? PflichtversorgungEhepartner {
            get {
                return this.pflichtversorgungEhepartner;
            }
            set {
                this.pflichtversorgungEhepartner = value;
            }
        }
    }
}
