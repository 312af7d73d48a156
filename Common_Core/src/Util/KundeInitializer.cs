/*
 * Prepares a Kunde with defaults. Both init overloads set the current program module, take the
 * Bundesland from the new-customer presets held by the UserConfigManager singleton, and wire the
 * Versorgungssituation back to the customer. Scenario and calculation parameters are set up only
 * by the separate initSzenario and initBerechnungsparameter methods, which neither init overload
 * calls, so a caller that needs them must invoke them itself. initBerechnungsparameter copies each
 * preset object with Clone, so later edits on the customer leave the shared presets unchanged.
 */
using System;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using Common_Core.UserConfig;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_Base.Config.Util;
using Common_Base.Application;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
/// <summary>
/// Utility Klasse um einen Kunden zu initialisieren.
/// </summary>
namespace Common_Core.Util
{
	public class KundeInitializer
	{
		/// <summary>
		/// Takes the default module from the application definition that ApplicationDefinitionUtil
		/// loads for the given config path; the remaining steps match the ProgrammModul overload.
		/// </summary>
		public static void init(Kunde kunde, String applicationConfPath)
		{
			VoreinstellungenNeuKunden voreinstellungenNeuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
			kunde.setAktuellesProgramm(ApplicationDefinitionUtil.getInstance(applicationConfPath, false).getDefaultModul());

			kunde.setBundesland(voreinstellungenNeuKunden.getAllgemeineDaten().getBundesland());
			initVersorgungssituation(kunde);
		}

		/// <summary>
		/// Uses the passed module as is instead of looking up a default.
		/// </summary>
		public static void init(Kunde kunde, ProgrammModul programmModul)
		{
			VoreinstellungenNeuKunden voreinstellungenNeuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
			kunde.setAktuellesProgramm(programmModul);

			kunde.setBundesland(voreinstellungenNeuKunden.getAllgemeineDaten().getBundesland());
			initVersorgungssituation(kunde);
		}

		/// <summary>
		/// Initialisiert das Szenario mit dem Default-Wert aus der Konfiguration.
		/// </summary>
		/// <param name="kunde">der zu verwendende Kunde</param>
		public static void initSzenario(Kunde kunde)
		{
			// Unlike init(Kunde, String), the default module here comes from the ConfigManager
			// singleton's application definition; the configured scenario class is instantiated
			// through ClassReference and must implement ISzenario, or the cast throws.
			ClassReference szenarioClass = ConfigManager.getInstance().getApplicationDefinition().getDefaultModul().getSzenarioKlasse();
			ISzenario szenario = (ISzenario)ClassReference.instantiate(szenarioClass);
			initSzenario(kunde, szenario);
		}

		/// <summary>
		/// Initialisiert das Szenario mit dem angegebenen Wert.
		/// </summary>
		/// <param name="kunde">der zu verwendende Kunde</param>
		/// <param name="szenario">das zu initialisierende Szenario</param>
		public static void initSzenario(Kunde kunde, ISzenario szenario)
		{
			// Records the runtime class name of the given scenario, so the SzenarioInformationen
			// created below names its concrete type.
			ClassReference classReference = new ClassReference();
			classReference.setClassName(ObjectUtilsJN.getClassName(szenario));

			kunde.setSzenario(szenario);
			kunde.setSzenarioInformationen(new SzenarioInformationen("-1IstEinGuterName", classReference));
			// Must run after setSzenarioInformationen: it copies the GUID reported by the new
			// SzenarioInformationen into the scenario, so both carry the same value.
			kunde.getSzenario().setSzenarioGuid(kunde.getSzenarioInformationen().getSzenarioGUID());
		}
		/// <summary>
		/// Initialisiert die Berechnungsparameter mit dem Default-Wert aus der Konfiguration.
		/// </summary>
		/// <param name="kunde">der zu verwendende Kunde</param>
		public static void initBerechnungsparameter(Kunde kunde)
		{
			VoreinstellungenNeuKunden voreinstellungenNeuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
			// Gives the parameters a back-reference to the customer and registers the customer's
			// doDataChangedEvent as their data-changed callback.
			kunde.getBerechnungsparameter().setKunde(kunde);
			kunde.getBerechnungsparameter().registerDataChangedEvent(kunde.doDataChangedEvent);
			// Clonen, sonst Pointer auf die Voreinstellungen !!!!
			kunde.getBerechnungsparameter().setRentenprodukteParameter((RentenprodukteParameter)(voreinstellungenNeuKunden.getRenditen().getRentenprodukteParameter()).Clone());
			kunde.getBerechnungsparameter().setKapitalprodukteParameter((KapitalprodukteParameter)(voreinstellungenNeuKunden.getRenditen().getKapitalprodukteParameter()).Clone());
			kunde.getBerechnungsparameter().setAssetAllocation((Common_Core.Model.Basisdaten.AssetAllocations.AssetAllocation)(voreinstellungenNeuKunden.getAssetAllocation()).Clone());
			kunde.getBerechnungsparameter().setRenditen((Renditen)(voreinstellungenNeuKunden.getRenditen()).Clone());
			kunde.getBerechnungsparameter().setWohnRiester((WohnRiesterParameter)(voreinstellungenNeuKunden.getWohnRiester()).Clone());
			kunde.getBerechnungsparameter().setNettoaufwand((NettoaufwandParameter)(voreinstellungenNeuKunden.getNettoaufwand()).Clone());
		}

		public static void initVersorgungssituation(Kunde kunde)
		{
			kunde.getVersorgungssituation().setKunde(kunde);
			kunde.getVersorgungssituation().registerDataChangedEvent(kunde.doDataChangedEvent);
		}



	}
}
