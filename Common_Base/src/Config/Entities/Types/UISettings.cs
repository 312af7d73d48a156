/*
 * Stores a serializable set of settings values. Most are booleans; the rest are a few ints,
 * strings, System.Drawing Point and Size values and one CustomSettingsVersorgungswege object, each
 * with its default set where the field is declared. Each field can be reached two ways: a
 * Java-style setX/isX/getX method pair and a C# property. Both routes read and write the same
 * private field, so a change made through one shows at once through the other. Only the
 * Versorgungswege accessors do more than store or return a value; they fill an empty text
 * collection on first read. No call order is required beyond the Versorgungswege field holding an
 * object when it is read.
 */
using System;
using System.Drawing;
namespace Common_Base.Config.Entities.Types {

	/// <summary>
	/// [Serializable] lets runtime formatters write and rebuild this object from its instance
	/// fields, private ones included, keyed by field name. The accessor methods and properties play
	/// no part in that form. Renaming or retyping a field therefore changes what such a formatter
	/// writes and expects, even when the matching property keeps its old name. The field types are
	/// primitives, string, Point, Size and CustomSettingsVersorgungswege. The last must itself be
	/// serializable for a formatter honouring this attribute to write an object graph that contains
	/// these settings.
	/// </summary>
	[Serializable]
	public class UISettings {

		/// <summary>
		/// Field initialisers give a newly constructed object its defaults; this one starts true.
		/// Fields declared without an initialiser start as false, 0 or null by the language's
		/// default rules, so the declaration line alone shows which way each value defaults.
		/// Initialisers run only when a constructor runs. An object rebuilt by a formatter that
		/// skips constructors takes its values from the stored data instead.
		/// </summary>
		private bool showKurzinfo = true;
		private bool showGeheiratetVor01012002 = true;
		private bool showMenuItem_Datei = true;
		private bool showMenuItem_KundenExportImport = true;
		private bool showMenuItem_Beraterdaten = true;
		private bool showMenuItem_Erstinformationen = true;
		private bool showMenuItem_Beratungsverzicht = true;
		private bool showMenuItem_Einstellungen = true;
		private bool showMenuItem_AllgemeineEinstellungen = true;
		private bool showMenuItem_VorEinstellungenNeuKunde = true;
		private bool showMenuItem_KundenSpezifischeEinstellungen = true;
		/// <summary>
		/// No initialiser, so this flag starts false, unlike the menu flags around it that start
		/// true. Changing a default here affects newly constructed objects only, not values already
		/// held or stored elsewhere.
		/// </summary>
		private bool showMenuItem_FormulareQuareMex;
		private bool showMenuItem_Extras = true;
		private bool showMenuItem_Formulare;
		private bool showMenuItem_PersonenSachversicherungen;
		private bool showMenuItem_BeratungsverzichtBRINONO;
		private bool showMenuItem_Taschenrechner;
		private bool showMenuItem_Support = true;
		private bool showMenuItem_NewsVorsorgeberatung = true;
		/// <summary>
		/// showMenuItem_FachlicheHotline and showMenuItem_FachlicheHotline2 further down are
		/// separate fields with separate accessors and defaults (true and false). Nothing in this
		/// class keeps them in step.
		/// </summary>
		private bool showMenuItem_FachlicheHotline = true;
		/// <summary>
		/// showMenuItem_Help and showMenuItem_Hilfe on the next line are two independent fields,
		/// both defaulting to true. Setting one through any accessor leaves the other unchanged.
		/// </summary>
		private bool showMenuItem_Help = true;
		private bool showMenuItem_Hilfe = true;
		private bool showMenuItem_OnlineUpdate = true;
		private bool showMenuItem_RiesterRentenVertrag;
		private bool showMenuItem_Internetsettings;
		/// <summary>
		/// Defaults to false, like most flags without an initialiser; only an explicit set, or
		/// restored data, turns it on.
		/// </summary>
		private bool showInfoNeuerungenInDieserVersionAtStartup;
		private bool showMenuItem_Lizenzbedingungen = true;
		/// <summary>
		/// The allgEinst_ group mixes defaults: allgEinst_ShowGesetzliche starts true, while the
		/// following three start false. Each flag is independent; none is derived from another.
		/// </summary>
		private bool allgEinst_ShowGesetzliche = true;
		private bool allgEinst_ShowBezeichnungen;
		private bool allgEinst_ShowBURegeln;
		private bool allgEinst_ShowGroupKernParameterGRV;
		/// <summary>
		/// The vorEinst_ and kundeSpezEinst_ groups have similar suffixes (RenditenKapital, Asset,
		/// BAVDetails, AllKapital, WohnRiester) but are separate fields. Setting a vorEinst_ flag
		/// does not copy it to the kundeSpezEinst_ flag of the same suffix, nor the reverse.
		/// </summary>
		private bool vorEinst_ShowAllgemein = true;
		private bool vorEinst_ShowRenditenKapital;
		private bool vorEinst_ShowAsset;
		private bool vorEinst_ShowRenditen;
		private bool vorEinst_ShowBAVDetails;
		private bool vorEinst_ShowAllKapital;
		private bool vorEinst_ShowWohnRiester;
		private bool kundeSpezEinst_ShowRenditenKapital;
		private bool kundeSpezEinst_ShowAsset;
		private bool kundeSpezEinst_ShowBAVDetails;
		private bool kundeSpezEinst_ShowAllKapital;
		private bool kundeSpezEinst_ShowWohnRiester;
		/// <summary>
		/// produktvariante has no initialiser, so it starts at 0. Its setter and property store any
		/// int, negative values included, with no range check.
		/// </summary>
		private int produktvariante;
		private bool showMenuItem_AGBs;
		private bool showMenuItem_Kundenservice;
		private bool showMenuItem_FachlicheHotline2;
		private bool showMenuItemLeitfaeden;
		private bool supressVersionInLizenzInfoScreen;
		private bool showMenuItem_Rechentools;
		private bool showMenuItem_Tariffinder;
		/// <summary>
		/// The four drucken_ flags all start true and are stored independently; turning off one
		/// leaves the others on.
		/// </summary>
		private bool drucken_BearbeitenWord = true;
		private bool drucken_SpeichernWord = true;
		private bool drucken_BearbeitenPDF = true;
		private bool drucken_SpeichernPDF = true;
		/// <summary>
		/// The only field that holds a settings object rather than a simple value. It starts as a
		/// new CustomSettingsVersorgungswege, so a constructed object holds an instance here until
		/// a setter stores something else or a formatter restores a different value. Its text
		/// collection is not filled here; getVersorgungswege fills it when it is first read while
		/// empty.
		/// </summary>
		private CustomSettingsVersorgungswege versorgungswege = new CustomSettingsVersorgungswege();
		private bool showBtnVorsorgeaufwendungenDetails = true;
		private bool showAllgemeinRentensteigerung = true;
		private bool showGrpLeistungsphase = true;
		/// <summary>
		/// anzahlRenditen is the one int with a non-zero default, 2. Like produktvariante it is
		/// stored unchecked, so 0 or a negative count passes through both setAnzahlRenditen and the
		/// AnzahlRenditen property unchanged.
		/// </summary>
		private int anzahlRenditen = 2;
		private bool showAllgemeinInflation = true;
		private bool steuersatzAnsparphaseAenderbar = true;
		private bool show_Voreinst_BtnInfoBasisrente;
		private bool show_Voreinst_BtnInfoLebensversicherung;
		private bool show_Voreinst_BtnInfoRiester;
		private bool show_Voreinst_BtnInfoPrivateRente;
		private bool show_Voreinst_BtnInfoBAV;
		private bool show_Voreinst_BtnInfoDZ;
		private bool show_Voreinst_BtnInfoPF;
		private bool show_Voreinst_BtnInfoPK;
		private bool show_Voreinst_BtnInfoUK;
		private bool showMenuItem_Produkttour;
		private bool showEinstellungenRiester;
		/// <summary>
		/// showEinstellungReadOnly, showEinstellungAllgemeineDatenReadOnly and the later
		/// allgEinstReadOnly are three separate fields, all false by default. Setting one has no
		/// effect on the others within this class.
		/// </summary>
		private bool showEinstellungReadOnly;
		private bool showEinstellungAllgemeineDatenReadOnly;
		private bool showMenuItem_AusdruckKundenliste;
		private bool showMenuItemDatenschutzerklaerung = true;
		private bool kundenanzeigeMitGeburtsdatum = true;
		private bool showMenuItem_BeratungAlsNeuesSzenarioSpeichern = true;
		private bool showMenuItem_DruckOptionen = true;
		private bool showLogoInDruckOptionen = true;
		private bool showAllgemeinSteigerungPrivateKV = true;
		private bool showBavArgbUmlageInput;
		private bool show_Voreinst_BtnAktienfondsInfo = true;
		/// <summary>
		/// showApplicationLogo and showStartseite start false, while many startseite values below
		/// have true or non-empty defaults. Those values are stored regardless of this flag;
		/// nothing here links them.
		/// </summary>
		private bool showApplicationLogo;
		private bool showStartseite;
		private bool allgEinstReadOnly;
		private bool showRisikoAnalyseAlterkasse;
		/// <summary>
		/// startseiteSupportProduktTour starts false although startseiteSupport starts true. The
		/// two are stored independently, so enabling startseiteSupport does not enable this one.
		/// </summary>
		private bool startseiteSupportProduktTour;
		private bool pieChart3D;
        private bool showMenuItem_Anwendungsfilme;

