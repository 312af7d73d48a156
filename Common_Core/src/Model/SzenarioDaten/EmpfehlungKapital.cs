using System;
using Common_Base_Calc.Util;
using Common_Core.Model.Basisdaten.AssetAllocations;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Base.Application;

namespace Common_Core.Model.SzenarioDaten {
	[Serializable]
	public class EmpfehlungKapital : AbstractBaseObject {

		/// <summary>
		/// Flag ob die AAG durch den Benutzer geändert wurde
		/// </summary>
		private bool assetAllocationDurchBenutzerGeaendert;
		
		/// <summary>
		/// Flag ob der Beitrag durch den Benutzer geändert wurde
		/// </summary>
		private bool beitragVonUserGeandert;

		/// <summary>
		/// Summe der Beiträge zu den Kapitalprodukten für das aktuelle Jahr
		/// </summary>
		private decimal summeBeitragKapitalprodukteAktuellesJahr;
		
		/// <summary>
		/// Versorgungsweg Aktienfonds
		/// </summary>
		private VersorgungswegKapital versorgungsWegAktienFonds;
		
		/// <summary>
		/// Versorgungsweg Rentenfonds
		/// </summary>
		private VersorgungswegKapital versorgungsWegRentenFonds;
		
		/// <summary>
		/// Versorgungsweg Immobilienfonds
		/// </summary>
		private VersorgungswegKapital versorgungsWegImmobilienFonds;
		
		/// <summary>
		/// Versorgungsweg Klassische Lebensversicherung
		/// </summary>
		private VersorgungswegKapital versorgungsWegKlassischeLebensversicherung;

		/// <summary>
		/// Default-Konstruktor
		/// </summary>
		public EmpfehlungKapital() : base() {
			// All four paths report changes to this object, which then recalculates on the next
			// read through cleanUp.
			versorgungsWegAktienFonds = new VersorgungswegKapital(Rententyp.KAPITALPRODUKT_AKTIENFONDS, ProduktVariante.KEINE);
			versorgungsWegAktienFonds.registerDataChangedEvent(doDataChangedEvent);

			versorgungsWegRentenFonds = new VersorgungswegKapital(Rententyp.KAPITALPRODUKT_RENTENFONDS, ProduktVariante.KEINE);
			versorgungsWegRentenFonds.registerDataChangedEvent(doDataChangedEvent);
			
			versorgungsWegImmobilienFonds = new VersorgungswegKapital(Rententyp.KAPITALPRODUKT_GLOBALER_IMMOBILIEN_FONDS, ProduktVariante.KEINE);
			versorgungsWegImmobilienFonds.registerDataChangedEvent(doDataChangedEvent);
			
			versorgungsWegKlassischeLebensversicherung = new VersorgungswegKapital(Rententyp.LEBENSVERSICHERUNG, ProduktVariante.KEINE);
			versorgungsWegKlassischeLebensversicherung.registerDataChangedEvent(doDataChangedEvent);
		}

		#region Getter und Setter
		/// <summary>
		/// Liefert den Wert für Eigenschaft assetAllocationDurchBenutzerGeaendert
		/// </summary>
		public bool AssetAllocationDurchBenutzerGeaendert {
			get {
				return isAssetAllocationDurchBenutzerGeaendert();
			}
			set {
				setAssetAllocationDurchBenutzerGeaendert(value);
			}
		}
		
		/// <summary>
		/// Liefert den Wert für Eigenschaft beitragVonUserGeandert
		/// </summary>
		public bool BeitragVonUserGeandert {
			get {
				return isBeitragVonUserGeandert();
			}
			set {
				setBeitragVonUserGeandert(value);
			}
		}
		
		/// <summary>
		/// Liefert den Wert für Eigenschaft summeBeitragKapitalprodukteAktuellesJahr
		/// </summary>
		public decimal SummeBeitragKapitalprodukteAktuellesJahr {
			get {
				return getSummeBeitragKapitalprodukteAktuellesJahr();
			}
			set {
				setSummeBeitragKapitalprodukteAktuellesJahr(value);
			}
		}
		
		/// <summary>
		/// Liefert den Wert für Eigenschaft versorgungsWegAktienFonds
		/// </summary>
		public VersorgungswegKapital VersorgungsWegAktienFonds {
			get {
				return getVersorgungsWegAktienFonds();
			}
			set {
				setVersorgungsWegAktienFonds(value);
			}
		}
		
