/*
 * Groups one person's six income items (gross salary, self-employment, mini job, interest, further
 * income, current rent) together with a known net salary and a net-salary flag. Every item setter
 * moves this object's doDataChangedEvent handler from the old item to the new one and gives the
 * new item this object's Kunde, so an item's own change events also reach listeners of this
 * object. init must run before the monthly setters, resetEinkuenfte or getEinnahme, since they
 * read the item fields, which start as null. Turning detailed income entry off resets the items to
 * zero amounts and the configured default salary increase.
 */
using System;
using Common_Core.Basisklassen;

using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Base.Delegates;
using Common_Core.Model.Basisdaten;
using Common_Core.UserConfig;

namespace Common_Core.Model.Personendaten{

	[Serializable]
	public class Einnahmen : AbstractBaseObject, IEinnahmen, ICloneable
	{
		/// <summary>
		/// Detailed-entry flag; switching it from true to false triggers resetEinkuenfte.
		/// </summary>
		private  bool istEinkommenDetailiert;
    
		private  Einnahme bruttogehalt;

		private  Einnahme einnahmenSelbstaendigeTaetigkeit;

		private  Einnahme miniJobGehalt;

		private  Einnahme zinseinnahmen;

		private  Einnahme weitereEinnahmen;

		private  Einnahme heutigeMieteinnahmen;

		/// <summary>
		/// Known net salary; stored and reported but not used in any calculation here.
		/// </summary>
		private  decimal nettolohnBekannt;

		private  bool vorgabeNettolohn;
    
		
		public Einnahmen() : base() {
		}
		
		/// <summary>
		/// Initialisiert eine neue Instanz von <code>Einnahmen</code> mit
		/// Defaultwerten gefuellt.
		/// </summary>
		public void init() {
			// Each set call below also registers this object as listener on the new item.
			this.setBruttogehalt(new Einnahme(new decimal(1)));
			
			this.setMiniJobGehalt(new Einnahme(new decimal(0)));
			
			this.setEinnahmenSelbstaendigeTaetigkeit(new Einnahme(new decimal(0)));
			
			this.setHeutigeMieteinnahmen(new Einnahme(new decimal(1)));
			this.setWeitereEinnahmen(new Einnahme(new decimal(1)));
			this.setZinseinnahmen(new Einnahme(new decimal(0)));
		}

		/**
		 * Resetet die Einkuenfte.
		 */
		public void resetEinkuenfte(){
            // The salary increase default comes from the user's presets for new customers, not
            // from the current values.
            AllgemeineDaten allgDaten = UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten();
			
			// Gross salary gets the full reset: configured increase, zero amount and costs, 12
			// salaries.
			this.bruttogehalt.setGehaltssteigerung(allgDaten.getGehaltsSteigerung());
			this.bruttogehalt.setBetragswert(0);
			this.bruttogehalt.setWerbungskosten(0);
			this.bruttogehalt.setAnzahlMonatsGehaelter(12);
			
			this.miniJobGehalt.setBetragswert(0);
			this.miniJobGehalt.setAnzahlMonatsGehaelter(12);
			
			// Self-employment, interest and rent only have their amount zeroed; their other fields
			// keep their values.
			this.einnahmenSelbstaendigeTaetigkeit.setBetragswert(0);
			
			this.weitereEinnahmen.setBetragswert(0);
			this.weitereEinnahmen.setAnzahlMonatsGehaelter(12);
			
			// Restores the same taxable share of 1 that init gives further income.
			this.weitereEinnahmen.setSteuerpflichtigerAnteil(1);
			
			this.zinseinnahmen.setBetragswert(0);
			
			this.heutigeMieteinnahmen.setBetragswert(0);
		}
	
		protected override void cleanUp() {
		}