        private bool showAllgemeinGehaltssteigerung = true;
		private bool showButtonAblaufleistung = true;
		private bool showProduktvarianteInAuswahl = true;
		/// <summary>
		/// Four numbered flags that all start true. They are not tied to anzahlRenditen: changing
		/// that count does not change these flags, nor the reverse.
		/// </summary>
		private bool showRenditeInvestmentfonds1 = true;
		private bool showRenditeInvestmentfonds2 = true;
		private bool showRenditeInvestmentfonds3 = true;
		private bool showRenditeInvestmentfonds4 = true;
		private bool showRenditeFondsentnahmeplan = true;
		private bool showWiederanlageGeldscheine = true;
		private bool showBruttoGehaltRechnerGehaltsteigerung = true;
		private bool showMenuItemQuestionmark = true;
		private bool allgEinstShowInfoGehaltssteigerung = true;
		private bool allgEinstShowInfoInflation = true;
		private bool showKVBeitragInfoBeitragGKV = true;
		private bool showKVBeitragInfoBeitragGKVAbzug = true;
		private bool allgEinstShowInfoRentensteigerung = true;
		/// <summary>
		/// Point and Size are value types, so each object gets its own copy of these defaults. The
		/// startseiteSiegel area starts at x 856, y 237 and is 115 by 115. It therefore spans x 856
		/// to 971 and y 237 to 352, ending 14 units left of the right headers at x 985.
		/// </summary>
		private Point startseiteSiegelLocation = new Point(856, 237);
		private Size startseiteSiegelSize = new Size(115, 115);
		/// <summary>
		/// logoLocation and logoSize have no initialiser, so they start as Point.Empty (0, 0) and
		/// Size.Empty (0 by 0). A default logo reads back exactly like one explicitly set to zero,
		/// because nothing here records whether a setter ran.
		/// </summary>
		private Point logoLocation;
		private Size logoSize;
		/// <summary>
		/// The Berater flags below all default to true and are stored one by one. Turning off one,
		/// for example showBeraterVermittlerStatusEnabled, does not touch
		/// showBeraterVermittlerStatusGrpMaklerVisible or any other.
		/// </summary>
		private bool showBeraterFirmenlogoBtnEinfuegen = true;
		private bool showBeraterFirmenlogoBtnLoeschen = true;
		private bool showBeraterTabBeiteiligungen = true;
		private bool showBeraterOmbusleuteEnabled = true;
		private bool showBeraterEingabeBeteiligungenEnabled = true;
		private bool showBeraterRegisterstelleEnabled = true;
		private bool showBeraterErlaubnisbehoerdeEnabled = true;
		private bool showBeraterVermittlerStatusEnabled = true;
		private bool showBeraterVermittlerStatusGrpMaklerVisible = true;
		private bool showBeraterBerufstaetigerFirmaEnabled = true;
		private bool showNavigationLogo = true;
		private bool showNavigationInfoButton = true;
		private bool showMenuItemKundenUebersicht = true;
		private bool showBeraterRegisternummer = true;
		/// <summary>
		/// Both right headers sit at x 985 and are 80 wide, reaching x 1065. Header 1 starts at y 2
		/// and is 134 high, ending at y 136. Header 2 starts at y 138 and is 83 high, ending at y
		/// 221, leaving a 2-unit gap. Nothing recomputes one area from another, so changing header
		/// 1's height or location without moving header 2 can make them overlap.
		/// </summary>
		private Point startseiteRightHeader1Location = new Point(985, 2);
		private Point startseiteRightHeader2Location = new Point(985, 138);
		private Size startseiteRightHeader1Size = new Size(80, 134);
		private Size startseiteRightHeader2Size = new Size(80, 83);
		private bool vorEinstShowHinweis = true;
		private bool startseiteSupport = true;
		/// <summary>
		/// String defaults. Their setters and properties accept any string, empty or null included,
		/// and store it as given. A null stored here reads back as null through both the method and
		/// the property.
		/// </summary>
		private string startseiteSupportText = "Fachlicher Support";
		private bool startseiteSupportOnlineNews = true;
		private string startseiteSupportHotlineText = "Technischer und fachlicher Support";
		private bool kundeSpezEinstShowHinweis = true;
		private bool show_Steuern_Vorsorgeaufwendungen = true;
		private bool allgEinst_ShowHinweis = true;