		/// <summary>
		/// Liefert den Wert für Eigenschaft versorgungsWegRentenFonds
		/// </summary>
		public VersorgungswegKapital VersorgungsWegRentenFonds {
			get {
				return getVersorgungsWegRentenFonds();
			}
			set {
				setVersorgungsWegRentenFonds(value);
			}
		}
		
		/// <summary>
		/// Liefert den Wert für Eigenschaft versorgungsWegImmobilienFonds
		/// </summary>
		public VersorgungswegKapital VersorgungsWegImmobilienFonds {
			get {
				return getVersorgungsWegImmobilienFonds();
			}
			set {
				setVersorgungsWegImmobilienFonds(value);
			}
		}
		
		/// <summary>
		/// Liefert den Wert für Eigenschaft versorgungsWegKlassischeLebensversicherung
		/// </summary>
		public VersorgungswegKapital VersorgungsWegKlassischeLebensversicherung {
			get {
				return getVersorgungsWegKlassischeLebensversicherung();
			}
			set {
				setVersorgungsWegKlassischeLebensversicherung(value);
			}
		}
		#endregion

		/// <summary>
		/// Liefert den Anlagehorizont des Kunden
		/// </summary>
		/// <returns>AnlagehorizontType</returns>
		public AnlagehorizontType getAnlagehorizont() {
			// Without a customer the horizon counts as unlimited, so no customer date is needed.
			if (getKunde() != null) {
				// Only calendar years are subtracted, so months are ignored. A pension start in
				// January 2030 counted from December 2029 gives a horizon of 1.
				int jahresHorizont = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.KAPITAL).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
				// Bands are: under 3 years short, 3 to 7 medium, 8 to 12 long, and 13 or more
				// unlimited. A start date in the past gives a negative value and so counts as
				// short.
				if (jahresHorizont < 3) {
					return AnlagehorizontType.KURZ;
				} else 	if (jahresHorizont < 8) {
					return AnlagehorizontType.MITTEL;
				} else if (jahresHorizont < 13) {
					return AnlagehorizontType.LANG;
				} else {
					return AnlagehorizontType.OHNE_BEGRENZUNG;
				}
			} else {
				return AnlagehorizontType.OHNE_BEGRENZUNG;
			}
		}

		/// <summary>
		/// Liefert die Beitragsdynamik der Kapitalprodukte
		/// </summary>
		public decimal getBeitragsdynamikKapitalProdukte() {
			// All four paths are given the same dynamics in setDynamikUndBeitragAktuellesJahr and
			// cleanUp, so the equity fund value stands for all of them.
			return versorgungsWegAktienFonds.getBeitragsDynamik();
		}

		/// <summary>
		/// Methode zur Ermittlung der von den Kapitalprodukten umgesetzten Nettorente
		/// </summary>
		public IListJN<BetragDatum> getIstNettoRenteUmgesetzteKapitalProdukte() {
			// Brings the sums and allocations up to date before they are read, because the getters
			// depend on them.
			this.cleanUp();
			IListJN<BetragDatum> nettoRentenListe = new ListJN<BetragDatum>();
			// The payout years are taken from the equity fund path only. The other paths are read
			// at the same index, so each must have at least as many payout-phase entries, and
			// entry i must belong to the same year.
			for (int i = 0;i < versorgungsWegAktienFonds.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase().size();i++) {
				BetragDatum nrDat = new BetragDatum();
				nrDat.setJahr(versorgungsWegAktienFonds.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase().get(i).getAuszahlungsjahr());
				// Only products that are taken up add their net pension. A year in which none is
				// taken up still gets an entry with amount 0.
				if (versorgungsWegAktienFonds.isUmsetzung()) {
					nrDat.setBetragswert(nrDat.getBetragswert() + versorgungsWegAktienFonds.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase().get(i).getNettorente());
				}
				if (versorgungsWegRentenFonds.isUmsetzung()) {
					nrDat.setBetragswert(nrDat.getBetragswert() + versorgungsWegRentenFonds.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase().get(i).getNettorente());
				}
				if (versorgungsWegImmobilienFonds.isUmsetzung()) {
					nrDat.setBetragswert(nrDat.getBetragswert() + versorgungsWegImmobilienFonds.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase().get(i).getNettorente());
				}
				if (versorgungsWegKlassischeLebensversicherung.isUmsetzung()) {
					nrDat.setBetragswert(nrDat.getBetragswert() + versorgungsWegKlassischeLebensversicherung.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase().get(i).getNettorente());
				}
				nettoRentenListe.add(nrDat);
			}
			return nettoRentenListe;
		}
		
