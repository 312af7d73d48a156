/*
 * Holds the application's configurable settings as one serializable object: flags, a log
 * configuration path, a list of program modules, resource names, two enum text lists and many
 * ClassReference entries that each carry a class name and an assembly name. Each setting lives in
 * one private field. That field is reached through a get/set method pair and, for most settings,
 * through a property of the same name, so a write through either path is seen by the other. The
 * constructor presets several references with default names. The module lookups scan the module
 * list by identifier, and getDefaultModul feeds the stored default identifier into that scan.
 */
using System;
using Common_Base.Application;
using Common_Base.Config.Entities.Types;
using Common_Base.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Base.Config.Entities
{
  /// <summary>
  /// Enthaelt alle im Programm konfigurierbaren Klassen bzw Einstellungen.
  /// </summary>
  [Serializable]
  public class ApplicationDefinition
  {
    /// <summary>
    /// Defaults to false, like openDefaultModul, because the constructor sets neither flag.
    /// </summary>
    private Boolean showSplashScreen;
    private ClassReference splashScreen;

    private ClassReference tasksAtStartup;

    private ClassReference tasksAtFirstStartup;

    private ClassReference lizenzInfoScreen;
    private ClassReference lizenzExpiredScreen;
    private ClassReference lizenzChecker;

    private ClassReference view;
    private ClassReference controller;
    private ClassReference modulNavigation;

    private ClassReference controlNeuerKunde;
    private ClassReference voreinstellungenNeuKunde;

    /// <summary>
    /// Left null by the constructor, so it stays null until a value is set.
    /// </summary>
    private String logConfigPath;

    private Boolean openDefaultModul;
    /// <summary>
    /// Every assignment to this field, from the constructor and from both setters, is a ListJN,
    /// which is what lets the Programme property cast it back to ListJN.
    /// </summary>
    private IListJN<ProgrammModul> programme;

    private ClassReference startupScreen;

    private ClassReference beraterdaten;
    private ClassReference kunde;
    private ClassReference updatemanager;
    private ClassReference anlagewuensche;
    private ClassReference versorgungsluecke;

    /// <summary>
    /// The only flag that starts as true; CheckLizenz, setCheckLizenz and isCheckLizenz all read or
    /// write this one field.
    /// </summary>
    private Boolean checkLizense = true;

    /// <summary>
    /// getDefaultModul looks up whatever identifier this holds, beginning with the empty string set
    /// here.
    /// </summary>
    private String defaultProgrammModul = String.Empty;

    /// <summary>
    /// The GeneralResources property casts this to ListJN, so a value passed to setGeneralResources
    /// must be a ListJN for that property to work.
    /// </summary>
    private IListJN<String> generalResources;

    /// <summary>
    /// EnumTextPairProvider gives no text to any enum value found here, and this check comes before
    /// all of its other rules.
    /// </summary>
    private IListJN<EnumTextPair> enumsNotAllowed;
    /// <summary>
    /// Supplies text for enum values whose type is absent from enums.xml, and replaces the text of
    /// values that enums.xml does list.
    /// </summary>
    private IListJN<EnumTextPair> enumsOther;

    private ClassReference convertKundendaten;

    private ClassReference beratungsprotokolldata;
    /// <summary>
    /// The only reference field the constructor leaves unset, so getBeratungsprotokollUI returns
    /// null until it is assigned.
    /// </summary>
    private ClassReference beratungsprotokollUI;
    private ClassReference beratendatenCore;
    private ClassReference noetigeSparrateUtil;

    /// <summary>
    /// Settings without a built-in default get an empty ClassReference, so their getters return an
    /// object rather than null until a setter replaces it. The preset ones carry a default class
    /// and assembly name that later configuration can overwrite.
    /// </summary>
    public ApplicationDefinition()
    {
      splashScreen = new ClassReference();

      tasksAtStartup = new ClassReference();
      tasksAtFirstStartup = new ClassReference();
      lizenzInfoScreen = new ClassReference();
      lizenzExpiredScreen = new ClassReference();
      lizenzChecker = new ClassReference();

      modulNavigation = new ClassReference();

      controlNeuerKunde = new ClassReference();
      voreinstellungenNeuKunde = new ClassReference();

      startupScreen = new ClassReference();

      beraterdaten = new ClassReference();
      // Preset class and assembly name; calling setBeraterdaten later replaces the whole reference
      // object, not just these two names.
      beraterdaten.setClassName("Common_UI.ApplicationFrames.BeraterDaten");
      beraterdaten.setAssemblyName("Common_UI.dll");

      programme = new ListJN<ProgrammModul>();

      view = new ClassReference();
      controller = new ClassReference();

      kunde = new ClassReference();
      kunde.setClassName("Common_Core.Model.Kundendaten.Kunde");
      kunde.setAssemblyName("Common_Core.dll");

      updatemanager = new ClassReference();
      updatemanager.setClassName("Common_UI.Updatemanager.Updatemanager");
      updatemanager.setAssemblyName("Common_UI.dll");

      anlagewuensche = new ClassReference();
      anlagewuensche.setClassName("Common_Core.Model.SzenarioDaten.Anlagewuensche");
      anlagewuensche.setAssemblyName("Common_Core.dll");

      versorgungsluecke = new ClassReference();
      versorgungsluecke.setClassName("Common_Core.Model.SzenarioDaten.Versorgungsluecke");
      versorgungsluecke.setAssemblyName("Common_Core.dll");
      noetigeSparrateUtil = new ClassReference();
      noetigeSparrateUtil.setClassName("Common_Core.Util.NoetigeSparrateUtil");
      noetigeSparrateUtil.setAssemblyName("Common_Core.dll");

      convertKundendaten = new ClassReference();
      convertKundendaten.setClassName("Common_Core.DatenKonvertierung.ConvertKundendaten");
      convertKundendaten.setAssemblyName("Common_Core.dll");

      beratendatenCore = new ClassReference();
      this.beratendatenCore.setClassName("Common_Core.Model.Beraterdaten.Beraterdaten");
      this.beratendatenCore.setAssemblyName("Common_Core.dll");

      // The three lists start empty, so EnumTextPairProvider sees no entries in them until
      // configuration fills them, instead of hitting null.
      generalResources = new ListJN<String>();
      enumsNotAllowed = new ListJN<EnumTextPair>();
      enumsOther = new ListJN<EnumTextPair>();

      // Goes through the setter and getter rather than the field; the result is the same as
      // assigning beratungsprotokolldata directly.
      this.setBeratungsprotokolldata(new ClassReference());
      this.getBeratungsprotokolldata().setClassName("Common_Core.Model.SzenarioDaten.Beratungsprotokoll");
      this.getBeratungsprotokolldata().setAssemblyName("Common_Core.dll");
    }

    public void setCheckLizenz(Boolean value) { this.checkLizense = value; }
    public Boolean isCheckLizenz() { return this.checkLizense; }

    public void setShowSplashScreen(Boolean value) { this.showSplashScreen = value; }
    public Boolean isShowSplashScreen() { return this.showSplashScreen; }

    public void setLizenzInfoScreen(ClassReference value) { this.lizenzInfoScreen = value; }
    public ClassReference getLizenzInfoScreen() { return this.lizenzInfoScreen; }

    public void setLizenzExpiredScreen(ClassReference value) { this.lizenzExpiredScreen = value; }
    public ClassReference getLizenzExpiredScreen() { return this.lizenzExpiredScreen; }

    public void setLizenzChecker(ClassReference value) { this.lizenzChecker = value; }
    public ClassReference getLizenzChecker() { return this.lizenzChecker; }

    public void setSplashScreen(ClassReference value) { this.splashScreen = value; }
    public ClassReference getSplashScreen() { return this.splashScreen; }

    public void setTasksAtStartup(ClassReference value) { this.tasksAtStartup = value; }
    public ClassReference getTasksAtStartup() { return this.tasksAtStartup; }

    public void setTasksAtFirstStartup(ClassReference value) { this.tasksAtFirstStartup = value; }
    public ClassReference getTasksAtFirstStartup() { return this.tasksAtFirstStartup; }

    public void setView(ClassReference value) { this.view = value; }
    public ClassReference getView() { return this.view; }

    public void setController(ClassReference value) { this.controller = value; }
    public ClassReference getController() { return this.controller; }

    public void setModulNavigation(ClassReference value) { this.modulNavigation = value; }
    public ClassReference getModulNavigation() { return this.modulNavigation; }

    public void setControlNeuerKunde(ClassReference value) { this.controlNeuerKunde = value; }
    public ClassReference getControlNeuerKunde() { return this.controlNeuerKunde; }

    public void setVoreinstellungenNeuKunde(ClassReference value) { this.voreinstellungenNeuKunde = value; }
    public ClassReference getVoreinstellungenNeuKunde() { return this.voreinstellungenNeuKunde; }

    public void setLogConfigPath(String value) { this.logConfigPath = value; }
    public String getLogConfigPath() { return this.logConfigPath; }

    public void setDefaultProgrammModul(String value) { this.defaultProgrammModul = value; }
    public String getDefaultProgrammModul() { return this.defaultProgrammModul; }

    public void setOpenDefaultModul(Boolean value) { this.openDefaultModul = value; }
    public Boolean isOpenDefaultModul() { return this.openDefaultModul; }

    /// <summary>
    /// Sorts the stored list in place and returns that same instance, so getProgramme and Programme
    /// see the sorted order afterwards as well. The order is whatever ListJN.sort applies to
    /// ProgrammModul.
    /// </summary>
    public IListJN<ProgrammModul> getSortierteProgrammliste()
    {
      this.programme.sort();
      return this.programme;
    }

    /// <summary>
    /// Replaces the whole list; passing null makes the lookups below throw, because foreach cannot
    /// iterate null.
    /// </summary>
    public void setProgramme(ListJN<ProgrammModul> value) { this.programme = value; }
    public IListJN<ProgrammModul> getProgramme() { return this.programme; }

    /// <summary>
    /// Delegates to getProgrammModul with the stored default identifier, so it returns null
    /// whenever that identifier matches no module.
    /// </summary>
    public ProgrammModul getDefaultModul()
    {
      return getProgrammModul(getDefaultProgrammModul());
    }

    /// <summary>
    /// Uses the same scan and comparison as getProgrammModul, so its result equals
    /// getProgrammModul(programmIdentifier) != null.
    /// </summary>
    public bool isExistsProgrammModul(String programmIdentifier)
    {
      foreach (ProgrammModul modul in getProgramme())
      {
        if (StringUtilJN.equals(modul.getProgrammIdentifier(), programmIdentifier))
        {
          return true;
        }
      }
      return false;
    }

    /// <summary>
    /// Returns the first module in list order whose identifier matches. With duplicate identifiers
    /// the later modules are never returned, and null means no match.
    /// </summary>
    public ProgrammModul getProgrammModul(String programmIdentifier)
    {
      foreach (ProgrammModul modul in getProgramme())
      {
        if (StringUtilJN.equals(modul.getProgrammIdentifier(), programmIdentifier))
        {
          return modul;
        }
      }
      return null;
    }

    public void setStartupScreen(ClassReference value) { this.startupScreen = value; }
    public ClassReference getStartupScreen() { return this.startupScreen; }
    public void setBeraterdaten(ClassReference value) { this.beraterdaten = value; }
    public ClassReference getBeraterdaten() { return this.beraterdaten; }
    public void setKunde(ClassReference value) { this.kunde = value; }
    public ClassReference getKunde() { return this.kunde; }
    public void setAnlagewuensche(ClassReference value) { this.anlagewuensche = value; }
    public ClassReference getAnlagewuensche() { return this.anlagewuensche; }
    public void setVersorgungsluecke(ClassReference value) { this.versorgungsluecke = value; }
    public ClassReference getVersorgungsluecke() { return this.versorgungsluecke; }
    public void setNoetigeSparrateUtil(ClassReference value) { this.noetigeSparrateUtil = value; }
    public ClassReference getNoetigeSparrateUtil() { return this.noetigeSparrateUtil; }
    public void setUpdatemanager(ClassReference value) { this.updatemanager = value; }
    public ClassReference getUpdatemanager() { return this.updatemanager; }


    public void setGeneralResources(IListJN<String> value) { this.generalResources = value; }
    public IListJN<String> getGeneralResources() { return this.generalResources; }

    /// <summary>
    /// Accepts any IListJN, but the EnumsNotAllowed property casts what is stored here to ListJN.
    /// </summary>
    public void setEnumsNotAllowed(IListJN<EnumTextPair> value) { this.enumsNotAllowed = value; }
    public IListJN<EnumTextPair> getEnumsNotAllowed() { return this.enumsNotAllowed; }
    /// <summary>
    /// Accepts any IListJN, but the EnumsOther property casts what is stored here to ListJN.
    /// </summary>
    public void setEnumsOther(IListJN<EnumTextPair> value) { this.enumsOther = value; }
    public IListJN<EnumTextPair> getEnumsOther() { return this.enumsOther; }

    #region Properties
    /// <summary>
    /// The properties below expose the same fields as the get/set methods, so code can mix both
    /// forms and still see one shared value.
    /// </summary>
    public Boolean CheckLizenz
    {
      get { return this.checkLizense; }
      set { this.checkLizense = value; }
    }

    public Boolean ShowSplashScreen
    {
      get { return this.showSplashScreen; }
      set { this.showSplashScreen = value; }
    }

    public ClassReference LizenzInfoScreen
    {
      get { return this.lizenzInfoScreen; }
      set { this.lizenzInfoScreen = value; }
    }

    public ClassReference LizenzExpiredScreen
    {
      get { return this.lizenzExpiredScreen; }
      set { this.lizenzExpiredScreen = value; }
    }

    public ClassReference LizenzChecker
    {
      get { return this.lizenzChecker; }
      set { this.lizenzChecker = value; }
    }


    public ClassReference SplashScreen
    {
      get { return this.splashScreen; }
      set { this.splashScreen = value; }
    }

    public ClassReference TasksAtStartup
    {
      get { return this.tasksAtStartup; }
      set { this.tasksAtStartup = value; }
    }

    public ClassReference TasksAtFirstStartup
    {
      get { return this.tasksAtFirstStartup; }
      set { this.tasksAtFirstStartup = value; }
    }

    public ClassReference View
    {
      get { return this.view; }
      set { this.view = value; }
    }

    public ClassReference Controller
    {
      get { return this.controller; }
      set { this.controller = value; }
    }

    public ClassReference ModulNavigation
    {
      get { return this.modulNavigation; }
      set { this.modulNavigation = value; }
    }

    public ClassReference ControlNeuerKunde
    {
      get { return this.controlNeuerKunde; }
      set { this.controlNeuerKunde = value; }
    }

    public ClassReference VoreinstellungenNeuKunde
    {
      get { return this.voreinstellungenNeuKunde; }
      set { this.voreinstellungenNeuKunde = value; }
    }

    public String LogConfigPath
    {
      get { return this.logConfigPath; }
      set { this.logConfigPath = value; }
    }

    public String DefaultProgrammModul
    {
      get { return this.defaultProgrammModul; }
      set { this.defaultProgrammModul = value; }
    }

    public Boolean OpenDefaultModul
    {
      get { return this.openDefaultModul; }
      set { this.openDefaultModul = value; }
    }

    /// <summary>
    /// The cast cannot fail for a non-null value, because every assignment to programme is a
    /// ListJN.
    /// </summary>
    public ListJN<ProgrammModul> Programme
    {
      get { return (ListJN<ProgrammModul>)this.programme; }
      set { this.programme = value; }
    }

    public ClassReference StartupScreen
    {
      get { return this.startupScreen; }
      set { this.startupScreen = value; }
    }

    public ClassReference Beraterdaten
    {
      get { return this.beraterdaten; }
      set { this.beraterdaten = value; }
    }

    public ClassReference Kunde
    {
      get { return this.kunde; }
      set { this.kunde = value; }
    }

    public ClassReference Anlagewuensche
    {
      get { return this.anlagewuensche; }
      set { this.anlagewuensche = value; }
    }

    public ClassReference Versorgungsluecke
    {
      get { return this.versorgungsluecke; }
      set { this.versorgungsluecke = value; }
    }

    public ClassReference NoetigeSparrateUtil
    {
      get { return this.noetigeSparrateUtil; }
      set { this.noetigeSparrateUtil = value; }
    }

    public ClassReference Updatemanager
    {
      get { return this.updatemanager; }
      set { this.updatemanager = value; }
    }


    /// <summary>
    /// Throws InvalidCastException if setGeneralResources stored an IListJN that is not a ListJN.
    /// </summary>
    public ListJN<String> GeneralResources
    {
      get { return (ListJN<String>)this.generalResources; }
      set { this.generalResources = value; }
    }

    /// <summary>
    /// Read-only; the list can be replaced only through setEnumsNotAllowed, and the value read
    /// through the getter is cast to ListJN.
    /// </summary>
    public ListJN<EnumTextPair> EnumsNotAllowed
    {
      get { return (ListJN<EnumTextPair>)this.getEnumsNotAllowed(); }
    }

    /// <summary>
    /// Read-only like EnumsNotAllowed; replacement goes through setEnumsOther, and the same ListJN
    /// cast applies.
    /// </summary>
    public ListJN<EnumTextPair> EnumsOther
    {
      get { return (ListJN<EnumTextPair>)this.getEnumsOther(); }
    }

    public ClassReference ConvertKundendaten
    {
      get { return convertKundendaten; }
      set { convertKundendaten = value; }
    }

    public ClassReference Beratungsprotokolldata
    {
      get { return beratungsprotokolldata; }
      set { beratungsprotokolldata = value; }
    }

    public ClassReference BeratungsprotokollUI
    {
      get { return beratungsprotokollUI; }
      set { beratungsprotokollUI = value; }
    }

    /// <summary>
    /// Backed by the field beratendatenCore, the same field that setBeraterdatenCore and
    /// getBeraterdatenCore use.
    /// </summary>
    public ClassReference BeraterdatenCore
    {
      get { return beratendatenCore; }
      set { beratendatenCore = value; }
    }

    #endregion
    /// <summary>
    /// These method pairs follow the region but use the same fields as the ConvertKundendaten,
    /// Beratungsprotokolldata, BeratungsprotokollUI and BeraterdatenCore properties above.
    /// </summary>
    public void setConvertKundendaten(ClassReference value) { this.convertKundendaten = value; }
    public ClassReference getConvertKundendaten() { return this.convertKundendaten; }
    public void setBeratungsprotokolldata(ClassReference value) { this.beratungsprotokolldata = value; }
    public ClassReference getBeratungsprotokolldata() { return this.beratungsprotokolldata; }
    public void setBeratungsprotokollUI(ClassReference value) { this.beratungsprotokollUI = value; }
    public ClassReference getBeratungsprotokollUI() { return this.beratungsprotokollUI; }
    public void setBeraterdatenCore(ClassReference value) { this.beratendatenCore = value; }
    public ClassReference getBeraterdatenCore() { return this.beratendatenCore; }
  }
}