		/// <summary>
		/// Java-style accessor pairs begin here. Each setX stores its argument in the field, and
		/// each isX or getX returns the field, with no checks or side effects except for
		/// getVersorgungswege. They share fields with the C# properties further down, so values set
		/// through one API are what the other returns.
		/// </summary>
		public void setShowKurzinfo(bool value) { showKurzinfo = value; }
		public bool isShowKurzinfo() { return showKurzinfo; }
		public void setShowGeheiratetVor01012002(bool value) { showGeheiratetVor01012002 = value; }
		public bool isShowGeheiratetVor01012002() { return showGeheiratetVor01012002; }
		public void setShowMenuItem_Datei(bool value) { showMenuItem_Datei = value; }
		public bool isShowMenuItem_Datei() { return showMenuItem_Datei; }
		public void setShowMenuItem_KundenExportImport(bool value) { showMenuItem_KundenExportImport = value; }
		public bool isShowMenuItem_KundenExportImport() { return showMenuItem_KundenExportImport; }
		public void setShowMenuItem_Beraterdaten(bool value) { showMenuItem_Beraterdaten = value; }
		public bool isShowMenuItem_Beraterdaten() { return showMenuItem_Beraterdaten; }
		public void setShowMenuItem_Erstinformationen(bool value) { showMenuItem_Erstinformationen = value; }
		public bool isShowMenuItem_Erstinformationen() { return showMenuItem_Erstinformationen; }
		public void setShowMenuItem_Beratungsverzicht(bool value) { showMenuItem_Beratungsverzicht = value; }
		public bool isShowMenuItem_Beratungsverzicht() { return showMenuItem_Beratungsverzicht; }
		public void setShowMenuItem_Einstellungen(bool value) { showMenuItem_Einstellungen = value; }
		public bool isShowMenuItem_Einstellungen() { return showMenuItem_Einstellungen; }
		public void setShowMenuItem_AllgemeineEinstellungen(bool value) { showMenuItem_AllgemeineEinstellungen = value; }
		public bool isShowMenuItem_AllgemeineEinstellungen() { return showMenuItem_AllgemeineEinstellungen; }
		public void setShowMenuItem_VorEinstellungenNeuKunde(bool value) { showMenuItem_VorEinstellungenNeuKunde = value; }
		public bool isShowMenuItem_VorEinstellungenNeuKunde() { return showMenuItem_VorEinstellungenNeuKunde; }
		public void setShowMenuItem_KundenSpezifischeEinstellungen(bool value) { showMenuItem_KundenSpezifischeEinstellungen = value; }
		public bool isShowMenuItem_KundenSpezifischeEinstellungen() { return showMenuItem_KundenSpezifischeEinstellungen; }
		public void setShowMenuItem_FormulareQuareMex(bool value) { showMenuItem_FormulareQuareMex = value; }
		public bool isShowMenuItem_FormulareQuareMex() { return showMenuItem_FormulareQuareMex; }
		public void setShowMenuItem_Extras(bool value) { showMenuItem_Extras = value; }
		public bool isShowMenuItem_Extras() { return showMenuItem_Extras; }
		public void setShowMenuItem_Formulare(bool value) { showMenuItem_Formulare = value; }
		public bool isShowMenuItem_Formulare() { return showMenuItem_Formulare; }
		public void setShowMenuItem_PersonenSachversicherungen(bool value) { showMenuItem_PersonenSachversicherungen = value; }
		public bool isShowMenuItem_PersonenSachversicherungen() { return showMenuItem_PersonenSachversicherungen; }
		public void setShowMenuItem_BeratungsverzichtBRINONO(bool value) { showMenuItem_BeratungsverzichtBRINONO = value; }
		public bool isShowMenuItem_BeratungsverzichtBRINONO() { return showMenuItem_BeratungsverzichtBRINONO; }
		public void setShowMenuItem_Taschenrechner(bool value) { showMenuItem_Taschenrechner = value; }
		public bool isShowMenuItem_Taschenrechner() { return showMenuItem_Taschenrechner; }
		public void setShowMenuItem_Support(bool value) { showMenuItem_Support = value; }
		public bool isShowMenuItem_Support() { return showMenuItem_Support; }
		public void setShowMenuItem_NewsVorsorgeberatung(bool value) { showMenuItem_NewsVorsorgeberatung = value; }
		public bool isShowMenuItem_NewsVorsorgeberatung() { return showMenuItem_NewsVorsorgeberatung; }
		public void setShowMenuItem_FachlicheHotline(bool value) { showMenuItem_FachlicheHotline = value; }
		public bool isShowMenuItem_FachlicheHotline() { return showMenuItem_FachlicheHotline; }
		public void setShowMenuItem_Help(bool value) { showMenuItem_Help = value; }
		public bool isShowMenuItem_Help() { return showMenuItem_Help; }
		public void setShowMenuItem_Hilfe(bool value) { showMenuItem_Hilfe = value; }
		public bool isShowMenuItem_Hilfe() { return showMenuItem_Hilfe; }
		public void setShowMenuItem_OnlineUpdate(bool value) { showMenuItem_OnlineUpdate = value; }
		public bool isShowMenuItem_OnlineUpdate() { return showMenuItem_OnlineUpdate; }
		public void setShowMenuItem_Internetsettings(bool value) { showMenuItem_Internetsettings = value; }
		public bool isShowMenuItem_Internetsettings() { return showMenuItem_Internetsettings; }
		public void setShowInfoNeuerungenInDieserVersionAtStartup(bool value) { showInfoNeuerungenInDieserVersionAtStartup = value; }
		public bool isShowInfoNeuerungenInDieserVersionAtStartup() { return showInfoNeuerungenInDieserVersionAtStartup; }
		public void setShowMenuItem_Lizenzbedingungen(bool value) { showMenuItem_Lizenzbedingungen = value; }
		public bool isShowMenuItem_Lizenzbedingungen() { return showMenuItem_Lizenzbedingungen; }
		public void setAllgEinst_ShowGesetzliche(bool value) { allgEinst_ShowGesetzliche = value; }
		public bool isAllgEinst_ShowGesetzliche() { return allgEinst_ShowGesetzliche; }
		public void setAllgEinst_ShowBezeichnungen(bool value) { allgEinst_ShowBezeichnungen = value; }
		public bool isAllgEinst_ShowBezeichnungen() { return allgEinst_ShowBezeichnungen; }
		public void setAllgEinst_ShowBURegeln(bool value) { allgEinst_ShowBURegeln = value; }
		public bool isAllgEinst_ShowBURegeln() { return allgEinst_ShowBURegeln; }
		public void setAllgEinst_ShowGroupKernParameterGRV(bool value) { allgEinst_ShowGroupKernParameterGRV = value; }
		public bool isAllgEinst_ShowGroupKernParameterGRV() { return allgEinst_ShowGroupKernParameterGRV; }
		public void setVorEinst_ShowAllgemein(bool value) { vorEinst_ShowAllgemein = value; }
		public bool isVorEinst_ShowAllgemein() { return vorEinst_ShowAllgemein; }
		public void setVorEinst_ShowRenditenKapital(bool value) { vorEinst_ShowRenditenKapital = value; }
		public bool isVorEinst_ShowRenditenKapital() { return vorEinst_ShowRenditenKapital; }
		public void setVorEinst_ShowAsset(bool value) { vorEinst_ShowAsset = value; }
		public bool isVorEinst_ShowAsset() { return vorEinst_ShowAsset; }
		public void setVorEinst_ShowRenditen(bool value) { vorEinst_ShowRenditen = value; }
		public bool isVorEinst_ShowRenditen() { return vorEinst_ShowRenditen; }
		public void setVorEinst_ShowBAVDetails(bool value) { vorEinst_ShowBAVDetails = value; }
		public bool isVorEinst_ShowBAVDetails() { return vorEinst_ShowBAVDetails; }
		public void setVorEinst_ShowAllKapital(bool value) { vorEinst_ShowAllKapital = value; }
		public bool isVorEinst_ShowAllKapital() { return vorEinst_ShowAllKapital; }
		/// <summary>
		/// The KuSpezEinst_ accessors read and write fields spelled kundeSpezEinst_. A search by
		/// accessor name will not find those fields, and only the field name appears in what a
		/// formatter writes.
		/// </summary>
		public void setKuSpezEinst_ShowRenditenKapital(bool value) { kundeSpezEinst_ShowRenditenKapital = value; }
		public bool isKuSpezEinst_ShowRenditenKapital() { return kundeSpezEinst_ShowRenditenKapital; }
		public void setKuSpezEinst_ShowAsset(bool value) { kundeSpezEinst_ShowAsset = value; }
		public bool isKuSpezEinst_ShowAsset() { return kundeSpezEinst_ShowAsset; }
		public void setKuSpezEinst_ShowBAVDetails(bool value) { kundeSpezEinst_ShowBAVDetails = value; }
		public bool isKuSpezEinst_ShowBAVDetails() { return kundeSpezEinst_ShowBAVDetails; }
		public void setKuSpezEinst_ShowAllKapital(bool value) { kundeSpezEinst_ShowAllKapital = value; }
		public bool isKuSpezEinst_ShowAllKapital() { return kundeSpezEinst_ShowAllKapital; }
		/// <summary>
		/// Each drucken_ setter affects only its own flag. For example,
		/// setDrucken_SpeichernPDF(false) leaves drucken_BearbeitenPDF at whatever it held.
		/// </summary>
		public void setDrucken_BearbeitenWord(bool value) { drucken_BearbeitenWord = value; }
		public bool isDrucken_BearbeitenWord() { return drucken_BearbeitenWord; }
		public void setDrucken_SpeichernWord(bool value) { drucken_SpeichernWord = value; }
		public bool isDrucken_SpeichernWord() { return drucken_SpeichernWord; }
		public void setDrucken_BearbeitenPDF(bool value) { drucken_BearbeitenPDF = value; }
		public bool isDrucken_BearbeitenPDF() { return drucken_BearbeitenPDF; }
		public void setDrucken_SpeichernPDF(bool value) { drucken_SpeichernPDF = value; }
		public bool isDrucken_SpeichernPDF() { return drucken_SpeichernPDF; }
		/// <summary>
		/// Replaces the held object with the argument as given, with no checks. If null is stored,
		/// the next getVersorgungswege call, and every read of the Versorgungswege property, fails
		/// on the size check, because that check dereferences the field before anything is
		/// returned.
		/// </summary>
		public void setVersorgungswege(CustomSettingsVersorgungswege value) { this.versorgungswege = value; }

		/// <summary>
		/// Fills the held object's texts lazily. When its getVersorgungswegeTexte() collection
		/// reports size 0, initVersorgungswegeTexte() runs before the object is returned. A read
		/// can therefore change state. Once the collection holds entries, later calls skip the init
		/// and return at once; if init leaves it empty, each call runs init again.
		/// </summary>
		public CustomSettingsVersorgungswege getVersorgungswege() {
			// Only an empty collection triggers initialisation, whether it is fresh from
			// construction, restored empty or emptied by a caller. A collection holding even one
			// entry is returned as it is and is never topped up with the defaults.
			if (this.versorgungswege.getVersorgungswegeTexte().size() == 0) {
				this.versorgungswege.initVersorgungswegeTexte();
			}
			// Returns the object held in the field, not a new one, so a caller working on the
			// result works on these settings' own Versorgungswege data.
			return versorgungswege;
		}
		public void setShowBtnVorsorgeaufwendungenDetails(bool value) { showBtnVorsorgeaufwendungenDetails = value; }
		public bool isShowBtnVorsorgeaufwendungenDetails() { return showBtnVorsorgeaufwendungenDetails; }
		public void setShowAllgemeinRentensteigerung(bool value) { showAllgemeinRentensteigerung = value; }
		public bool isShowAllgemeinRentensteigerung() { return showAllgemeinRentensteigerung; }
		public void setShowGrpLeistungsphase(bool value) { showGrpLeistungsphase = value; }
		public bool isShowGrpLeistungsphase() { return showGrpLeistungsphase; }
		/// <summary>
		/// Stores the count without checks. With the default of 2, calling setAnzahlRenditen(0)
		/// makes getAnzahlRenditen and the AnzahlRenditen property return 0.
		/// </summary>
		public void setAnzahlRenditen(int value) { anzahlRenditen = value; }
		public int getAnzahlRenditen() { return anzahlRenditen; }
		public void setShowAllgemeinInflation(bool value) { showAllgemeinInflation = value; }
		public bool isShowAllgemeinInflation() { return showAllgemeinInflation; }
		/// <summary>
		/// Any int is accepted and stored. With no prior call, getProduktvariante returns 0, the
		/// language default for an int field without an initialiser.
		/// </summary>
		public void setProduktvariante(int value) { produktvariante = value; }
		public int getProduktvariante() { return produktvariante; }
		public void setSteuersatzAnsparphaseAenderbar(bool value) { steuersatzAnsparphaseAenderbar = value; }
		public bool isSteuersatzAnsparphaseAenderbar() { return steuersatzAnsparphaseAenderbar; }
		public void setVorEinst_ShowWohnRiester(bool value) { vorEinst_ShowWohnRiester = value; }
		public bool isVorEinst_ShowWohnRiester() { return vorEinst_ShowWohnRiester; }
		public void setKuSpezEinst_ShowWohnRiester(bool value) { kundeSpezEinst_ShowWohnRiester = value; }
		public bool isKuSpezEinst_ShowWohnRiester() { return kundeSpezEinst_ShowWohnRiester; }
		public void setShowMenuItem_RiesterRentenVertrag(bool value) { showMenuItem_RiesterRentenVertrag = value; }
		public bool isShowMenuItem_RiesterRentenVertrag() { return showMenuItem_RiesterRentenVertrag; }
		public void setShowMenuItem_AGBs(bool value) { showMenuItem_AGBs = value; }
		public bool isShowMenuItem_AGBs() { return showMenuItem_AGBs; }
		public void setShowMenuItem_Kundenservice(bool value) { showMenuItem_Kundenservice = value; }
		public bool isShowMenuItem_Kundenservice() { return showMenuItem_Kundenservice; }
		public void setShowMenuItem_FachlicheHotline2(bool value) { showMenuItem_FachlicheHotline2 = value; }
		public bool isShowMenuItem_FachlicheHotline2() { return showMenuItem_FachlicheHotline2; }
		public void setKundenanzeigeMitGeburtsdatum(bool value) { kundenanzeigeMitGeburtsdatum = value; }
		public bool isKundenanzeigeMitGeburtsdatum() { return kundenanzeigeMitGeburtsdatum; }
		public void setSupressVersionInLizenzInfoScreen(bool value) { supressVersionInLizenzInfoScreen = value; }
		public bool isSupressVersionInLizenzInfoScreen() { return supressVersionInLizenzInfoScreen; }
		public void setShowMenuItem_BeratungAlsNeuesSzenarioSpeichern(bool value) { showMenuItem_BeratungAlsNeuesSzenarioSpeichern = value; }
		public bool isShowMenuItem_BeratungAlsNeuesSzenarioSpeichern() { return showMenuItem_BeratungAlsNeuesSzenarioSpeichern; }
		public void setShowMenuItem_DruckOptionen(bool value) { showMenuItem_DruckOptionen = value; }
		public bool isShowMenuItem_DruckOptionen() { return showMenuItem_DruckOptionen; }
		public void setShowMenuItem_Rechentools(bool value) { showMenuItem_Rechentools = value; }
		public bool isShowMenuItem_Rechentools() { return showMenuItem_Rechentools; }
		public void setShowMenuItem_Tariffinder(bool value) { showMenuItem_Tariffinder = value; }
		public bool isShowMenuItem_Tariffinder() { return showMenuItem_Tariffinder; }
		public void setShowLogoInDruckOptionen(bool value) { showLogoInDruckOptionen = value; }
		public bool isShowLogoInDruckOptionen() { return showLogoInDruckOptionen; }
		public void setShowAllgemeinSteigerungPrivateKV(bool value) { showAllgemeinSteigerungPrivateKV = value; }
		public bool isShowAllgemeinSteigerungPrivateKV() { return showAllgemeinSteigerungPrivateKV; }