		/// <summary>
		/// Methode zur Erstellung der Liste der Kapitalprodukte
		/// </summary>
		public IListJN<VersorgungswegKapital> getKapitalProdukteListe() {
			this.cleanUp();
			IListJN<VersorgungswegKapital> list = new ListJN<VersorgungswegKapital>();
			if (versorgungsWegAktienFonds.isSelektiert()) {
				list.add(versorgungsWegAktienFonds);
			}
			if (versorgungsWegRentenFonds.isSelektiert()) {
				list.add(versorgungsWegRentenFonds);
			}
			if (versorgungsWegImmobilienFonds.isSelektiert()) {
				list.add(versorgungsWegImmobilienFonds);
			}
			if (versorgungsWegKlassischeLebensversicherung.isSelektiert()) {
				list.add(versorgungsWegKlassischeLebensversicherung);
			}
			return list;
		}

		/// <summary>
		/// Methode zur Ermittlung der Summe der Beiträge der Kapitalprodukte im aktuellen Jahr
		/// </summary>
		public decimal getSummeBeitragKapitalprodukteAktuellesJahr() {
			return summeBeitragKapitalprodukteAktuellesJahr;
		}

		/// <summary>
		/// Liefert die Summe Einmalbeitrag
		/// </summary>
		public decimal getSummeEinmalbeitrag() {
			decimal returnVal = 0;
			// Uses the selected products, whether taken up or not, and so runs cleanUp first.
			foreach (VersorgungswegKapital kapitalprodukt in getKapitalProdukteListe()) {
				returnVal = returnVal + kapitalprodukt.getEinmalBeitrag();
			}
			return returnVal;
		}

		/// <summary>
		/// Methode zur Ermittlung der Summe der Beiträge für das aktuelle Jahr der umgesetzten Kapitalprodukte
		/// </summary>
		/// <returns>decimal</returns>
		public decimal getSummeIstBeitragKapitalprodukteAktuellesJahr() {
			decimal returnVal = 0m;
			foreach (VersorgungswegKapital produkt in getUmgesetzteKapitalProdukteListe()) {
				returnVal = returnVal + produkt.getSparleistungAktuellesJahr();
			}
			return returnVal;
		}

		/// <summary>
		/// Methode zur Ermittlung der Liste der umgesetzten Kapitalprodukte
		/// </summary>
		public IListJN<VersorgungswegKapital> getUmgesetzteKapitalProdukteListe() {
			this.cleanUp();
			IListJN<VersorgungswegKapital> list = new ListJN<VersorgungswegKapital>();
			// A product counts as taken up only when it is both taken up and selected. Note that
			// the net pension list above does not check the selection.
			if (versorgungsWegAktienFonds.isUmsetzung() && versorgungsWegAktienFonds.isSelektiert()) {
				list.add(versorgungsWegAktienFonds);
			}
			if (versorgungsWegRentenFonds.isUmsetzung() && versorgungsWegRentenFonds.isSelektiert()) {
				list.add(versorgungsWegRentenFonds);
			}
			if (versorgungsWegImmobilienFonds.isUmsetzung() && versorgungsWegImmobilienFonds.isSelektiert()) {
				list.add(versorgungsWegImmobilienFonds);
			}
			if (versorgungsWegKlassischeLebensversicherung.isUmsetzung() && versorgungsWegKlassischeLebensversicherung.isSelektiert()) {
				list.add(versorgungsWegKlassischeLebensversicherung);
			}
			// Every call recomputes the actual allocation shares of the listed products as a side
			// effect.
			ermittleIstAsset(list);
			return list;
		}

		/// <summary>
		/// Liefert den Wert für Eigenschaft versorgungsWegAktienFonds
		/// </summary>
		public VersorgungswegKapital getVersorgungsWegAktienFonds() {
			return versorgungsWegAktienFonds;
		}