		/// <summary>
		/// Stores the annual figure, not the monthly one: gehalt 450 and count 12 give betragswert
		/// 5400.
		/// </summary>
		public void setMiniJobMonatsGehalt(decimal gehalt,
				decimal anzahlMonatsGehaelter) {
			decimal oldBetragswert = this.miniJobGehalt.getBetragswert();
			decimal oldAnzahl = this.miniJobGehalt.getAnzahlMonatsGehaelter();
			// The item setters raise their own events, which reach this object through the
			// registered handler.
			this.miniJobGehalt.setBetragswert(gehalt * anzahlMonatsGehaelter);
			this.miniJobGehalt
					.setAnzahlMonatsGehaelter(anzahlMonatsGehaelter);
			
			// An extra parameterless event follows only if the amount or the count actually
			// differs from before.
			if (oldAnzahl != this.miniJobGehalt.getAnzahlMonatsGehaelter()
					|| oldBetragswert != this.miniJobGehalt.getBetragswert()) {
				this.doDataChangedEvent();
			}
		}

		/// <summary>
		/// Same pattern as the mini job: betragswert = gehalt x anzahlMonatsGehaelter, with an
		/// event only on a real change.
		/// </summary>
		public void setWeitereMonatsEinkuenfte(decimal gehalt,
				decimal anzahlMonatsGehaelter) {
			decimal oldBetragswert = this.weitereEinnahmen.getBetragswert();
			decimal oldAnzahl = this.weitereEinnahmen
					.getAnzahlMonatsGehaelter();
			this.weitereEinnahmen.setBetragswert(gehalt * anzahlMonatsGehaelter);
			this.weitereEinnahmen.setAnzahlMonatsGehaelter(anzahlMonatsGehaelter);
		
			if (oldAnzahl != this.weitereEinnahmen.getAnzahlMonatsGehaelter()
					|| oldBetragswert != this.weitereEinnahmen
							.getBetragswert()) {
				this.doDataChangedEvent();
			}
		}

		/// <summary>
		/// Setzt das Bruttomonatsgehalt inkl. Anzahl Monatsgehaelter.
		/// 
		/// @param gehalt
		/// @param anzahlMonatsGehaelter
		/// </summary>
		public void setBruttoMonatsGehalt(decimal gehalt,
				decimal anzahlMonatsGehaelter) {
			// Old values are read through the getter, which returns the same bruttogehalt field.
			decimal oldBetragswert = this.getBruttogehalt().getBetragswert();
			decimal oldAnzahl = this.getBruttogehalt()
					.getAnzahlMonatsGehaelter();
			this.bruttogehalt.setBetragswert(gehalt * anzahlMonatsGehaelter);
			this.bruttogehalt
					.setAnzahlMonatsGehaelter(anzahlMonatsGehaelter);
			
			if (oldAnzahl != this.bruttogehalt
					.getAnzahlMonatsGehaelter()
					|| oldBetragswert != this.bruttogehalt
							.getBetragswert()) {
				this.doDataChangedEvent();
			}
		}

		public void setEinkommenDetailliert(bool value) {
			bool old = istEinkommenDetailiert;
			istEinkommenDetailiert = value;
			
			// Resets only on a true-to-false change; setting false while already false leaves the
			// amounts untouched.
			if (this.istEinkommenDetailiert != old && !value) {
				this.resetEinkuenfte();
			}
			this.doDataChangedEvent(old, istEinkommenDetailiert);
		}
	
		public bool isEinkommenDetailliert() {
			return istEinkommenDetailiert;
		}

		public IEinnahme getBruttogehalt() {
			return bruttogehalt;
		}

		/// <summary>
		/// A fresh DataChanged delegate for the same method on this instance compares equal to the
		/// one registered earlier under .NET delegate equality.
		/// </summary>
		public void setBruttogehalt(IEinnahme value) {
			if (this.bruttogehalt != null) { //NOPMD --> Vorsicht bei der entschlackung!
				this.bruttogehalt
						.deregisterDataChangedEvent(new DataChanged(
								doDataChangedEvent));
				this.bruttogehalt = null;
			}
			
			// Throws InvalidCastException for an IEinnahme that is not an Einnahme, and a null
			// value fails at setKunde.
			this.bruttogehalt = (Einnahme) value;
			// The item takes this object's current Kunde; a later change of Kunde here is not
			// passed on by this setter.
			this.bruttogehalt.setKunde(this.getKunde());
			this.bruttogehalt
					.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
		}