		/// <summary>
		/// The show_Voreinst_ button flags differ in default: show_Voreinst_BtnAktienfondsInfo
		/// starts true, while the BtnInfo flags that follow start false.
		/// </summary>
		public void setShow_Voreinst_BtnAktienfondsInfo(bool value) { show_Voreinst_BtnAktienfondsInfo = value; }
		public bool isShow_Voreinst_BtnAktienfondsInfo() { return show_Voreinst_BtnAktienfondsInfo; }
		public void setShow_Voreinst_BtnInfoBasisrente(bool value) { show_Voreinst_BtnInfoBasisrente = value; }
		public bool isShow_Voreinst_BtnInfoBasisrente() { return show_Voreinst_BtnInfoBasisrente; }
		public void setShow_Voreinst_BtnInfoLebensversicherung(bool value) { show_Voreinst_BtnInfoLebensversicherung = value; }
		public bool isShow_Voreinst_BtnInfoLebensversicherung() { return show_Voreinst_BtnInfoLebensversicherung; }
		public void setShow_Voreinst_BtnInfoRiester(bool value) { show_Voreinst_BtnInfoRiester = value; }
		public bool isShow_Voreinst_BtnInfoRiester() { return show_Voreinst_BtnInfoRiester; }
		public void setShow_Voreinst_BtnInfoPrivateRente(bool value) { show_Voreinst_BtnInfoPrivateRente = value; }
		public bool isShow_Voreinst_BtnInfoPrivateRente() { return show_Voreinst_BtnInfoPrivateRente; }
		public void setShow_Voreinst_BtnInfoBAV(bool value) { show_Voreinst_BtnInfoBAV = value; }
		public bool isShow_Voreinst_BtnInfoBAV() { return show_Voreinst_BtnInfoBAV; }
		public void setShow_Voreinst_BtnInfoDZ(bool value) { show_Voreinst_BtnInfoDZ = value; }
		public bool isShow_Voreinst_BtnInfoDZ() { return show_Voreinst_BtnInfoDZ; }
		public void setShow_Voreinst_BtnInfoPF(bool value) { show_Voreinst_BtnInfoPF = value; }
		public bool isShow_Voreinst_BtnInfoPF() { return show_Voreinst_BtnInfoPF; }
		public void setShow_Voreinst_BtnInfoPK(bool value) { show_Voreinst_BtnInfoPK = value; }
		public bool isShow_Voreinst_BtnInfoPK() { return show_Voreinst_BtnInfoPK; }
		public void setShow_Voreinst_BtnInfoUK(bool value) { show_Voreinst_BtnInfoUK = value; }
		public bool isShow_Voreinst_BtnInfoUK() { return show_Voreinst_BtnInfoUK; }

		public void setShowMenuItem_Produkttour(bool value) { showMenuItem_Produkttour = value; }
		public bool isShowMenuItem_Produkttour() { return showMenuItem_Produkttour; }

		public void setShowAllgemeinGehaltssteigerung(bool value) { showAllgemeinGehaltssteigerung = value; }
		public bool isShowAllgemeinGehaltssteigerung() { return showAllgemeinGehaltssteigerung; }

		public void setShowButtonAblaufleistung(bool value) { showButtonAblaufleistung = value; }
		public bool isShowButtonAblaufleistung() { return showButtonAblaufleistung; }

		public void setShowProduktvarianteInAuswahl(bool value) { showProduktvarianteInAuswahl = value; }
		public bool isShowProduktvarianteInAuswahl() { return showProduktvarianteInAuswahl; }
		public void setShowRenditeInvestmentfonds1(bool value) { showRenditeInvestmentfonds1 = value; }
		public bool isShowRenditeInvestmentfonds1() { return showRenditeInvestmentfonds1; }
		public void setShowRenditeInvestmentfonds2(bool value) { showRenditeInvestmentfonds2 = value; }
		public bool isShowRenditeInvestmentfonds2() { return showRenditeInvestmentfonds2; }
		public void setShowRenditeInvestmentfonds3(bool value) { showRenditeInvestmentfonds3 = value; }
		public bool isShowRenditeInvestmentfonds3() { return showRenditeInvestmentfonds3; }
		public void setShowRenditeInvestmentfonds4(bool value) { showRenditeInvestmentfonds4 = value; }
		public bool isShowRenditeInvestmentfonds4() { return showRenditeInvestmentfonds4; }
		public void setShowRenditeFondsentnahmeplan(bool value) { showRenditeFondsentnahmeplan = value; }
		public bool isShowRenditeFondsentnahmeplan() { return showRenditeFondsentnahmeplan; }
		public void setShowWiederanlageGeldscheine(bool value) { showWiederanlageGeldscheine = value; }
		public bool isShowWiederanlageGeldscheine() { return showWiederanlageGeldscheine; }
		public void setShowEinstellungenRiester(bool value) { showEinstellungenRiester = value; }
		public bool isShowEinstellungenRiester() { return showEinstellungenRiester; }
		public void setShowEinstellungReadOnly(bool value) { showEinstellungReadOnly = value; }
		public bool isShowEinstellungReadOnly() { return showEinstellungReadOnly; }
		public void setShowEinstellungAllgemeineDatenReadOnly(bool value) { showEinstellungAllgemeineDatenReadOnly = value; }
		public bool isShowEinstellungAllgemeineDatenReadOnly() { return showEinstellungAllgemeineDatenReadOnly; }
		public void setShowBruttoGehaltRechnerGehaltsteigerung(bool value) { showBruttoGehaltRechnerGehaltsteigerung = value; }
		public bool isShowBruttoGehaltRechnerGehaltsteigerung() { return showBruttoGehaltRechnerGehaltsteigerung; }
		/// <summary>
		/// The method and property names carry an underscore (ShowMenuItem_Questionmark) that the
		/// field showMenuItemQuestionmark lacks. Several later fields differ from their accessors
		/// in the same way, so a rename of either side needs checking against the other.
		/// </summary>
		public void setShowMenuItem_Questionmark(bool value) { showMenuItemQuestionmark = value; }
		public bool isShowMenuItem_Questionmark() { return showMenuItemQuestionmark; }
		public void setShowMenuItem_AusdruckKundenliste(bool value) { showMenuItem_AusdruckKundenliste = value; }
		public bool isShowMenuItem_AusdruckKundenliste() { return showMenuItem_AusdruckKundenliste; }
		/// <summary>
		/// These accessors use this-qualified field names (allgEinstShowInfo..., showKVBeitrag...)
		/// that drop the underscore of the method names. The behaviour is the same plain store and
		/// return as elsewhere.
		/// </summary>
		public void setAllgEinst_ShowInfoGehaltssteigerung(bool value) { this.allgEinstShowInfoGehaltssteigerung = value; }
		public bool isAllgEinst_ShowInfoGehaltssteigerung() { return this.allgEinstShowInfoGehaltssteigerung; }
		public void setAllgEinst_ShowInfoInflation(bool value) { this.allgEinstShowInfoInflation = value; }
		public bool isAllgEinst_ShowInfoInflation() { return this.allgEinstShowInfoInflation; }
		public void setShow_KVBeitrag_InfoBeitragGKV(bool value) { this.showKVBeitragInfoBeitragGKV = value; }
		public bool isShow_KVBeitrag_InfoBeitragGKV() { return this.showKVBeitragInfoBeitragGKV; }
		public void setShow_KVBeitrag_InfoBeitragGKVAbzug(bool value) { this.showKVBeitragInfoBeitragGKVAbzug = value; }
		public bool isShow_KVBeitrag_InfoBeitragGKVAbzug() { return this.showKVBeitragInfoBeitragGKVAbzug; }
		public void setAllgEinst_ShowInfoRentensteigerung(bool value) { this.allgEinstShowInfoRentensteigerung = value; }
		public bool isAllgEinst_ShowInfoRentensteigerung() { return this.allgEinstShowInfoRentensteigerung; }
		public void setShowBavArgbUmlageInput(bool value) { showBavArgbUmlageInput = value; }
		public bool isShowBavArgbUmlageInput() { return showBavArgbUmlageInput; }
		public void setShowApplicationLogo(bool value) { showApplicationLogo = value; }
		public bool isShowApplicationLogo() { return showApplicationLogo; }
		public void setShowStartseite(bool value) { showStartseite = value; }
		public bool isShowStartseite() { return showStartseite; }
		/// <summary>
		/// Writes allgEinstReadOnly, which is separate from showEinstellungReadOnly and
		/// showEinstellungAllgemeineDatenReadOnly. Only this one field changes.
		/// </summary>
		public void setAllgEinst_ReadOnly(bool value) { allgEinstReadOnly = value; }
		public bool isAllgEinst_ReadOnly() { return allgEinstReadOnly; }