		/// <summary>
		/// Liefert den Wert für Eigenschaft versorgungsWegRentenFonds
		/// </summary>
		public VersorgungswegKapital getVersorgungsWegRentenFonds() {
			return versorgungsWegRentenFonds;
		}

		/// <summary>
		/// Liefert den Wert für Eigenschaft versorgungsWegImmobilienFonds
		/// </summary>
		public VersorgungswegKapital getVersorgungsWegImmobilienFonds() {
			return versorgungsWegImmobilienFonds;
		}

		/// <summary>
		/// Liefert den Wert für Eigenschaft versorgungsWegKlassischeLebensversicherung
		/// </summary>
		public VersorgungswegKapital getVersorgungsWegKlassischeLebensversicherung() {
			return versorgungsWegKlassischeLebensversicherung;
		}

		/// <summary>
		/// Liefert den Wert für Eigenschaft assetAllocationDurchBenutzerGeaendert
		/// </summary>
		public bool isAssetAllocationDurchBenutzerGeaendert() {
			return assetAllocationDurchBenutzerGeaendert;
		}

		/// <summary>
		/// Liefert den Wert für Eigenschaft beitragVonUserGeandert
		/// </summary>
		public bool isBeitragVonUserGeandert() {
			return beitragVonUserGeandert;
		}

		/// <summary>
		/// Methode zum Setzen des Flag für die verschiedenen Prozesse
		/// </summary>
		/// <param name="value">assetAllocationDurchBenutzerGeaendert - Flag ob die AAG durch den Benutzer geändert wurde</param>
		public void setAssetAllocationDurchBenutzerGeaendert(bool value) {
			this.assetAllocationDurchBenutzerGeaendert = value;
		}

		/// <summary>
		/// Methode zum Setzen des Flag für die verschiedenen Prozesse
		/// </summary>
		/// <param name="value">beitragVonUserGeandert - Flag ob der Beitrag durch den Benutzer geändert wurde</param>
		public void setBeitragVonUserGeandert(bool value) {
			this.beitragVonUserGeandert = value;
		}

		/// <summary>
		/// Methode zum Setzen der Dynamik und des Beitrags
		/// </summary>
		/// <param name="dynamik">Dynamik</param>
		/// <param name="summeBeitrag">Summe-Beitrag</param>
		/// <param name="beitragsZahlungsdauer">Beitragszahlungsdauer</param>
		/// <param name="beitragsZahlungsdauerKuerzen">Beitragszahlungsdauer kürzen</param>
		public void setDynamikUndBeitragAktuellesJahr(decimal dynamik, decimal summeBeitrag, int beitragsZahlungsdauer, bool beitragsZahlungsdauerKuerzen) {
			versorgungsWegAktienFonds.setBeitragsDynamikOhneDataChange(dynamik);
			versorgungsWegRentenFonds.setBeitragsDynamikOhneDataChange(dynamik);
			versorgungsWegImmobilienFonds.setBeitragsDynamikOhneDataChange(dynamik);
			versorgungsWegKlassischeLebensversicherung.setBeitragsDynamikOhneDataChange(dynamik);
			versorgungsWegAktienFonds.setBeitragsZahlungsdauerOhneDataChange(beitragsZahlungsdauer);
			versorgungsWegRentenFonds.setBeitragsZahlungsdauerOhneDataChange(beitragsZahlungsdauer);
			versorgungsWegImmobilienFonds.setBeitragsZahlungsdauerOhneDataChange(beitragsZahlungsdauer);
			versorgungsWegKlassischeLebensversicherung.setBeitragsZahlungsdauerOhneDataChange(beitragsZahlungsdauer);
			versorgungsWegAktienFonds.setBeitragsZahlungsdauerKuerzenOhneDataChange(beitragsZahlungsdauerKuerzen);
			versorgungsWegRentenFonds.setBeitragsZahlungsdauerKuerzenOhneDataChange(beitragsZahlungsdauerKuerzen);
			versorgungsWegImmobilienFonds.setBeitragsZahlungsdauerKuerzenOhneDataChange(beitragsZahlungsdauerKuerzen);
			versorgungsWegKlassischeLebensversicherung.setBeitragsZahlungsdauerKuerzenOhneDataChange(beitragsZahlungsdauerKuerzen);
			setSummeBeitragKapitalprodukteAktuellesJahr(summeBeitrag);
		}

