/*
 * Holds one scenario as a set of part objects created in initSzenario, some from class types named
 * in the application definition, plus the customer the scenario belongs to. addEvents forwards
 * each part's change notification into the scenario's own DataChangedEvent, and removeEvents
 * undoes it. initKunde hands the customer to every part and applies presets. A second BAVAGDaten
 * for Vip1 exists only while the customer is married. initKundePA creates, rewires or drops it;
 * that method runs from initKunde, on every customer change, and whenever getBAVAGDatenPA finds
 * the object out of step. The public properties wrap the get/set methods for XML serialization.
 */
using System;
using Common_Base.Delegates;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using Common_Core.Model.SzenarioDaten.Serializer;
using Common_Core.Model.SzenarioDaten.Tariffinder;
using EvraRia.Util;
using System.Xml.Serialization;

namespace Common_Core.Model.SzenarioDaten
{
	[Serializable()]
	public class Szenario : ISzenario
	{
		 /// <summary>
		 /// Initialized when the object is constructed, so a new scenario starts dated today. A
		 /// loaded value replaces it through the BeratungsDatum property.
		 /// </summary>
		 private DateTimeJN beratungsDatum = DateTimeJN.today();
		
		private string szenarioGUID;
		
		private Anlagewuensche anlagewuensche;
		private Versorgungsluecke versorgungsluecke;
		private Rentenbedarf rentenbedarf;
		private Beratungsprotokoll beratungsprotokoll;
		private AuswertungTabellenData auswertungTabellenData;
		private Tabellen tabellen;
		private SteuerErsparnis steuerErsparnis;
		private Wiederanlage wiederanlage;
		private BAVAGDaten bavAGDaten;
		private BAVAGDaten bavAGDatenPA;
		
		private Produktvergleichsauswahl produktauswahl;
		
		private TariffinderTarife tariffinderTarife;
		
		/// <summary>
		/// Stays -1 until a navigation index is set; it is stored and serialized but not
		/// interpreted here.
		/// </summary>
		private int maxValidNavigationIndex = -1;

		private Kunde kunde;
		/// <summary>
		/// Decides whether addEvents and removeEvents also register with, or deregister from, the
		/// custom settings in UserConfigManager. Keep it unchanged between the two calls so the
		/// pair stays balanced.
		/// </summary>
		private bool registerCustomSettings = true;

		/// <summary>
		/// Calls the virtual initSzenario, so a subclass override runs before the subclass's own
		/// constructor body.
		/// </summary>
		public Szenario()
		{
			initSzenario();
		}
		
		public String getSzenarioGuid()
		{
			return szenarioGUID;
		}
		
		public void setSzenarioGuid(String value)
		{
			szenarioGUID = value;
		}
		
		public Kunde getKunde()
		{
			return kunde;
		}
		
		/// <summary>
		/// Removing the handler before adding it keeps repeated calls with the same customer from
		/// stacking handlers, because delegates over the same method and target compare equal. A
		/// previously set customer is not detached here; removeKunde does that.
		/// </summary>
		public void setKunde(Kunde kunde)
		{
			this.kunde = kunde;
			
			if (getKunde() != null)
			{
				getKunde().deregisterDataChangedEvent(new DataChanged(Kunde_DataChangedEvent));
				getKunde().registerDataChangedEvent(new DataChanged(Kunde_DataChangedEvent));
			}
		}
		
		public void removeKunde()
		{
			if (getKunde() != null)
			{
				getKunde().deregisterDataChangedEvent(new DataChanged(Kunde_DataChangedEvent));				
			}
		}
		