		public IEinnahme getEinnahmenSelbstaendigeTaetigkeit() {
			return einnahmenSelbstaendigeTaetigkeit;
		}

		public void setEinnahmenSelbstaendigeTaetigkeit(
				IEinnahme value) {
			if (this.einnahmenSelbstaendigeTaetigkeit != null) {
				this.einnahmenSelbstaendigeTaetigkeit
						.deregisterDataChangedEvent(new DataChanged(
								doDataChangedEvent));
				this.einnahmenSelbstaendigeTaetigkeit = null;
			}
			this.einnahmenSelbstaendigeTaetigkeit = (Einnahme) value;
			this.einnahmenSelbstaendigeTaetigkeit.setKunde(this.getKunde());
			this.einnahmenSelbstaendigeTaetigkeit
					.registerDataChangedEvent(new DataChanged(
							doDataChangedEvent));
		}

		public IEinnahme getMiniJobGehalt() {
			return miniJobGehalt;
		}

		public void setMiniJobGehalt(IEinnahme value) {
			if (this.miniJobGehalt != null) {
				this.miniJobGehalt
						.deregisterDataChangedEvent(new DataChanged(
								doDataChangedEvent));
				this.miniJobGehalt = null;
			}
			this.miniJobGehalt = (Einnahme) value;
			this.miniJobGehalt.setKunde(this.getKunde());
			this.miniJobGehalt
					.registerDataChangedEvent(new DataChanged(
							doDataChangedEvent));
		}

		public IEinnahme getZinseinnahmen() {
			return zinseinnahmen;
		}

		public void setZinseinnahmen(IEinnahme value) {
			if (this.zinseinnahmen != null) {
				this.zinseinnahmen
						.deregisterDataChangedEvent(new DataChanged(
								doDataChangedEvent));
				this.zinseinnahmen = null;
			}
			this.zinseinnahmen = (Einnahme) value;
			this.zinseinnahmen.setKunde(this.getKunde());
			this.zinseinnahmen
					.registerDataChangedEvent(new DataChanged(
							doDataChangedEvent));
		}

		public IEinnahme getWeitereEinnahmen() {
			return weitereEinnahmen;
		}

		public void setWeitereEinnahmen(IEinnahme value) {
			if (this.weitereEinnahmen != null) {
				this.weitereEinnahmen
						.deregisterDataChangedEvent(new DataChanged(
								doDataChangedEvent));
				this.weitereEinnahmen = null;
			}
			this.weitereEinnahmen = (Einnahme) value;
			this.weitereEinnahmen.setKunde(this.getKunde());
			this.weitereEinnahmen
					.registerDataChangedEvent(new DataChanged(
							doDataChangedEvent));
		}

		public IEinnahme getHeutigeMieteinnahmen() {
			return heutigeMieteinnahmen;
		}

		public void setHeutigeMieteinnahmen(IEinnahme value) {
			if (this.heutigeMieteinnahmen != null) {
				this.heutigeMieteinnahmen
						.deregisterDataChangedEvent(new DataChanged(
								doDataChangedEvent));
				this.heutigeMieteinnahmen = null;
			}
			this.heutigeMieteinnahmen = (Einnahme) value;
			this.heutigeMieteinnahmen.setKunde(this.getKunde());
			this.heutigeMieteinnahmen
					.registerDataChangedEvent(new DataChanged(
							doDataChangedEvent));
		}

		public void setNettolohnBekannt(decimal value) {
			decimal old = nettolohnBekannt;
			nettolohnBekannt = value;
			
			this.doDataChangedEvent(old, nettolohnBekannt);
		}
	
		public decimal getNettolohnBekannt() {
			return nettolohnBekannt;
		}

		public void setVorgabeNettolohn(bool value) {
			bool old = this.vorgabeNettolohn;
			this.vorgabeNettolohn = value;
			this.doDataChangedEvent(old, this.vorgabeNettolohn);
		}
	
		public bool isVorgabeNettolohn() {
			return vorgabeNettolohn;
		}
		
		
		
		public object Clone() {
			