		/// <summary>
		/// Methode zum überschreiben des Kunden
		/// </summary>
		/// <param name="k">Kunde</param>
		public override void setKunde(Kunde k) {
			// The customer is passed on to all four paths, so they compute with the same customer
			// as this object.
			base.setKunde(k);
			versorgungsWegAktienFonds.setKunde(k);
			versorgungsWegRentenFonds.setKunde(k);
			versorgungsWegImmobilienFonds.setKunde(k);
			versorgungsWegKlassischeLebensversicherung.setKunde(k);
		}

		/// <summary>
		/// Setzt den Wert für Eigenschaft summeBeitragKapitalprodukteAktuellesJahr
		/// </summary>
		public void setSummeBeitragKapitalprodukteAktuellesJahr(decimal value) {
			this.summeBeitragKapitalprodukteAktuellesJahr = value;
			// Every change to the sum immediately resets the yearly saving of all four products.
			setBeitraegeProdukte(summeBeitragKapitalprodukteAktuellesJahr);
		}

		/// <summary>
		/// Setzt den Wert für Eigenschaft versorgungsWegAktienFonds
		/// </summary>
		public void setVersorgungsWegAktienFonds(VersorgungswegKapital value) {
			// Registers the change handler on the new path. Nothing here removes it from the path
			// that is being replaced.
			versorgungsWegAktienFonds = value;
			versorgungsWegAktienFonds.registerDataChangedEvent(doDataChangedEvent);
		}

		/// <summary>
		/// Setzt den Wert für Eigenschaft versorgungsWegRentenFonds
		/// </summary>
		public void setVersorgungsWegRentenFonds(VersorgungswegKapital value) {
			versorgungsWegRentenFonds = value;
			versorgungsWegRentenFonds.registerDataChangedEvent(doDataChangedEvent);
		}

		/// <summary>
		/// Setzt den Wert für Eigenschaft versorgungsWegImmobilienFonds
		/// </summary>
		public void setVersorgungsWegImmobilienFonds(VersorgungswegKapital value) {
			versorgungsWegImmobilienFonds = value;
			versorgungsWegImmobilienFonds.registerDataChangedEvent(doDataChangedEvent);
		}

		/// <summary>
		/// Setzt den Wert für Eigenschaft versorgungsWegKlassischeLebensversicherung
		/// </summary>
		public void setVersorgungsWegKlassischeLebensversicherung(VersorgungswegKapital value) {
			versorgungsWegKlassischeLebensversicherung = value;
			versorgungsWegKlassischeLebensversicherung.registerDataChangedEvent(doDataChangedEvent);
		}

		/// <summary>
		/// Methode <code>cleanUp()</code>.
		/// </summary>
		protected override void cleanUp() {
			// Recalculation runs only while the object is dirty, and the flag is cleared only at
			// the end. If the service call or the cast throws, the object stays dirty and the next
			// getter tries again.
			if (isDirty()) {
				// A premium the user has entered is kept. Only without such an entry are the
				// dynamics and the yearly sum taken from the scenario's pension gap.
				if (!isBeitragVonUserGeandert()) {
					
					// This assumes a customer is set and that its scenario is an AVCommonSzenario.
					// Otherwise the call fails with a null reference or an invalid cast, because
					// unlike setBeitraegeProdukte there is no null check here.
					AVCommonSzenario avCommSzenario = (AVCommonSzenario)getKunde().getSzenario();
					versorgungsWegAktienFonds.setBeitragsDynamik(avCommSzenario.getVersorgungsluecke().getBeitragsdynamikKapitalProdukte());
					versorgungsWegRentenFonds.setBeitragsDynamik(avCommSzenario.getVersorgungsluecke().getBeitragsdynamikKapitalProdukte());
					versorgungsWegImmobilienFonds.setBeitragsDynamik(avCommSzenario.getVersorgungsluecke().getBeitragsdynamikKapitalProdukte());
					versorgungsWegKlassischeLebensversicherung.setBeitragsDynamik(avCommSzenario.getVersorgungsluecke().getBeitragsdynamikKapitalProdukte());
					
					IInputVersorgungslueckeKapital inputVersorgungslueckeKapital = new InputVersorgungslueckeKapital(getKunde(), getAnlagehorizont());
					VersorgungslueckeKapitalService servVersorgungslueckeKapital = new VersorgungslueckeKapitalService(inputVersorgungslueckeKapital);
					// This setter already splits the new sum across the products, so the call
					// further down repeats the split with the same value.
					setSummeBeitragKapitalprodukteAktuellesJahr(servVersorgungslueckeKapital.getOutputVersorgungsluecke().getNoetigeSparrateAltersversorgungsLuecke());
				}

				// Runs even when the user changed the premium, so that the stored sum is split
				// again by the current allocation.
				setBeitraegeProdukte(summeBeitragKapitalprodukteAktuellesJahr);
				setDirty(false);
			}
		}
		