		/// <summary>
		/// Three parts are built from class references in the application definition, so their
		/// concrete type comes from configuration; the rest use fixed types. bavAGDatenPA and
		/// produktauswahl are not created here. The inflation from getVoreinstellungenNeuKunden is
		/// applied through setDefaultsSzenarioVI and then set once more directly.
		/// </summary>
		protected virtual void initSzenario()
		{
			anlagewuensche = (Anlagewuensche)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getAnlagewuensche());
			versorgungsluecke = (Versorgungsluecke)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getVersorgungsluecke());
			rentenbedarf = new Rentenbedarf();        
			beratungsprotokoll = (Beratungsprotokoll)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getBeratungsprotokolldata());
			auswertungTabellenData = new AuswertungTabellenData();
			steuerErsparnis = new SteuerErsparnis();
			wiederanlage = new Wiederanlage();
			bavAGDaten = new BAVAGDaten(VIPA.Vip0);			
			tariffinderTarife = new TariffinderTarife();
			tabellen = new Tabellen();

			setDefaultsSzenarioVI();
			rentenbedarf.setInflation(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation());
		}
		
		/// <summary>
		/// Drops every part except produktauswahl, and leaves the customer in place. Call
		/// removeEvents first, because addEvents and removeEvents dereference these fields and
		/// would throw afterwards.
		/// </summary>
		public virtual void deinitSzenario()
		{ 
			anlagewuensche = null;
			versorgungsluecke = null;
			rentenbedarf = null;
			beratungsprotokoll = null;
			auswertungTabellenData = null;
			steuerErsparnis = null;
			wiederanlage = null;
			bavAGDaten = null;
			tariffinderTarife = null;
			tabellen = null;
			bavAGDatenPA = null;
		}
		
		/// <summary>
		/// bavAGDatenPA is not wired here; initKundePA and setBAVAGDatenPA register it when they
		/// set it.
		/// </summary>
		public virtual void addEvents()
		{
			anlagewuensche.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			rentenbedarf.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			beratungsprotokoll.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			versorgungsluecke.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			auswertungTabellenData.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			steuerErsparnis.registerDataChangedEvent(new DataChanged(doDataChangedEvent));			
			wiederanlage.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			bavAGDaten.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			tabellen.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			tariffinderTarife.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			
			if (isRegisterCustomSettings())
			{
				UserConfigManager.getInstance().getCustomSettings().registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			}
		}
		
		public virtual void removeEvents()
		{
			anlagewuensche.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			rentenbedarf.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			beratungsprotokoll.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			versorgungsluecke.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			auswertungTabellenData.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			steuerErsparnis.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));			
			wiederanlage.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			bavAGDaten.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			tabellen.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));						
			tariffinderTarife.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			
			if (isRegisterCustomSettings())
			{
				UserConfigManager.getInstance().getCustomSettings().deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			}
		}
		
		/// <summary>
		/// Requires a customer, since every step dereferences getKunde().
		/// </summary>
		public virtual void initKunde()
		{
			anlagewuensche.setKunde(getKunde());
			versorgungsluecke.setKunde(getKunde());
			rentenbedarf.setKunde(getKunde());
			beratungsprotokoll.setKunde(getKunde());
			auswertungTabellenData.setKunde(getKunde());
			steuerErsparnis.setKunde(getKunde());			
			wiederanlage.setKunde(getKunde());
			bavAGDaten.setKunde(getKunde());
			tariffinderTarife.setKunde(getKunde());
			tabellen.setKunde(getKunde());

			// Lohnsteuerklasse voreinstellen für verheiratete Kunden
			if (getKunde().getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.k)
			{
				if (getKunde().isVerheiratet())
				{
					getKunde().setDefaultLohnsteuerklasse();
				}
			}
			
			// Rendite-Vereinstellungen uebernehmen
            if (ConfigManager.getInstance().getApplicationSettings().getIsVoreinstellungenAllgemein())
			{
				// The customer's own handler is detached while clones of the getRenditen() presets
				// are installed, so these two assignments do not go through it. It is reattached
				// right after.
				getKunde().getBerechnungsparameter().deregisterDataChangedEvent(new DataChanged(getKunde().doDataChangedEvent));
				
				getKunde().getBerechnungsparameter().setKapitalprodukteParameter((Basisdaten.KapitalprodukteParameter) UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getRenditen().getKapitalprodukteParameter().Clone());
				getKunde().getBerechnungsparameter().setRentenprodukteParameter((Basisdaten.RentenprodukteParameter) UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getRenditen().getRentenprodukteParameter().Clone());
				
				getKunde().getBerechnungsparameter().registerDataChangedEvent(new DataChanged(getKunde().doDataChangedEvent));
			}
			
			// Runs last so bavAGDatenPA matches the customer's isVerheiratet() state.
			initKundePA();
		}

		/// <summary>
		/// If the customer is married, the Vip1 object is created once and registered only on
		/// creation, and the customer is passed to it on every call. If not, the customer's Vip1
		/// Versorgungswege are removed and the object is detached and dropped, so getBAVAGDatenPA
		/// returns null.
		/// </summary>
		protected virtual void initKundePA()
		{
			if (getKunde().isVerheiratet())
			{
				if (bavAGDatenPA == null)
				{
					bavAGDatenPA = new BAVAGDaten(VIPA.Vip1);
					bavAGDatenPA.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
				}
				
				bavAGDatenPA.setKunde(getKunde());
			}
			else
			{
				getKunde().getVersorgungssituation().removeVersorgungswegeVIPA(VIPA.Vip1);
				
				if (bavAGDatenPA != null)
				{
					bavAGDatenPA.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
					bavAGDatenPA = null;
				}
			}
		}
		
		protected void setDefaultsSzenarioVI()
		{
			getRentenbedarf().setInflation(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation());
		}
		
		public void setRegisterCustomSettings(bool value)
		{
			registerCustomSettings = value;
		}
		
		public bool isRegisterCustomSettings()
		{
			return registerCustomSettings;
		}
		
		/// <summary>
		/// Not stored; reads the application-wide date on each call.
		/// </summary>
		public DateTimeJN getDatumDatenStand()
		{
			return AppContextProvider.DatumDatenStand;
		}
		
		public Anlagewuensche getAnlagewuensche()
		{
			return anlagewuensche;
		}
		
		/// <summary>
		/// Among the part setters, only this one raises the scenario's change event. Assigning the
		/// Anlagewuensche property, also while loading, therefore notifies listeners.
		/// </summary>
		public void setAnlagewuensche(Anlagewuensche value)
		{
			anlagewuensche = value;
			
			doDataChangedEvent();
		}

		/// <summary>
		/// All five BAV-related Rententyp values from BAVAGDaten's default list map to
		/// getBetrieblichAlterversorgung. Any type not listed yields Eignung.Nein.
		/// </summary>
		public virtual Eignung getEignungProdukt(Rententyp rententyp)
		{
			switch (rententyp)
			{
				case Rententyp.BasisRente: return getAnlagewuensche().getBasisrente();
				case Rententyp.BAV: 
				case Rententyp.UnterstützungskasseBAV:					
				case Rententyp.BAVStreicheln:					
				case Rententyp.PensionskasseBAV:					
				case Rententyp.UnterstützungskasseBAVStreicheln:					
					return getAnlagewuensche().getBetrieblichAlterversorgung();
				case Rententyp.PrivateVorsorge: return getAnlagewuensche().getPrivateVersorgung();
				case Rententyp.RIESTER: return getAnlagewuensche().getRiesterRente();
				default: return Eignung.Nein;
			}
		}
		
		public Versorgungsluecke getVersorgungsluecke()
		{
			return versorgungsluecke;
		}
		
		public void setVersorgungsluecke(Versorgungsluecke value)
		{
			versorgungsluecke = value;
		}
		
		public Rentenbedarf getRentenbedarf()
		{
			return rentenbedarf;
		}
		
		public void setRentenbedarf(Rentenbedarf value)
		{
			rentenbedarf = value;
		}
		
		public Beratungsprotokoll getBeratungsprotokoll()
		{
			return beratungsprotokoll;
		}
		
		public void setBeratungsprotokoll(Beratungsprotokoll value)
		{
			beratungsprotokoll = value;
		}

		public SteuerErsparnis getSteuerErsparnis()
		{
			return steuerErsparnis;
		}
		
		public void setSteuerErsparnis(SteuerErsparnis value)
		{
			steuerErsparnis = value;
		}
		
		public Wiederanlage getWiederanlage()
		{
			return wiederanlage;
		}
		
		public void setWiederanlage(Wiederanlage value)
		{
			wiederanlage = value;
		}
		
		public BAVAGDaten getBAVAGDaten()
		{
			return bavAGDaten;
		}
		
		public void setBAVAGDaten(BAVAGDaten value)
		{
			bavAGDaten = value;
		}
		
		/// <summary>
		/// Example: the customer is married and bavAGDatenPA is null, so initKundePA creates a Vip1
		/// object and it is returned. If the customer is no longer married and an object exists, it
		/// is dropped and null is returned. Without a customer, the stored value is returned
		/// unchanged. Reading the BAVAGDatenPA property goes through this check too.
		/// </summary>
		public BAVAGDaten getBAVAGDatenPA()
		{
			// Falls VIPA wegfällt oder hinzukommt, wird bavAGDatenPA ggf. korrigiert
			if (getKunde() != null)
			{
				if ((bavAGDatenPA == null && getKunde().isVerheiratet()) ||
				    (bavAGDatenPA != null && !getKunde().isVerheiratet()))
				{
					initKundePA();
				}
			}
			
			return bavAGDatenPA;
		}
		
		/// <summary>
		/// Registers the scenario's forwarder on the incoming object, since addEvents never wires
		/// bavAGDatenPA. A null is stored without registration.
		/// </summary>
		public void setBAVAGDatenPA(BAVAGDaten value)
		{
			bavAGDatenPA = value;
		
			if (bavAGDatenPA != null)
			{
				bavAGDatenPA.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			}
		}
		
		/// <summary>
		/// Vip0 selects the main object; every other VIPA value selects bavAGDatenPA, which may be
		/// null.
		/// </summary>
		public BAVAGDaten getBAVAGDaten(VIPA vipa)
		{
			if (vipa == VIPA.Vip0)
			{
				return getBAVAGDaten();
			}
			
			return getBAVAGDatenPA();
		}
		
		public AuswertungTabellenData getAuswertungTabellenData()
		{
			return auswertungTabellenData;
		}
		
		public void setAuswertungTabellenData(AuswertungTabellenData value)
		{
			auswertungTabellenData = value;
		}
		
		public Tabellen getTabellen()
		{
			return tabellen;
		}
		
		public TariffinderTarife getTariffinderTarife()
		{
			return tariffinderTarife;
		}
		
		public void setTariffinderTarife(TariffinderTarife value)
		{
			tariffinderTarife = value;
		}
		
		/// <summary>
		/// Each customer change re-runs initKundePA, so a change of marital status creates or drops
		/// bavAGDatenPA.
		/// </summary>
		public virtual void Kunde_DataChangedEvent()
		{
			initKundePA();
		}

		/// <summary>
		/// The three parts that initSzenario creates from configured class references are the ones
		/// serialized through DerivedClassSerializer.
		/// </summary>
		[XmlElement(Type = typeof(DerivedClassSerializer<Anlagewuensche>))]
		public Anlagewuensche Anlagewuensche
		{
			get { return getAnlagewuensche(); }
			set { setAnlagewuensche(value); }
		}

		[XmlElement(Type = typeof(DerivedClassSerializer<Versorgungsluecke>))]
		public Versorgungsluecke Versorgungsluecke
		{
			get { return getVersorgungsluecke(); }
			set { setVersorgungsluecke(value); }
		}
		
		public Rentenbedarf Rentenbedarf
		{
			get { return getRentenbedarf(); }
			set { setRentenbedarf(value); }
		}

		[XmlElement(Type = typeof(DerivedClassSerializer<Beratungsprotokoll>))]
		public Beratungsprotokoll Beratungsprotokoll
		{
			get { return getBeratungsprotokoll(); }
			set { setBeratungsprotokoll(value); }
		}
		
		public SteuerErsparnis SteuerErsparnis
		{
			get { return getSteuerErsparnis(); }
			set { setSteuerErsparnis(value); }
		}
		
		public Wiederanlage Wiederanlage
		{
			get { return getWiederanlage(); }
			set { setWiederanlage(value); }
		}
		
		public TariffinderTarife TariffinderTarife
		{
			get { return getTariffinderTarife(); }
			set { setTariffinderTarife(value); }
		}
		
		public DateTimeJN BeratungsDatum
		{
			get { return getBeratungsDatum(); }
			set { setBeratungsDatum(value); }
		}
		
		public String SzenarioGUID
		{
			get { return getSzenarioGuid(); }
			set { setSzenarioGuid(value); }
		}
		
		public BAVAGDaten BAVAGDaten
		{
			get { return getBAVAGDaten(); }
			set { setBAVAGDaten(value); }
		}
		public BAVAGDaten BAVAGDatenPA
		{
			get { return getBAVAGDatenPA(); }
			set { setBAVAGDatenPA(value); }
		}

		public DateTimeJN getBeratungsDatum()
		{
			return beratungsDatum;
		}

		public void setBeratungsDatum(DateTimeJN value)
		{
			this.beratungsDatum = value;
		}
		
		/// <summary>
		/// Both paths need a customer, which receives the scenario's GUID to build them.
		/// </summary>
		public string getSzenarioDatenPath()
		{
			return getKunde().getSzenarioPath(getSzenarioGuid()); 
		}
		
		public string getSzenarioDatenFilePath()
		{
			return getKunde().getSzenarioFilePath(getSzenarioGuid());
		}
		
		public int getMaxValidNavigationIndex()
		{
			return maxValidNavigationIndex;
		}
		
		public void setMaxValidNavigationIndex(int value)
		{
			maxValidNavigationIndex = value;
		}
		
		public int MaxValidNavigationIndex
		{
			get { return getMaxValidNavigationIndex(); }
			set { setMaxValidNavigationIndex(value); }
		}
		
		/// <summary>
		/// A stored value is ignored on load; the property always reports AppContextProvider's
		/// current date.
		/// </summary>
		public DateTimeJN DatumDatenStand
		{
			// read only - dummy Setter für XML
			get { return AppContextProvider.DatumDatenStand; }
			set { }
		}
		
		public Produktvergleichsauswahl getProduktauswahl()
		{
			return produktauswahl;
		}
		
		public void setProduktauswahl(Produktvergleichsauswahl value)
		{
			produktauswahl = value;
		}
		public Produktvergleichsauswahl Produktauswahl
		{
			get { return getProduktauswahl(); }
			set { setProduktauswahl(value); }
		}
		
		/// <summary>
		/// Empty hook that subclasses can override to check data after loading.
		/// </summary>
		public virtual void validateAfterLoadSavedData()
		{
		}

		#region DataChangedEvent

		/// <summary>
		/// NonSerialized on the backing field keeps subscribers out of the binary-serialized
		/// scenario.
		/// </summary>
		[field: NonSerialized]
		public event DataChanged DataChangedEvent;

		/// <summary>
		/// Does nothing when no handler is registered.
		/// </summary>
		protected void doDataChangedEvent()
		{
			if (DataChangedEvent != null)
			{
				DataChangedEvent();
			}
		}

		public bool isDataChangedEventNULL
		{
			get { return DataChangedEvent == null; }
		}
		/// <summary>
		/// Registering the same delegate twice makes it run twice; deregistering one that was never
		/// added does nothing.
		/// </summary>
		public void registerDataChangedEvent(DataChanged dataChanged)
		{
			DataChangedEvent += dataChanged;
		}
		
		public void deregisterDataChangedEvent(DataChanged dataChanged)
		{
			DataChangedEvent -= dataChanged;
		}
		#endregion
	}
}