		/// <summary>
		/// Point and Size are value types, so a getter returns a copy. Changing X, Y, Width or
		/// Height on the returned value leaves the stored setting as it was until the changed value
		/// is passed back to the setter.
		/// </summary>
		public void setStartseiteSiegelLocation(Point value) { this.startseiteSiegelLocation = value; }
		public Point getStartseiteSiegelLocation() { return this.startseiteSiegelLocation; }
		public void setStartseiteSiegelSize(Size value) { this.startseiteSiegelSize = value; }
		public Size getStartseiteSiegelSize() { return this.startseiteSiegelSize; }
		/// <summary>
		/// No defaults are applied when these are read: before any set, getLogoLocation returns (0,
		/// 0) and getLogoSize returns 0 by 0.
		/// </summary>
		public void setLogoLocation(Point value) { this.logoLocation = value; }
		public Point getLogoLocation() { return this.logoLocation; }
		public void setLogoSize(Size value) { this.logoSize = value; }
		public Size getLogoSize() { return this.logoSize; }
		public void setShowBeraterFirmenlogoBtnEinfuegen(bool value) { showBeraterFirmenlogoBtnEinfuegen = value; }
		public bool isShowBeraterFirmenlogoBtnEinfuegen() { return showBeraterFirmenlogoBtnEinfuegen; }
		public void setShowBeraterFirmenlogoBtnLoeschen(bool value) { showBeraterFirmenlogoBtnLoeschen = value; }
		public bool isShowBeraterFirmenlogoBtnLoeschen() { return showBeraterFirmenlogoBtnLoeschen; }
		public void setShowBeraterTabBeiteiligungen(bool value) { showBeraterTabBeiteiligungen = value; }
		public bool isShowBeraterTabBeiteiligungen() { return showBeraterTabBeiteiligungen; }
		public void setShowBeraterOmbusleuteEnabled(bool value) { showBeraterOmbusleuteEnabled = value; }
		public bool isShowBeraterOmbusleuteEnabled() { return showBeraterOmbusleuteEnabled; }
		public void setShowBeraterEingabeBeteiligungenEnabled(bool value) { showBeraterEingabeBeteiligungenEnabled = value; }
		public bool isShowBeraterEingabeBeteiligungenEnabled() { return showBeraterEingabeBeteiligungenEnabled; }
		public void setShowBeraterRegisterstelleEnabled(bool value) { showBeraterRegisterstelleEnabled = value; }
		public bool isShowBeraterRegisterstelleEnabled() { return showBeraterRegisterstelleEnabled; }
		public void setShowBeraterErlaubnisbehoerdeEnabled(bool value) { showBeraterErlaubnisbehoerdeEnabled = value; }
		public bool isShowBeraterErlaubnisbehoerdeEnabled() { return showBeraterErlaubnisbehoerdeEnabled; }
		public void setShowBeraterVermittlerStatusEnabled(bool value) { showBeraterVermittlerStatusEnabled = value; }
		public bool isShowBeraterVermittlerStatusEnabled() { return showBeraterVermittlerStatusEnabled; }
		public void setShowBeraterVermittlerStatusGrpMaklerVisible(bool value) { showBeraterVermittlerStatusGrpMaklerVisible = value; }
		public bool isShowBeraterVermittlerStatusGrpMaklerVisible() { return showBeraterVermittlerStatusGrpMaklerVisible; }
		public void setShowBeraterBerufstaetigerFirmaEnabled(bool value) { showBeraterBerufstaetigerFirmaEnabled = value; }
		public bool isShowBeraterBerufstaetigerFirmaEnabled() { return showBeraterBerufstaetigerFirmaEnabled; }
		public void setShowNavigationLogo(bool value) { showNavigationLogo = value; }
		public bool isShowNavigationLogo() { return showNavigationLogo; }
		public void setShowNavigationInfoButton(bool value) { showNavigationInfoButton = value; }
		public bool isShowNavigationInfoButton() { return showNavigationInfoButton; }

		public void setShowMenuItem_KundenUebersicht(bool value) { this.showMenuItemKundenUebersicht = value; }
		public bool isShowMenuItem_KundenUebersicht() { return this.showMenuItemKundenUebersicht; }
		public void setShowRisikoAnalyse_Alterkasse(bool value) { showRisikoAnalyseAlterkasse = value; }
		public bool isShowRisikoAnalyse_Alterkasse() { return showRisikoAnalyseAlterkasse; }
		public void setShowBeraterRegisternummer(bool value) { showBeraterRegisternummer = value; }
		public bool isShowBeraterRegisternummer() { return showBeraterRegisternummer; }
		/// <summary>
		/// Each right-header location and size is stored on its own. Setting header 1's size to 80
		/// by 150, for instance, moves its bottom edge to y 152 while header 2 stays at y 138.
		/// </summary>
		public void setStartseiteRightHeader1Location(Point value) { startseiteRightHeader1Location = value; }
		public Point getStartseiteRightHeader1Location() { return startseiteRightHeader1Location; }
		public void setStartseiteRightHeader2Location(Point value) { startseiteRightHeader2Location = value; }
		public Point getStartseiteRightHeader2Location() { return startseiteRightHeader2Location; }
		public void setStartseiteRightHeader1Size(Size value) { startseiteRightHeader1Size = value; }
		public Size getStartseiteRightHeader1Size() { return startseiteRightHeader1Size; }
		public void setStartseiteRightHeader2Size(Size value) { startseiteRightHeader2Size = value; }
		public Size getStartseiteRightHeader2Size() { return startseiteRightHeader2Size; }

		public void setVorEinst_ShowHinweis(bool value) { this.vorEinstShowHinweis = value; }
		public bool isVorEinst_ShowHinweis() { return vorEinstShowHinweis; }
		public void setStartseiteSupport(bool value) { this.startseiteSupport = value; }
		public bool isStartseiteSupport() { return startseiteSupport; }
		/// <summary>
		/// Stores the given text as is. Passing null or an empty string replaces the default text
		/// with that value.
		/// </summary>
		public void setStartseiteSupportText(String value) { this.startseiteSupportText = value; }
		public String getStartseiteSupportText() { return startseiteSupportText; }
		public void setStartseiteSupportProduktTour(bool value) { this.startseiteSupportProduktTour = value; }
		public bool isStartseiteSupportProduktTour() { return startseiteSupportProduktTour; }
		public void setStartseiteSupportOnlineNews(bool value) { this.startseiteSupportOnlineNews = value; }
		public bool isStartseiteSupportOnlineNews() { return startseiteSupportOnlineNews; }
		/// <summary>
		/// The getter paired with this setter is isStartseiteSupportHotlineText on the next line.
		/// Despite the is-prefix it returns the stored String, the same field read by the
		/// StartseiteSupportHotlineText property.
		/// </summary>
		public void setStartseiteSupportHotlineText(String value) { this.startseiteSupportHotlineText = value; }
		public String isStartseiteSupportHotlineText() { return startseiteSupportHotlineText; }
		public void setShowMenuItem_Leitfaeden(bool value) { showMenuItemLeitfaeden = value; }
		public bool isShowMenuItem_Leitfaeden() { return showMenuItemLeitfaeden; }
		public void setShowMenuItem_Datenschutzerklaerung(bool value) { showMenuItemDatenschutzerklaerung = value; }
		public bool isShowMenuItem_Datenschutzerklaerung() { return showMenuItemDatenschutzerklaerung; }
		public void setKuSpezEinst_ShowHinweis(bool value) { kundeSpezEinstShowHinweis = value; }
		public bool isKuSpezEinst_ShowHinweis() { return kundeSpezEinstShowHinweis; }
		public void setPieChart3D(bool value) { pieChart3D = value; }
		public bool isPieChart3D() { return pieChart3D; }
		/// <summary>
		/// This setter starts with a capital S, unlike the others in this class. The
		/// ShowSteuernVorsorgeaufwendungen property reads and writes
		/// show_Steuern_Vorsorgeaufwendungen through this method and
		/// isShowSteuernVorsorgeaufwendungen rather than through the field.
		/// </summary>
		public void SetShowSteuernVorsorgeaufwendungen(bool value) { show_Steuern_Vorsorgeaufwendungen = value; }
		public bool isShowSteuernVorsorgeaufwendungen() { return show_Steuern_Vorsorgeaufwendungen; }
		/// <summary>
		/// The getter comes before the setter here. Both touch allgEinst_ShowHinweis, the same
		/// field the AllgEinst_ShowHinweis property uses.
		/// </summary>
		public bool isAllgEinst_ShowHinweis() { return allgEinst_ShowHinweis; }
		public void setAllgEinst_ShowHinweis(bool value) { allgEinst_ShowHinweis = value; }
		public void setShowMenuItem_Anwendungsfilme(bool value) { showMenuItem_Anwendungsfilme = value; }
		public bool isShowMenuItem_Anwendungsfilme() { return showMenuItem_Anwendungsfilme; }
		