			// The new instance starts with the flag false; copying it never triggers
			// resetEinkuenfte, which matters because the clone has no items yet.
			Einnahmen clone = new Einnahmen();
			clone.setEinkommenDetailliert(this.isEinkommenDetailliert());
			// Each item is shallow-cloned and passed through its setter, so the clone listens to
			// its own copies and not to the originals.
			clone.setBruttogehalt((Einnahme) this.getBruttogehalt().Clone());
			clone.setEinnahmenSelbstaendigeTaetigkeit((IEinnahme) this
					.getEinnahmenSelbstaendigeTaetigkeit().Clone());
			clone.setMiniJobGehalt((Einnahme) this.getMiniJobGehalt().Clone());
			clone.setZinseinnahmen((Einnahme) this.getZinseinnahmen().Clone());
			clone.setWeitereEinnahmen((Einnahme) this.getWeitereEinnahmen()
					.Clone());
			clone.setHeutigeMieteinnahmen((Einnahme) this.getHeutigeMieteinnahmen()
					.Clone());
			clone.setNettolohnBekannt(this.getNettolohnBekannt());
			clone.setVorgabeNettolohn(this.isVorgabeNettolohn());
			return clone;
		}
		
		public bool IstEinkommenDetailiert {
			get {
				return this.isEinkommenDetailliert();
			}
			set {
				this.setEinkommenDetailliert(value);
			}
		}

		public Einnahme Bruttogehalt {
			get {
				return (Einnahme)this.getBruttogehalt();
			}
			set {
				this.setBruttogehalt(value);
			}
		}	
	
		public Einnahme EinnahmenSelbstaendigeTaetigkeit {
			get {
				return (Einnahme)this.getEinnahmenSelbstaendigeTaetigkeit();
			}
			set {
				this.setEinnahmenSelbstaendigeTaetigkeit(value);
			}
		}
	
		public Einnahme MiniJobGehalt {
			get {
				return (Einnahme)this.getMiniJobGehalt();
			}
			set {
				this.setMiniJobGehalt(value);
			}
		}
	
		public Einnahme Zinseinnahmen {
			get {
				return (Einnahme)this.getZinseinnahmen();
			}
			set {
				this.setZinseinnahmen(value);
			}
		}
	
		public Einnahme WeitereEinnahmen {
			get {
				return (Einnahme)this.getWeitereEinnahmen();
			}
			set {
				this.setWeitereEinnahmen(value);
			}
		}
	
		public Einnahme HeutigeMieteinnahmen {
			get {
				return (Einnahme)this.getHeutigeMieteinnahmen();
			}
			set {
				this.setHeutigeMieteinnahmen(value);
			}
		}	
	
		public decimal NettolohnBekannt {
			get {
				return this.getNettolohnBekannt();
			}
			set {
				this.setNettolohnBekannt(value);
			}
		}	
	
		public bool VorgabeNettolohn {
			get {
				return this.isVorgabeNettolohn();
			}
			set {
				this.setVorgabeNettolohn(value);
			}
		}

		/// <summary>
		/// Returns the live item, so changes made through the result raise events on this object.
		/// </summary>
		public IEinnahme getEinnahme(Einkommensart einkommensart) {
			IEinnahme result = null;
			switch(einkommensart) {
				case Einkommensart.BRUTTOJAHR:
					result = this.getBruttogehalt();
					break;
				case Einkommensart.SELBSTSTAENDIGKEIT:	
					result = this.getEinnahmenSelbstaendigeTaetigkeit();
					break;
				case Einkommensart.ZINSEN:
					result = this.getZinseinnahmen();
					break;
				case Einkommensart.MIETEEINNAHMEN:	
					result = this.getHeutigeMieteinnahmen();
					break;
				case Einkommensart.WEITERE:
					result = this.getWeitereEinnahmen();
					break;
				case Einkommensart.MINIJOB:
					result = this.getMiniJobGehalt();
					break;
				// Any Einkommensart not listed falls back to the gross salary item.
				default:
					result = this.getBruttogehalt();
					break;
			}
			return result;
		}
	}
}