		/// <summary>
		/// Sets each product's actual share to its gross premium divided by the total over the
		/// products passed in. Example: gross premiums of 300 and 100 give shares 0.75 and 0.25.
		/// When the total is zero or below, every share is set to 0 and the division is skipped.
		/// </summary>
		private void ermittleIstAsset(IListJN<VersorgungswegKapital> umgesetzteProdukte) {
			decimal summeBeitraege = 0m;
			foreach (VersorgungswegKapital produkt in umgesetzteProdukte) {
				summeBeitraege = summeBeitraege + produkt.getBruttoBeitrag();
			}
			foreach (VersorgungswegKapital produkt in umgesetzteProdukte) {
				if (summeBeitraege > 0) {
					produkt.setIstAssetAllocation(produkt.getBruttoBeitrag() / summeBeitraege);
				} else {
					produkt.setIstAssetAllocation(0m);
				}
			}
		}

		/// <summary>
		/// Füllen der Beträge der Versorgungswege
		/// </summary>
		/// <param name="beitrag">Betrag</param>
		private void setBeitraegeProdukte(decimal beitrag) {
			// Without a customer no strategy or horizon is known, so the products keep their
			// current savings.
			if (getKunde() == null) {
				return;
			}
			// An allocation the user has changed stays as it is, and only the stored shares are
			// used below.
			if (!isAssetAllocationDurchBenutzerGeaendert()) {
				AVCommonSzenario avCommSzenario = (AVCommonSzenario)getKunde().getSzenario();
				Anlagestrategie anlagestrategie = avCommSzenario.getAnlagewuensche().getAnlagestrategie();
				// The target mix is chosen by the customer's investment strategy and by the
				// horizon band from getAnlagehorizont.
				Asset asset = avCommSzenario.getVersorgungsluecke().getSollAsset(getKunde().getBerechnungsparameter().getAssetAllocation().getRelevanteAsset(anlagestrategie, getAnlagehorizont()));
				versorgungsWegAktienFonds.setAssetAllocationOhneDataChange(asset.getAnteilAktienfonds());
				versorgungsWegRentenFonds.setAssetAllocationOhneDataChange(asset.getAnteilRentenfonds());
				versorgungsWegImmobilienFonds.setAssetAllocationOhneDataChange(asset.getAnteilOffeneImmobilienfonds());
				versorgungsWegKlassischeLebensversicherung.setAssetAllocationOhneDataChange(asset.getAnteilLebensversicherung());
			}
			// The yearly saving of each product is the total times its share. Example: 2,400 with
			// a share of 0.25 gives 600. If the shares do not add up to 1, the savings do not add
			// up to the total either.
			versorgungsWegAktienFonds.setSparleistungAktuellesJahrOhneDataChange(beitrag * versorgungsWegAktienFonds.getAssetAllocation());
			versorgungsWegRentenFonds.setSparleistungAktuellesJahrOhneDataChange(beitrag * versorgungsWegRentenFonds.getAssetAllocation());
			versorgungsWegImmobilienFonds.setSparleistungAktuellesJahrOhneDataChange(beitrag * versorgungsWegImmobilienFonds.getAssetAllocation());
			versorgungsWegKlassischeLebensversicherung.setSparleistungAktuellesJahrOhneDataChange(beitrag * versorgungsWegKlassischeLebensversicherung.getAssetAllocation());
		}
	}
}