		/// <summary>
		/// C# properties begin here, over the same fields as the methods above. Each get returns
		/// the field and each set stores the value without checks, with two exceptions that go
		/// through methods: Versorgungswege and ShowSteuernVorsorgeaufwendungen. Property names
		/// follow the method names rather than the field names.
		/// </summary>
		public bool ShowKurzinfo {
			get { return this.showKurzinfo; }
			set { this.showKurzinfo = value; }
		}
		public bool ShowGeheiratetVor01012002 {
			get { return this.showGeheiratetVor01012002; }
			set { this.showGeheiratetVor01012002 = value; }
		}
		public bool ShowMenuItem_Datei {
			get { return this.showMenuItem_Datei; }
			set { this.showMenuItem_Datei = value; }
		}
		public bool ShowMenuItem_KundenExportImport {
			get { return this.showMenuItem_KundenExportImport; }
			set { this.showMenuItem_KundenExportImport = value; }
		}
		public bool ShowMenuItem_Beraterdaten {
			get { return this.showMenuItem_Beraterdaten; }
			set { this.showMenuItem_Beraterdaten = value; }
		}
		public bool ShowMenuItem_Erstinformationen {
			get { return this.showMenuItem_Erstinformationen; }
			set { this.showMenuItem_Erstinformationen = value; }
		}
		public bool ShowMenuItem_Beratungsverzicht {
			get { return this.showMenuItem_Beratungsverzicht; }
			set { this.showMenuItem_Beratungsverzicht = value; }
		}
		public bool ShowMenuItem_Einstellungen {
			get { return this.showMenuItem_Einstellungen; }
			set { this.showMenuItem_Einstellungen = value; }
		}
		public bool ShowMenuItem_AllgemeineEinstellungen {
			get { return this.showMenuItem_AllgemeineEinstellungen; }
			set { this.showMenuItem_AllgemeineEinstellungen = value; }
		}
		public bool ShowMenuItem_VorEinstellungenNeuKunde {
			get { return this.showMenuItem_VorEinstellungenNeuKunde; }
			set { this.showMenuItem_VorEinstellungenNeuKunde = value; }
		}
		public bool ShowMenuItem_KundenSpezifischeEinstellungen {
			get { return this.showMenuItem_KundenSpezifischeEinstellungen; }
			set { this.showMenuItem_KundenSpezifischeEinstellungen = value; }
		}
		public bool ShowMenuItem_FormulareQuareMex {
			get { return this.showMenuItem_FormulareQuareMex; }
			set { this.showMenuItem_FormulareQuareMex = value; }
		}
		public bool ShowMenuItem_Extras {
			get { return this.showMenuItem_Extras; }
			set { this.showMenuItem_Extras = value; }
		}
		public bool ShowMenuItem_Formulare {
			get { return this.showMenuItem_Formulare; }
			set { this.showMenuItem_Formulare = value; }
		}
		public bool ShowMenuItem_PersonenSachversicherungen {
			get { return this.showMenuItem_PersonenSachversicherungen; }
			set { this.showMenuItem_PersonenSachversicherungen = value; }
		}
		public bool ShowMenuItem_BeratungsverzichtBRINONO {
			get { return this.showMenuItem_BeratungsverzichtBRINONO; }
			set { this.showMenuItem_BeratungsverzichtBRINONO = value; }
		}
		public bool ShowMenuItem_Taschenrechner {
			get { return this.showMenuItem_Taschenrechner; }
			set { this.showMenuItem_Taschenrechner = value; }
		}
		public bool ShowMenuItem_Support {
			get { return this.showMenuItem_Support; }
			set { this.showMenuItem_Support = value; }
		}
		public bool ShowMenuItem_NewsVorsorgeberatung {
			get { return this.showMenuItem_NewsVorsorgeberatung; }
			set { this.showMenuItem_NewsVorsorgeberatung = value; }
		}
		public bool ShowMenuItem_FachlicheHotline {
			get { return this.showMenuItem_FachlicheHotline; }
			set { this.showMenuItem_FachlicheHotline = value; }
		}
		public bool ShowMenuItem_Help {
			get { return this.showMenuItem_Help; }
			set { this.showMenuItem_Help = value; }
		}
		public bool ShowMenuItem_Hilfe {
			get { return this.showMenuItem_Hilfe; }
			set { this.showMenuItem_Hilfe = value; }
		}
		public bool ShowMenuItem_OnlineUpdate {
			get { return this.showMenuItem_OnlineUpdate; }
			set { this.showMenuItem_OnlineUpdate = value; }
		}
		public bool ShowInfoNeuerungenInDieserVersionAtStartup {
			get { return this.showInfoNeuerungenInDieserVersionAtStartup; }
			set { this.showInfoNeuerungenInDieserVersionAtStartup = value; }
		}
		public bool ShowMenuItem_Lizenzbedingungen {
			get { return this.showMenuItem_Lizenzbedingungen; }
			set { this.showMenuItem_Lizenzbedingungen = value; }
		}
		public bool AllgEinst_ShowGesetzliche {
			get { return this.allgEinst_ShowGesetzliche; }
			set { this.allgEinst_ShowGesetzliche = value; }
		}
		public bool AllgEinst_ShowBezeichnungen {
			get { return this.allgEinst_ShowBezeichnungen; }
			set { this.allgEinst_ShowBezeichnungen = value; }
		}
		public bool AllgEinst_ShowBURegeln {
			get { return this.allgEinst_ShowBURegeln; }
			set { this.allgEinst_ShowBURegeln = value; }
		}
		public bool AllgEinst_ShowGroupKernParameterGRV {
			get { return this.allgEinst_ShowGroupKernParameterGRV; }
			set { this.allgEinst_ShowGroupKernParameterGRV = value; }
		}
		public bool VorEinst_ShowAllgemein {
			get { return this.vorEinst_ShowAllgemein; }
			set { this.vorEinst_ShowAllgemein = value; }
		}
		public bool VorEinst_ShowRenditenKapital {
			get { return this.vorEinst_ShowRenditenKapital; }
			set { this.vorEinst_ShowRenditenKapital = value; }
		}
		public bool VorEinst_ShowAsset {
			get { return this.vorEinst_ShowAsset; }
			set { this.vorEinst_ShowAsset = value; }
		}
		public bool VorEinst_ShowRenditen {
			get { return this.vorEinst_ShowRenditen; }
			set { this.vorEinst_ShowRenditen = value; }
		}
		public bool VorEinst_ShowBAVDetails {
			get { return this.vorEinst_ShowBAVDetails; }
			set { this.vorEinst_ShowBAVDetails = value; }
		}
		public bool VorEinst_ShowAllKapital {
			get { return this.vorEinst_ShowAllKapital; }
			set { this.vorEinst_ShowAllKapital = value; }
		}
		/// <summary>
		/// Reads and writes kundeSpezEinst_ShowRenditenKapital; the KuSpezEinst_ properties all map
		/// to kundeSpezEinst_ fields in this way.
		/// </summary>
		public bool KuSpezEinst_ShowRenditenKapital {
			get { return this.kundeSpezEinst_ShowRenditenKapital; }
			set { this.kundeSpezEinst_ShowRenditenKapital = value; }
		}
		public bool KuSpezEinst_ShowAsset {
			get { return this.kundeSpezEinst_ShowAsset; }
			set { this.kundeSpezEinst_ShowAsset = value; }
		}
		public bool KuSpezEinst_ShowBAVDetails {
			get { return this.kundeSpezEinst_ShowBAVDetails; }
			set { this.kundeSpezEinst_ShowBAVDetails = value; }
		}
		public bool KuSpezEinst_ShowAllKapital {
			get { return this.kundeSpezEinst_ShowAllKapital; }
			set { this.kundeSpezEinst_ShowAllKapital = value; }
		}
		public bool Drucken_BearbeitenWord {
			get { return this.drucken_BearbeitenWord; }
			set { this.drucken_BearbeitenWord = value; }
		}
		public bool Drucken_SpeichernWord {
			get { return this.drucken_SpeichernWord; }
			set { this.drucken_SpeichernWord = value; }
		}
		public bool Drucken_BearbeitenPDF {
			get { return this.drucken_BearbeitenPDF; }
			set { this.drucken_BearbeitenPDF = value; }
		}
		public bool Drucken_SpeichernPDF {
			get { return this.drucken_SpeichernPDF; }
			set { this.drucken_SpeichernPDF = value; }
		}
		/// <summary>
		/// Unlike the other properties, this one delegates to getVersorgungswege and
		/// setVersorgungswege instead of the field. Reading it can therefore run
		/// initVersorgungswegeTexte on an empty collection, and any code that walks this class's
		/// properties, a property-based serializer included, triggers that fill.
		/// </summary>
		public CustomSettingsVersorgungswege Versorgungswege {
			get { return getVersorgungswege(); }
			// Stores the value through setVersorgungswege with no checks. Assigning null here
			// causes the next read of this property to fail in the size check of
			// getVersorgungswege.
			set { this.setVersorgungswege(value); }
		}
		public bool ShowBtnVorsorgeaufwendungenDetails {
			get { return this.showBtnVorsorgeaufwendungenDetails; }
			set { this.showBtnVorsorgeaufwendungenDetails = value; }
		}
		public bool ShowAllgemeinRentensteigerung {
			get { return this.showAllgemeinRentensteigerung; }
			set { this.showAllgemeinRentensteigerung = value; }
		}
		public bool ShowGrpLeistungsphase {
			get { return this.showGrpLeistungsphase; }
			set { this.showGrpLeistungsphase = value; }
		}
		/// <summary>
		/// The default is 2, and any int is stored; the property and getAnzahlRenditen always
		/// return the same value because they read one field.
		/// </summary>
		public int AnzahlRenditen {
			get { return this.anzahlRenditen; }
			set { this.anzahlRenditen = value; }
		}
		public bool ShowAllgemeinInflation {
			get { return this.showAllgemeinInflation; }
			set { this.showAllgemeinInflation = value; }
		}
		/// <summary>
		/// Starts at 0, since produktvariante has no initialiser, and accepts any int, just as
		/// setProduktvariante does.
		/// </summary>
		public int Produktvariante {
			get { return this.produktvariante; }
			set { this.produktvariante = value; }
		}
		public bool SteuersatzAnsparphaseAenderbar {
			get { return this.steuersatzAnsparphaseAenderbar; }
			set { this.steuersatzAnsparphaseAenderbar = value; }
		}
		public bool VorEinst_ShowWohnRiester {
			get { return this.vorEinst_ShowWohnRiester; }
			set { this.vorEinst_ShowWohnRiester = value; }
		}
		public bool KuSpezEinst_ShowWohnRiester {
			get { return this.kundeSpezEinst_ShowWohnRiester; }
			set { this.kundeSpezEinst_ShowWohnRiester = value; }
		}
		public bool ShowMenuItem_RiesterRentenVertrag {
			get { return this.showMenuItem_RiesterRentenVertrag; }
			set { this.showMenuItem_RiesterRentenVertrag = value; }
		}
		public bool ShowMenuItem_AGBs {
			get { return this.showMenuItem_AGBs; }
			set { this.showMenuItem_AGBs = value; }
		}
		public bool ShowMenuItem_Kundenservice {
			get { return this.showMenuItem_Kundenservice; }
			set { this.showMenuItem_Kundenservice = value; }
		}
		public bool ShowMenuItem_FachlicheHotline2 {
			get { return this.showMenuItem_FachlicheHotline2; }
			set { this.showMenuItem_FachlicheHotline2 = value; }
		}
		public bool KundenanzeigeMitGeburtsdatum {
			get { return this.kundenanzeigeMitGeburtsdatum; }
			set { this.kundenanzeigeMitGeburtsdatum = value; }
		}
		public bool SupressVersionInLizenzInfoScreen {
			get { return this.supressVersionInLizenzInfoScreen; }
			set { this.supressVersionInLizenzInfoScreen = value; }
		}
		public bool ShowMenuItem_BeratungAlsNeuesSzenarioSpeichern {
			get { return this.showMenuItem_BeratungAlsNeuesSzenarioSpeichern; }
			set { this.showMenuItem_BeratungAlsNeuesSzenarioSpeichern = value; }
		}
		public bool ShowMenuItem_DruckOptionen {
			get { return this.showMenuItem_DruckOptionen; }
			set { this.showMenuItem_DruckOptionen = value; }
		}
		public bool ShowMenuItem_Rechentools {
			get { return this.showMenuItem_Rechentools; }
			set { this.showMenuItem_Rechentools = value; }
		}
		public bool ShowMenuItem_Tariffinder {
			get { return this.showMenuItem_Tariffinder; }
			set { this.showMenuItem_Tariffinder = value; }
		}
		public bool ShowLogoInDruckOptionen {
			get { return this.showLogoInDruckOptionen; }
			set { this.showLogoInDruckOptionen = value; }
		}
		public bool ShowAllgemeinSteigerungPrivateKV {
			get { return this.showAllgemeinSteigerungPrivateKV; }
			set { this.showAllgemeinSteigerungPrivateKV = value; }
		}
		public bool Show_Voreinst_BtnAktienfondsInfo {
			get { return this.show_Voreinst_BtnAktienfondsInfo; }
			set { this.show_Voreinst_BtnAktienfondsInfo = value; }
		}

		public bool Show_Voreinst_BtnInfoBasisrente {
			get { return this.show_Voreinst_BtnInfoBasisrente; }
			set { this.show_Voreinst_BtnInfoBasisrente = value; }
		}
		public bool Show_Voreinst_BtnInfoLebensversicherung {
			get { return this.show_Voreinst_BtnInfoLebensversicherung; }
			set { this.show_Voreinst_BtnInfoLebensversicherung = value; }
		}
		public bool Show_Voreinst_BtnInfoRiester {
			get { return this.show_Voreinst_BtnInfoRiester; }
			set { this.show_Voreinst_BtnInfoRiester = value; }
		}
		public bool Show_Voreinst_BtnInfoPrivateRente {
			get { return this.show_Voreinst_BtnInfoPrivateRente; }
			set { this.show_Voreinst_BtnInfoPrivateRente = value; }
		}
		public bool Show_Voreinst_BtnInfoBAV {
			get { return this.show_Voreinst_BtnInfoBAV; }
			set { this.show_Voreinst_BtnInfoBAV = value; }
		}
		public bool Show_Voreinst_BtnInfoDZ {
			get { return this.show_Voreinst_BtnInfoDZ; }
			set { this.show_Voreinst_BtnInfoDZ = value; }
		}
		public bool Show_Voreinst_BtnInfoPF {
			get { return this.show_Voreinst_BtnInfoPF; }
			set { this.show_Voreinst_BtnInfoPF = value; }
		}
		public bool Show_Voreinst_BtnInfoPK {
			get { return this.show_Voreinst_BtnInfoPK; }
			set { this.show_Voreinst_BtnInfoPK = value; }
		}
		public bool Show_Voreinst_BtnInfoUK {
			get { return this.show_Voreinst_BtnInfoUK; }
			set { this.show_Voreinst_BtnInfoUK = value; }
		}
		public bool ShowMenuItem_Produkttour {
			get { return this.showMenuItem_Produkttour; }
			set { this.showMenuItem_Produkttour = value; }
		}
		public bool ShowAllgemeinGehaltssteigerung {
			get { return this.showAllgemeinGehaltssteigerung; }
			set { this.showAllgemeinGehaltssteigerung = value; }
		}
		public bool ShowButtonAblaufleistung {
			get { return this.showButtonAblaufleistung; }
			set { this.showButtonAblaufleistung = value; }
		}
		public bool ShowProduktvarianteInAuswahl {
			get { return this.showProduktvarianteInAuswahl; }
			set { this.showProduktvarianteInAuswahl = value; }
		}
		public bool ShowRenditeInvestmentfonds1 {
			get { return this.showRenditeInvestmentfonds1; }
			set { this.showRenditeInvestmentfonds1 = value; }
		}
		public bool ShowRenditeInvestmentfonds2 {
			get { return this.showRenditeInvestmentfonds2; }
			set { this.showRenditeInvestmentfonds2 = value; }
		}
		public bool ShowRenditeInvestmentfonds3 {
			get { return this.showRenditeInvestmentfonds3; }
			set { this.showRenditeInvestmentfonds3 = value; }
		}
		public bool ShowRenditeInvestmentfonds4 {
			get { return this.showRenditeInvestmentfonds4; }
			set { this.showRenditeInvestmentfonds4 = value; }
		}
		public bool ShowRenditeFondsentnahmeplan {
			get { return this.showRenditeFondsentnahmeplan; }
			set { this.showRenditeFondsentnahmeplan = value; }
		}
		public bool ShowWiederanlageGeldscheine {
			get { return this.showWiederanlageGeldscheine; }
			set { this.showWiederanlageGeldscheine = value; }
		}
		public bool ShowEinstellungenRiester {
			get { return this.showEinstellungenRiester; }
			set { this.showEinstellungenRiester = value; }
		}
		public bool ShowEinstellungReadOnly {
			get { return this.showEinstellungReadOnly; }
			set { this.showEinstellungReadOnly = value; }
		}
		public bool ShowEinstellungAllgemeineDatenReadOnly {
			get { return this.showEinstellungAllgemeineDatenReadOnly; }
			set { this.showEinstellungAllgemeineDatenReadOnly = value; }
		}
		public bool ShowBruttoGehaltRechnerGehaltsteigerung {
			get { return this.showBruttoGehaltRechnerGehaltsteigerung; }
			set { this.showBruttoGehaltRechnerGehaltsteigerung = value; }
		}
		/// <summary>
		/// The property name ShowMenuItem_Questionmark matches the method names, but the field it
		/// uses is showMenuItemQuestionmark, without the underscore.
		/// </summary>
		public bool ShowMenuItem_Questionmark {
			get { return this.showMenuItemQuestionmark; }
			set { this.showMenuItemQuestionmark = value; }
		}
		public bool ShowMenuItem_AusdruckKundenliste {
			get { return this.showMenuItem_AusdruckKundenliste; }
			set { this.showMenuItem_AusdruckKundenliste = value; }
		}
		public bool AllgEinst_ShowInfoGehaltssteigerung {
			get { return this.allgEinstShowInfoGehaltssteigerung; }
			set { this.allgEinstShowInfoGehaltssteigerung = value; }
		}
		public bool AllgEinst_ShowInfoInflation {
			get { return this.allgEinstShowInfoInflation; }
			set { this.allgEinstShowInfoInflation = value; }
		}
		public bool Show_KVBeitrag_InfoBeitragGKV {
			get { return this.showKVBeitragInfoBeitragGKV; }
			set { this.showKVBeitragInfoBeitragGKV = value; }
		}
		public bool Show_KVBeitrag_InfoBeitragGKVAbzug {
			get { return this.showKVBeitragInfoBeitragGKVAbzug; }
			set { this.showKVBeitragInfoBeitragGKVAbzug = value; }
		}
		public bool AllgEinst_ShowInfoRentensteigerung {
			get { return this.allgEinstShowInfoRentensteigerung; }
			set { this.allgEinstShowInfoRentensteigerung = value; }
		}
		public bool ShowBavArgbUmlageInput {
			get { return this.showBavArgbUmlageInput; }
			set { this.showBavArgbUmlageInput = value; }
		}
		/// <summary>
		/// The property returns a copy of the Point, so assigning StartseiteSiegelLocation.X
		/// directly is a compile error. Assign a whole Point, for example new Point(900, 237), to
		/// move the area.
		/// </summary>
		public Point StartseiteSiegelLocation {
			get { return this.startseiteSiegelLocation; }
			set { this.startseiteSiegelLocation = value; }
		}
		public Size StartseiteSiegelSize {
			get { return this.startseiteSiegelSize; }
			set { this.startseiteSiegelSize = value; }
		}
		/// <summary>
		/// LogoLocation and LogoSize start as Point.Empty and Size.Empty, because their fields have
		/// no initialiser.
		/// </summary>
		public Point LogoLocation {
			get { return this.logoLocation; }
			set { this.logoLocation = value; }
		}
		public Size LogoSize {
			get { return this.logoSize; }
			set { this.logoSize = value; }
		}
		public bool ShowApplicationLogo {
			get { return this.showApplicationLogo; }
			set { this.showApplicationLogo = value; }
		}
		public bool ShowStartseite {
			get { return this.showStartseite; }
			set { this.showStartseite = value; }
		}
		/// <summary>
		/// The property is named AllgEinst_ReadOnly, but the field it stores into is
		/// allgEinstReadOnly. No other read-only flag changes with it.
		/// </summary>
		public bool AllgEinst_ReadOnly {
			get { return this.allgEinstReadOnly; }
			set { this.allgEinstReadOnly = value; }
		}
		public bool ShowBeraterFirmenlogoBtnEinfuegen {
			get { return this.showBeraterFirmenlogoBtnEinfuegen; }
			set { this.showBeraterFirmenlogoBtnEinfuegen = value; }
		}
		public bool ShowBeraterFirmenlogoBtnLoeschen {
			get { return this.showBeraterFirmenlogoBtnLoeschen; }
			set { this.showBeraterFirmenlogoBtnLoeschen = value; }
		}
		public bool ShowBeraterTabBeiteiligungen {
			get { return this.showBeraterTabBeiteiligungen; }
			set { this.showBeraterTabBeiteiligungen = value; }
		}
		public bool ShowBeraterOmbusleuteEnabled {
			get { return this.showBeraterOmbusleuteEnabled; }
			set { this.showBeraterOmbusleuteEnabled = value; }
		}
		public bool ShowBeraterEingabeBeteiligungenEnabled {
			get { return this.showBeraterEingabeBeteiligungenEnabled; }
			set { this.showBeraterEingabeBeteiligungenEnabled = value; }
		}
		public bool ShowBeraterRegisterstelleEnabled {
			get { return this.showBeraterRegisterstelleEnabled; }
			set { this.showBeraterRegisterstelleEnabled = value; }
		}
		public bool ShowBeraterErlaubnisbehoerdeEnabled {
			get { return this.showBeraterErlaubnisbehoerdeEnabled; }
			set { this.showBeraterErlaubnisbehoerdeEnabled = value; }
		}
		public bool ShowBeraterVermittlerStatusEnabled {
			get { return this.showBeraterVermittlerStatusEnabled; }
			set { this.showBeraterVermittlerStatusEnabled = value; }
		}
		public bool ShowBeraterVermittlerStatusGrpMaklerVisible {
			get { return this.showBeraterVermittlerStatusGrpMaklerVisible; }
			set { this.showBeraterVermittlerStatusGrpMaklerVisible = value; }
		}
		public bool ShowBeraterBerufstaetigerFirmaEnabled {
			get { return this.showBeraterBerufstaetigerFirmaEnabled; }
			set { this.showBeraterBerufstaetigerFirmaEnabled = value; }
		}
		public bool ShowNavigationLogo {
			get { return this.showNavigationLogo; }
			set { this.showNavigationLogo = value; }
		}
		public bool ShowNavigationInfoButton {
			get { return this.showNavigationInfoButton; }
			set { this.showNavigationInfoButton = value; }
		}
		public bool ShowMenuItem_KundenUebersicht {
			get { return this.showMenuItemKundenUebersicht; }
			set { this.showMenuItemKundenUebersicht = value; }
		}
		public bool ShowRisikoAnalyse_Alterkasse {
			get { return this.showRisikoAnalyseAlterkasse; }
			set { this.showRisikoAnalyseAlterkasse = value; }
		}
		public bool ShowBeraterRegisternummer {
			get { return this.showBeraterRegisternummer; }
			set { this.showBeraterRegisternummer = value; }
		}
		/// <summary>
		/// As with the other Point and Size properties, reading returns a copy. Writing replaces
		/// only this header's location, not its size or the other header's values.
		/// </summary>
		public Point StartseiteRightHeader1Location {
			get { return this.startseiteRightHeader1Location; }
			set { this.startseiteRightHeader1Location = value; }
		}
		public Point StartseiteRightHeader2Location {
			get { return this.startseiteRightHeader2Location; }
			set { this.startseiteRightHeader2Location = value; }
		}
		public Size StartseiteRightHeader1Size {
			get { return this.startseiteRightHeader1Size; }
			set { this.startseiteRightHeader1Size = value; }
		}
		public Size StartseiteRightHeader2Size {
			get { return this.startseiteRightHeader2Size; }
			set { this.startseiteRightHeader2Size = value; }
		}
		public bool VorEinst_ShowHinweis {
			get { return this.vorEinstShowHinweis; }
			set { this.vorEinstShowHinweis = value; }
		}
		public bool StartseiteSupport {
			get { return this.startseiteSupport; }
			set { this.startseiteSupport = value; }
		}
		/// <summary>
		/// Starts with the default text from the field initialiser. Any string, null included, is
		/// stored and returned as given.
		/// </summary>
		public String StartseiteSupportText {
			get { return this.startseiteSupportText; }
			set { this.startseiteSupportText = value; }
		}
		public bool StartseiteSupportProduktTour {
			get { return this.startseiteSupportProduktTour; }
			set { this.startseiteSupportProduktTour = value; }
		}
		public bool StartseiteSupportOnlineNews {
			get { return this.startseiteSupportOnlineNews; }
			set { this.startseiteSupportOnlineNews = value; }
		}
		/// <summary>
		/// The getter uses the field name without this; it returns the same stored string as
		/// isStartseiteSupportHotlineText.
		/// </summary>
		public String StartseiteSupportHotlineText {
			get { return startseiteSupportHotlineText; }
			set { this.startseiteSupportHotlineText = value; }
		}
		public bool ShowMenuItem_Leitfaeden {
			get { return this.showMenuItemLeitfaeden; }
			set { this.showMenuItemLeitfaeden = value; }
		}
		public bool ShowMenuItem_Datenschutzerklaerung {
			get { return this.showMenuItemDatenschutzerklaerung; }
			set { this.showMenuItemDatenschutzerklaerung = value; }
		}
		public bool KuSpezEinst_ShowHinweis {
			get { return this.kundeSpezEinstShowHinweis; }
			set { this.kundeSpezEinstShowHinweis = value; }
		}
		public bool PieChart3D {
			get { return this.pieChart3D; }
			set { this.pieChart3D = value; }
		}
        /// <summary>
        /// Reads through isShowSteuernVorsorgeaufwendungen and writes through
        /// SetShowSteuernVorsorgeaufwendungen instead of the field. Both methods only return and
        /// store show_Steuern_Vorsorgeaufwendungen, so the property behaves like the plain ones
        /// around it and defaults to true.
        /// </summary>
        public bool ShowSteuernVorsorgeaufwendungen {
			get { return isShowSteuernVorsorgeaufwendungen(); }
			set { this.SetShowSteuernVorsorgeaufwendungen(value); }
        }
		/// <summary>
		/// Starts false, since showMenuItem_Internetsettings has no initialiser.
		/// </summary>
		public bool ShowMenuItem_Internetsettings {
			get { return this.showMenuItem_Internetsettings; }
			set { this.showMenuItem_Internetsettings = value; }
		}
		public bool AllgEinst_ShowHinweis {
			get { return this.allgEinst_ShowHinweis; }
			set { this.allgEinst_ShowHinweis = value; }
		}
        /// <summary>
        /// Starts false, since showMenuItem_Anwendungsfilme has no initialiser. It shares that
        /// field with setShowMenuItem_Anwendungsfilme and isShowMenuItem_Anwendungsfilme.
        /// </summary>
        public bool ShowMenuItem_Anwendungsfilme {
            get { return this.showMenuItem_Anwendungsfilme; }
            set { this.showMenuItem_Anwendungsfilme = value; }
        }
    }
}
