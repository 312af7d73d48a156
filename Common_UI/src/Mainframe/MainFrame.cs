/*
 * The main application window hosts one module content control at a time inside UINavigation, with
 * a module navigation panel on the left and a start page. It shows or hides menu entries and
 * buttons according to ConfigManager settings. User actions are not carried out here: handlers
 * raise the request events (load, new, save, close, module change, scenario change, shutdown), and
 * subscribers do the work. The frame is updated from outside through addControl,
 * addModulNavigation, setSzenarien, enableSave and the controller's ModulGeaendert event. Most
 * handlers first check AppContextProvider.SaveInProgress, which the save handlers set, and the
 * updatingSzenarioBox and updatingModul flags suppress scenario loads and module changes while the
 * frame rebuilds its own controls.
 */
namespace Common_UI.Mainframe
{
    using Common_Base.Application;
    using Common_Base.Config;
    using Common_Base.Config.Entities;
    using Common_Base.Config.Entities.Interfaces;
    using Common_Base.Config.Entities.Types;
    using Common_Base.Config.Util;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.ApplicationContext;
    using Common_Core.Model.Beraterdaten;
    using Common_Core.Model.Kundendaten;
    using Common_Core.UserConfig;
    using Common_Core.UserConfig.Util;
    using Common_Core.Util;
    using EvraRia.IO;
    using EvraRia.Util;
    using Common_Print.TextGenerators;
    using Common_UI;
    using Common_UI.ApplicationFrames;
    using Common_UI.ApplicationFrames.Rechentools;
    using Common_UI.ApplicationImplementation.Base;
    using Common_UI.Application.Interfaces;
    using Common_UI.Delegates;
    using Common_UI.Navigation;
    using Common_UI.Util;
    using Common_UI.VisualStyle;
    using Infragistics.Win.Layout;
    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinEditors;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Reflection;
    using System.Windows.Forms;

    public class MainFrame : Form, IView, IApplicationNavigation
    {
        /// <summary>
        /// Raised by doRequestLoadSzenario with the SzenarioInformationen the user picked in
        /// cmbSzenarien.
        /// </summary>
        public event RequestSzenarioChange requestLoadSzenario;
        /// <summary>
        /// The request events carry an object and a company flag. Load and new pass the selected
        /// customer, or null, together with whether it is a company. Save, save-as and shutdown are
        /// always raised with false as the flag.
        /// </summary>
        public event RequestOperation requestLoad;
        public event RequestOperation requestNew;
        public event RequestOperation requestSave;
        public event RequestOperation requestSaveAs;
        public event RequestOperation requestApplicationShutdown;
        /// <summary>
        /// Raised with the ProgrammModul to switch to, or with null for the start page, together
        /// with the company flag current at the time of the request.
        /// </summary>
        public event RequestModulChange requestChangeToModul;

        /// <summary>
        /// Its return value decides whether follow-up steps run, as in btnStartSeite_Click; the
        /// frame always calls it with false.
        /// </summary>
        public event RequestOperationBool requestClose;
        /// <summary>
        /// Company mode. The constructor sets it from the standalone-company setting, and
        /// setSzenarien sets it again for each loaded program. It decides which modules
        /// createBeratungsMenu lists, and it travels with every module-change request.
        /// </summary>
        private bool isUnternehmen;
        /// <summary>
        /// Fixed to UINavigation in the constructor. addControl and mController_ModulGeaendert add,
        /// remove and show module content through this reference.
        /// </summary>
        private readonly Control pnlElement;
        /// <summary>
        /// The content control currently hosted in pnlElement, or null before the first addControl
        /// call. It is kept so the next addControl or a return to the start page can remove it.
        /// </summary>
        private IControl control;
        /// <summary>
        /// Set through registerController or setController. MainFrame_HelpRequested casts it to
        /// BaseController.
        /// </summary>
        private IController controller;
        /// <summary>
        /// True only while setSzenarien refills cmbSzenarien, so that value changes made in code do
        /// not trigger a scenario load.
        /// </summary>
        private bool updatingSzenarioBox;
        /// <summary>
        /// Filled in CustomInitialization when an application context exists. Its sorted program
        /// list feeds createBeratungsMenu and startProgrammModul(string).
        /// </summary>
        private ApplicationDefinition applicationDefinition;

        protected ToolStripMenuItem kundenspezifischeEinstellungenToolStripMenuItem;
        protected ToolStripMenuItem beratungAlsNeuesSzenarioSpeichernToolStripMenuItem;
        protected ToolStripMenuItem beratungSpeichernToolStripMenuItem;
        protected ToolStripMenuItem neuenKundenErfassenToolStripMenuItem;
        protected ToolStripMenuItem kundenuebersichtOeffnenToolStripMenuItem;
        protected ToolStripMenuItem dateiToolStripMenuItem;
        protected ToolStripMenuItem beendenToolStripMenuItem;
        protected ToolStripMenuItem optionenToolStripMenuItem;
        protected ToolStripMenuItem allgemeinGueltigeEinstellungen;
        protected UltraPanel topPanel;

        protected ToolStripMenuItem voreinstellungenNeuKunden;
        protected ToolStripMenuItem beraterdatenToolStripMenuItem;
        protected ToolStripMenuItem datenEingebenToolStripMenuItem;
        protected ToolStripMenuItem erstinformationenToolStripMenuItem;
        protected ToolStripMenuItem impressumToolStripMenuItem;
        protected ToolStripMenuItem lizenzbedingungenToolStripMenuItem;
        public MenuStrip menuStrip1;
        protected ToolStripMenuItem extrasToolStripMenuItem;
        protected ToolStripMenuItem beratungsverzichtToolStripMenuItem;
        private ToolStripMenuItem druckoptionenToolStripMenuItem;
        public ToolStripMenuItem infosToolStripMenuItem;
        private ToolStripMenuItem neuerungenInVersionXToolStripMenuItem;
        protected UltraPanel pnlHeader;
        protected UltraLabel lblName;
        protected ToolStripMenuItem kundenimportexportToolStripMenuItem;
        private ToolStripMenuItem kundendatenImportierenToolStripMenuItem;
        private ToolStripMenuItem kundendatenExportierenToolStripMenuItem;
        private ToolStripMenuItem formulareToolStripMenuItem;
        private ToolStripMenuItem personenSachversicherungenToolStripMenuItem;
        /// <summary>
        /// Uses the same click handler as beratungsverzichtToolStripMenuItem, but sits under Extras
        /// and has its own visibility setting.
        /// </summary>
        private ToolStripMenuItem beratungsverzichtToolStripMenuItemBRINONO;
        private ToolStripMenuItem taschenrechnerToolStripMenuItem;
        private ToolStripMenuItem fachinhalteStartseiteToolStripMenuItem;
        private ToolStripMenuItem rechenToolsToolStripMenuItem;
        protected ToolStripMenuItem hotlineToolStripMenuItem;
        protected ToolStripMenuItem formulareQuaremexToolStripMenuItem;
        protected ToolStripMenuItem formulareFuerBeratungenQuaremexToolStripMenuItem;
        protected ToolStripMenuItem infoToolStripMenuItem;
        private ToolStripMenuItem riesterRentenVertragToolStripMenuItem;
        private ToolStripMenuItem aGBsToolStripMenuItem;
        private ToolStripMenuItem kundenserviceToolStripMenuItem;
        private ToolStripMenuItem rechentoolsToolStripMenuItem1;
        private ToolStripMenuItem zinseszinsRechnerToolStripMenuItem;
        private ToolStripMenuItem darlehenRechnerToolStripMenuItem;
        private ToolStripMenuItem lebenserwatungsRechnerToolStripMenuItem;
        private ToolStripMenuItem bruttoNettoRechnerToolStripMenuItem;
        private ToolStripMenuItem tariffinderToolStripMenuItem;
        /// <summary>
        /// Shares hotlineToolStripMenuItem_Click with the hotline entry in the Support menu; the
        /// two differ only in their menu and visibility flag.
        /// </summary>
        public ToolStripMenuItem fachlicheHotline2ToolStripMenuItem;
        public ToolStripMenuItem onlineUpdateToolStripMenuItem;
        public ToolStripMenuItem toolStripMenuItem;
        public ToolStripMenuItem hilfeToolStripMenuItem;
        private ToolStripMenuItem newsZurVorsorgeberatungOnlineToolStripMenuItem;
        private ToolStripMenuItem tariffinderToolStripMenuItem1;
        private ToolStripMenuItem unternehmensuebersichtOeffnenToolStripMenuItem;
        private ToolStripMenuItem NeuesUnternehmenErfassenToolStripMenuItem;
        private ToolStripMenuItem produkttourToolStripMenuItem;
        private ToolStripMenuItem costAverageEffektBentinformelToolStripMenuItem;
        private ToolStripMenuItem inflationsRechnerToolStripMenuItem;
        private ToolStripMenuItem ausdruckKundenlisteToolStripMenuItem;
        protected UltraPictureBox pcbLogo;
        protected UltraButton btnStartSeite;
        protected UltraButton btnNeuerKunde;
        protected UltraButton btnKundenUebersicht;
        protected UltraButton btnSpeichern;
        /// <summary>
        /// The start page covers the same area as UINavigation and the left panel.
        /// registerController hands it to the controller as application navigation.
        /// </summary>
        private StartSeite startSeite1;
        /// <summary>
        /// True while module panels or the module toolbar are rearranged. startProgrammModul drops
        /// requests while it is set.
        /// </summary>
        private bool updatingModul;
        protected ToolStrip toolStrip1;
        protected UltraComboEditor cmbSzenarien;
        protected UltraLabel lblSzenario;
        protected UltraLabel lblBeratung;
        protected UltraPanel flowLayoutPanel1;
        protected UltraPanel mLeftPanel;
        /// <summary>
        /// Public navigation host. The constructor aliases it as pnlElement, so the same control
        /// also hosts module content.
        /// </summary>
        public ApplicationNavigationControl UINavigation;
        /// <summary>
        /// The module chooser. createBeratungsMenu rebuilds its dropdown, and its text shows the
        /// name of the current or selected module.
        /// </summary>
        public ToolStripDropDownButton tsbtnBeratungsauswahl;
        /// <summary>
        /// Header strip holding the customer name, the module chooser and the scenario combo. It
        /// stays hidden until a module becomes active.
        /// </summary>
        public UltraPanel pnlData;
        private ToolStripMenuItem leitfaedenToolStripMenuItem;
        private IContainer components;
        private ToolStripMenuItem interneteinstellungenToolStripMenuItem;
        private ToolStripMenuItem anwendungsfilmeToolStripMenuItem;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        private ToolStripMenuItem anlegerprofilFINDERToolStripMenuItem;
        protected ToolStripMenuItem anlegerprofilFINDERExtrasToolStripMenuItem;
        protected ToolStripMenuItem garantieschieberToolStripMenuItem;
        protected ToolStripMenuItem fondsanlagenOPTIMIERERToolStripMenuItem;
        protected ToolStripMenuItem beratungsmoduleOnlineToolStripMenuItem;
        protected ToolStripMenuItem datenschutzerklaerungToolStripMenuItem;
        protected ToolStripMenuItem solirentenRECHNERToolStripMenuItem;

        /// <summary>
        /// All configuration-driven setup is skipped when there is no application context, for
        /// example in the designer. The two init methods still run and check the context
        /// themselves.
        /// </summary>
        public MainFrame()
        {
            // This must run first: every field used below, including UINavigation, startSeite1 and
            // the buttons, is created there.
            InitializeComponent();

            // Assigned before any configuration is read, so addControl has a host even when no
            // application context exists.
            pnlElement = UINavigation;
            if (AppContextProvider.getApplicationContext() != null)
            {
                // The initial company mode comes from the standalone-company setting. setSzenarien
                // replaces it once a customer's program is known.
                setIsUnternehmen(ConfigManager.getInstance().getApplicationSettings().isStandaloneUnternehmen());
                // Toolbar button images are loaded from the resource helper by file name and
                // replace the designer appearance images.
                btnKundenUebersicht.Appearance.Image = ResourceHelper.getResourceImage("KundenUebersicht.png");
                btnNeuerKunde.Appearance.Image = ResourceHelper.getResourceImage("NeuerKunde.png");
                btnSpeichern.Appearance.Image = ResourceHelper.getResourceImage("Speichern.png");
                btnStartSeite.Appearance.Image = ResourceHelper.getResourceImage("Auswahl.png");

                infoToolStripMenuItem.Image = ResourceHelper.getResourceImage("infoToolStrip.png");

                // With the logo enabled, its position and size come from the UI settings and
                // override the designer values of 781,24 and 100 by 50. Otherwise the logo box is
                // hidden.
                if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowApplicationLogo())
                {
                    pcbLogo.Location = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getLogoLocation();
                    pcbLogo.Size = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getLogoSize();
                    pcbLogo.Image = ResourceHelper.getResourceImage("logo.png");

                    pcbLogo.BringToFront();
                }
                else
                {
                    pcbLogo.Visible = false;
                }

                // Start page visibility follows the UI setting. CustomInitialization reads the
                // same setting again and also brings the page to the front when it is shown.
                startSeite1.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowStartseite();
                // With exactly one program and no single-program module, module selection and the
                // start button are hidden. The scenario controls are moved left into the freed
                // space.
                if ((ConfigManager.getInstance().getApplicationDefinition().getProgramme().size() == 1) && !ConfigManager.getInstance().getApplicationSettings().isHasSingleProgramModul())
                {
                    tsbtnBeratungsauswahl.Visible = false;
                    toolStrip1.Visible = false;
                    lblBeratung.Visible = false;
                    btnStartSeite.Visible = false;
                    // The scenario label takes the x position the hidden Beratung label has in the
                    // designer, and the combo moves next to it.
                    lblSzenario.Location = new Point(216, 4);
                    cmbSzenarien.Location = new Point(287, 4);
                }

                // The window icon is built from a resource stream rather than from a designer
                // resource.
                Icon = new Icon(ResourceHelper.getResourceStream("toolicon.ico"));
            }

            // CustomInitialization sets the title to the bare application name. BaseInitialization
            // runs afterwards and appends the product version, so this order decides the final
            // title.
            CustomInitialization();
            BaseInitialization();
        }

        /// <summary>
        /// The what's-new box appears only when the UI setting allows it and this is the first
        /// start recorded in the startup settings.
        /// </summary>
        private static void showShowInfoNeuerungenInDieserVersion()
        {
            if (!(ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowInfoNeuerungenInDieserVersionAtStartup()) ||
                !ConfigManager.getInstance().getStartupSettings().isFirstApplicationStartup())
            {
                return;
            }

            // Same title text as the version menu entry built in CustomInitialization, so the box
            // and the menu name the same product version.
            String title = "Neuerungen in Version " + VersionUtilJN.getApplicationProduktversion();
            new HTMLInfoBox("InfoNeuerungen", title, title).ShowDialog();
        }

        /// <summary>
        /// Each call creates a fresh text generator, so every document dialog gets its own
        /// instance.
        /// </summary>
        private static TXTextGenErstinformationen getTXTextGenErstinformationen()
        {
            return new TXTextGenErstinformationen();
        }

        private static TXTextGenVerzichtserklaerung getTXTextGenVerzichtserklaerung()
        {
            return new TXTextGenVerzichtserklaerung();
        }

        /// <summary>
        /// The initial filename is the Erstinformationen name and is used only by the default
        /// branch. Example: advisor Muster, Max, date 01.02.2024 gives
        /// "Muster_Max_Erstinformationen_01.02.2024", with the date format taken from
        /// toShortDateString.
        /// </summary>
        private static DokumentenAnsichtDOC getDokumentenAnsichtDOC(Dokumententyp doctype)
        {
            // The advisor data is read once and reused for the file name in every branch below.
            Beraterdaten beraterdaten = UserConfigManager.getInstance().getBeraterdaten();
            string filename = beraterdaten.getBerater().getName()
                          + "_" + beraterdaten.getBerater().getVorname() + "_Erstinformationen_"
                          + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            // Each known type rebuilds the file name with its own document word. For
            // BERATUNGSVERZICHT_TYP, advisor Muster, Max gives "Muster_Max_Verzichtserklärung_"
            // followed by the short calculation date.
            switch(doctype)
            {
                case Dokumententyp.ERSTINFORMATION_TYP:
                    filename = beraterdaten.getBerater().getName()
                    + "_" + beraterdaten.getBerater().getVorname() + "_Erstinformationen_"
                    + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
                    // Dialog title, text generator and file name all match the document type. The
                    // two trailing flags are false for both documents.
                    return new DokumentenAnsichtDOC("Erstinformationen", getTXTextGenErstinformationen(), filename, false, false);
                case Dokumententyp.BERATUNGSVERZICHT_TYP:
                    filename = beraterdaten.getBerater().getName()
                    + "_" + beraterdaten.getBerater().getVorname() + "_Verzichtserklärung_"
                    + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
                    return new DokumentenAnsichtDOC("Verzichtserklärung", getTXTextGenVerzichtserklaerung(), filename, false, false);
                // Any other enum value falls back to the Erstinformationen dialog, using the file
                // name built before the switch.
                default:
                    return new DokumentenAnsichtDOC("Erstinformationen", getTXTextGenErstinformationen(), filename, false, false);
            }
        }

        /// <summary>
        /// Handlers compare this result to null to detect that no customer is loaded. The
        /// application context itself must exist for the cast and the call to run.
        /// </summary>
        protected Kunde getKunde()
        {
            return ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
        }
        
        /// <summary>
        /// Unlike CustomInitialization this is not virtual, so derived frames can replace the menu
        /// setup but not this title step.
        /// </summary>
        protected void BaseInitialization()
        {
            if (AppContextProvider.getApplicationContext() != null)
            {
                Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName()
                    + " " + VersionUtilJN.getApplicationProduktversion();
            }

            Refresh();
        }

        /// <summary>
        /// Returns the same control that hosts module content, exposed through the navigation
        /// interface.
        /// </summary>
        public IApplicationNavigationControl getApplicationNavigationControl()
        {
            return UINavigation;
        }

        public void setApplicationDefinition(ApplicationDefinition value)
        {
            applicationDefinition = value;
        }

        public ApplicationDefinition getApplicationDefinition()
        {
            return applicationDefinition;
        }

        /// <summary>
        /// Hooks up the navigation control through its init; deRegisterModel reverses it with
        /// deInit.
        /// </summary>
        public virtual void registerModel()
        {
            UINavigation.init();
        }

        public virtual void deRegisterModel()
        {
            UINavigation.deInit();
        }

        /// <summary>
        /// Virtual, so derived frames can replace the menu configuration. Each menu entry's
        /// visibility comes from the UI settings.
        /// </summary>
        protected virtual void CustomInitialization()
        {
            if (AppContextProvider.getApplicationContext() != null)
            {
                Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
                // Stored here because createBeratungsMenu, further down in this method, reads the
                // program list through getApplicationDefinition.
                setApplicationDefinition(ConfigManager.getInstance().getApplicationDefinition());

                // The header strip stays hidden until mController_ModulGeaendert shows it for an
                // active module.
                pnlData.Visible = false;

                // With customer management each entry follows its own UI flag; the save entry
                // keeps its designer visibility.
                if (ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung())
                {
                    kundenimportexportToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_KundenExportImport();
                    beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_BeratungAlsNeuesSzenarioSpeichern();
                    kundenuebersichtOeffnenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_KundenUebersicht();
                    // The new-customer entry is driven by the same UI flag as the overview entry,
                    // so both appear or disappear together.
                    neuenKundenErfassenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_KundenUebersicht();
                }
                else
                {
                    // Without customer management, the customer overview is hidden. Company
                    // management alone keeps import and export. Without either, saving is removed
                    // and "new customer" becomes a plain "new entry" in the overview button's
                    // place.
                    kundenuebersichtOeffnenToolStripMenuItem.Visible = false;
                    if (ConfigManager.getInstance().getApplicationSettings().isHatUnternehmensverwaltung())
                    {
                        kundenimportexportToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_KundenExportImport();
                        // With company management alone, import and export follow their flag but
                        // the new-customer entry is hidden. The company entries set further down
                        // handle creation.
                        neuenKundenErfassenToolStripMenuItem.Visible = false;
                    }
                    else
                    {
                        beratungSpeichernToolStripMenuItem.Visible = false;
                        beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Visible = false;
                        kundenimportexportToolStripMenuItem.Visible = false;
                        pnlData.Visible = false;
                        btnKundenUebersicht.Visible = false;
                        btnSpeichern.Visible = false;
                        // The new-entry button moves to the overview button's spot. It also
                        // becomes 135 by 27 pixels instead of its designer size of 172 by 27, so
                        // it no longer leaves a gap.
                        btnNeuerKunde.Location = btnKundenUebersicht.Location;
                        btnNeuerKunde.Text = "Neue Eingabe";
                        btnNeuerKunde.Size = new Size(135, 27);
                        neuenKundenErfassenToolStripMenuItem.Text = "Neue Eingabe";
                    }
                }
                
                // From here on the entries take their visibility from the settings one by one,
                // after the management-dependent block above has run.
                ausdruckKundenlisteToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_AusdruckKundenliste();
                // Both company entries depend on the company management setting, not on a UI flag.
                unternehmensuebersichtOeffnenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().isHatUnternehmensverwaltung();
                NeuesUnternehmenErfassenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().isHatUnternehmensverwaltung();
                beraterdatenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Beraterdaten();
                erstinformationenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Erstinformationen();
                beratungsverzichtToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Beratungsverzicht();
                optionenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Einstellungen();
                allgemeinGueltigeEinstellungen.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_AllgemeineEinstellungen();
                voreinstellungenNeuKunden.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_VorEinstellungenNeuKunde();
                kundenspezifischeEinstellungenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_KundenSpezifischeEinstellungen();
                formulareQuaremexToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_FormulareQuareMex();
                extrasToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Extras();
                formulareToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Formulare();
                personenSachversicherungenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_PersonenSachversicherungen();
                beratungsverzichtToolStripMenuItemBRINONO.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_BeratungsverzichtBRINONO();
                taschenrechnerToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Taschenrechner();
                riesterRentenVertragToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_RiesterRentenVertrag();
                druckoptionenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_DruckOptionen();
                rechentoolsToolStripMenuItem1.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Rechentools();
                tariffinderToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Tariffinder();
                anwendungsfilmeToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Anwendungsfilme();
                newsZurVorsorgeberatungOnlineToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_NewsVorsorgeberatung();
                infosToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Support();
                hotlineToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_FachlicheHotline();
                // The hotline entry's label comes from settings. hotlineToolStripMenuItem_Click
                // uses the same text as the dialog title, so label and dialog match.
                hotlineToolStripMenuItem.Text = ConfigManager.getInstance().getApplicationSettings().getInfoButtonText2();
                kundenserviceToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Kundenservice();
                produkttourToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Produkttour();
                toolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Questionmark();
                hilfeToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Hilfe();
                interneteinstellungenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Internetsettings();
                onlineUpdateToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_OnlineUpdate();
                // This entry uses the same flag as the startup what's-new box. The next line
                // replaces the designer text "Version X" with the real product version.
                neuerungenInVersionXToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowInfoNeuerungenInDieserVersionAtStartup();
                neuerungenInVersionXToolStripMenuItem.Text = "Neuerungen in Version " + VersionUtilJN.getApplicationProduktversion();
                lizenzbedingungenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Lizenzbedingungen();
                // The info entry is always hidden here, whatever the settings say.
                infoToolStripMenuItem.Visible = false;
                aGBsToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_AGBs();
                fachlicheHotline2ToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_FachlicheHotline2();
                leitfaedenToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Leitfaeden();
                datenschutzerklaerungToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowMenuItem_Datenschutzerklaerung();
                // Shown only when the application definition contains a module with the identifier
                // APF.
                anlegerprofilFINDERToolStripMenuItem.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("APF");
                // The top-level Tariffinder entry depends on the tariff finder setting rather than
                // on a UI flag.
                tariffinderToolStripMenuItem1.Visible = ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder();
                
                // The module menu is built only for multi-program setups. setSzenarien rebuilds it
                // later with the mode of the loaded customer.
                if (ConfigManager.getInstance().getApplicationDefinition().getProgramme().size() > 1)
                {
                    // At this point isUnternehmen still holds the standalone setting from the
                    // constructor, so the first menu reflects that mode.
                    createBeratungsMenu();
                }

                // A company logo shipped with the installation is recorded in the advisor data
                // only when the advisor's own path has no logo file. An existing advisor logo is
                // never overwritten.
                if (FileUtilJN.existsFile("img\\firmenlogo.jpg"))
                {
                    // The advisor path and the file name are joined by plain concatenation, so the
                    // configured path needs its own trailing separator for the check to find the
                    // file.
                    if (!FileUtilJN.existsFile(ConfigManager.getInstance().getApplicationSettings().getCommonPathBerater()
                        + "firmenlogo.jpg"))
                    {
                        Beraterdaten beraterdaten = UserConfigManager.getInstance().getBeraterdaten();
                        // The advisor record stores the relative installation path, not a copy of
                        // the file, and is saved at once.
                        beraterdaten.getBerater().setFirmenlogo("img\\firmenlogo.jpg");
                        BeraterdatenUtil.save(beraterdaten);
                    }
                }

                // A shown start page is moved in front of UINavigation and the left panel, which
                // share its area.
                if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowStartseite())
                {
                    startSeite1.BringToFront();
                }
                else
                {
                    startSeite1.Visible = false;
                }

                // Customer-dependent entries stay disabled until a module is active;
                // mController_ModulGeaendert enables them.
                toggleMenuItems(false);
                // Double buffering is applied to every child created by InitializeComponent,
                // recursively.
                EnableDoubleBuffer(this);

                foreach(ToolStripItem item in toolStrip1.Items)
                {
                    // Toolbar items take the main-frame font color from the visual style. This
                    // overrides the designer color of the module chooser.
                    item.ForeColor = ConfigManager.getInstance().getVisualStyle().getFontColorTextMainframe().getColorValue();
                }

            }

            // Runs even without an application context, for example in the designer.
            Refresh();
        }

        /// <summary>
        /// These entries need a loaded module or customer. They are toggled together as a group.
        /// </summary>
        protected void toggleMenuItems(bool flag)
        {
            // Called with false from CustomInitialization and when mController_ModulGeaendert
            // returns to the start page, and with true when a module becomes active.
            personenSachversicherungenToolStripMenuItem.Enabled = flag;
            beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Enabled = flag;
            beratungSpeichernToolStripMenuItem.Enabled = flag;
            kundenspezifischeEinstellungenToolStripMenuItem.Enabled = flag; 
        }

        /// <summary>
        /// Only one content control is hosted at a time. The previous one is removed from
        /// pnlElement, and the new one goes into pnlElement.
        /// </summary>
        public void addControl(IControl control1)
        {
            // On the first call control is null, so nothing is removed. The casts require every
            // IControl passed in to be a Control.
            Control cold = (Control)control;
            if (cold != null)
            {
                pnlElement.Controls.Remove(cold);
            }

            // Stored before the new control is inserted, so the next call or a start-page return
            // can remove it.
            control = control1;

            Control cnew = (Control)control;

            // Double buffering is set on the host and the new control and then on all its
            // children, to reduce flicker when a module's control is swapped in.
            SetDoubleBuffered(pnlElement, true);

            SetDoubleBuffered(cnew, true);
            EnableDoubleBuffer(cnew);

            // The control fills pnlElement, which is UINavigation as set in the constructor.
            cnew.Dock = DockStyle.Fill;
            pnlElement.Controls.Add(cnew);
        }

        public void addModulNavigation(IModulNavigation navigation)
        {
            // Each call adds another navigation control to the left panel, docked to fill it.
            // Nothing is removed here.
            Control con = (Control)navigation;
            con.Dock = DockStyle.Fill;
            mLeftPanel.ClientArea.Controls.Add(con);
            // Repaints the left panel so the new navigation shows immediately.
            mLeftPanel.Refresh();
        }

        /// <summary>
        /// The start page is registered as application navigation, and module changes are routed
        /// back to mController_ModulGeaendert.
        /// </summary>
        public virtual void registerController(IController controller1)
        {
            // The controller is stored first, because the next two lines read it back through
            // getController.
            setController(controller1);
            getController().registerApplicationNavigation(startSeite1);
            // The controller reports module changes as a ProgrammModul, or as null for the start
            // page, and mController_ModulGeaendert handles them.
            getController().ModulGeaendert += new ModulChanged(mController_ModulGeaendert);
        }

        /// <summary>
        /// In a single-module setup without a single-program module, the frame only reacts to a
        /// module being set; a null module leaves the UI unchanged. The left navigation then
        /// follows the configured navigation setting instead of always being shown.
        /// </summary>
        protected void mController_ModulGeaendert(object o)
        {
            // This is the same single-program test as in the constructor, where module selection
            // and the start button were hidden.
            if((ConfigManager.getInstance().getApplicationDefinition().getProgramme().size() == 1) && 
                !ConfigManager.getInstance().getApplicationSettings().isHasSingleProgramModul())
            {
                if (o != null)
                {
                    // Only an activating path exists in this branch: customer entries, header
                    // strip and, per setting, the left navigation are shown once a module is set.
                    toggleMenuItems(true);

                    pnlData.Visible = true;

                    mLeftPanel.BringToFront();
                    mLeftPanel.Visible = ConfigManager.getInstance().getApplicationSettings().isHasNavigation();
                }
            }
            else
            {
                // Blocks startProgrammModul until the panels are switched. Showing the navigation
                // can otherwise feed back into a new module request.
                updatingModul = true;
                if (o == null)
                {
                    // A null module means a return to the start page. The hosted content control
                    // is removed and all module panels are hidden.
                    var control1 = (Control)control;
                    if (control1 != null)
                    {
                        pnlElement.Controls.Remove(control1);
                    }

                    toggleMenuItems(false);

                    pnlData.Visible = false;
                    mLeftPanel.Visible = false;

                    // Hiding UINavigation uncovers the start page, which lies underneath in the
                    // same area.
                    pnlElement.Visible = false;
                }
                else
                {
                    // A non-null argument must be a ProgrammModul; its name becomes the label of
                    // the module chooser.
                    var programmModul = (ProgrammModul)o;
                    tsbtnBeratungsauswahl.Text = programmModul.getProgrammName();

                    toggleMenuItems(true);

                    pnlData.Visible = true;

                    // The left panel and the content host are brought in front of the start page,
                    // which overlaps them; otherwise the start page would stay on top.
                    mLeftPanel.Visible = true;
                    mLeftPanel.BringToFront();

                    pnlElement.Visible = true;
                    pnlElement.BringToFront();
                }

                updatingModul = false;

                // Newly shown controls may have been created since the last pass, so double
                // buffering is applied to the whole tree again.
                EnableDoubleBuffer(this);
            }
            // Repaints in both branches, including the single-program case where a null module
            // changes nothing.
            Refresh();
        }

        public void setKundenName(string name)
        {
            // Shows the given name in the header strip unchanged.
            lblName.Text = name;
        }

        /// <summary>
        /// A customer must be loaded before this runs, since getKunde is dereferenced without a
        /// null check.
        /// </summary>
        public virtual void setSzenarien()
        {
            // setSzenarien runs on every customer load, so the old button handler must come off
            // first. Otherwise the customer and company overview handlers would pile up on the
            // same button.
            btnKundenUebersicht.Click -= btnKundenUebersicht_Click;
            btnKundenUebersicht.Click -= unternehmensuebersichtOeffnenToolStripMenuItem_Click;

            // While this flag is set, cmbSzenarien_SelectedIndexChanged ignores value changes.
            // Refilling the combo here must not be read as the user picking a scenario and trigger
            // a reload.
            updatingSzenarioBox = true;
            btnNeuerKunde.Visible = true;
            // Example: a customer in BAVAGFR or VALNENO switches the frame to company mode with
            // company button labels. Any other program identifier switches back to customer mode.
            if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("BAVAGFR")
                || getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("VALNENO"))
            {
                setIsUnternehmen(true);

                btnNeuerKunde.Text = "Neues Unternehmen";
                btnKundenUebersicht.Text = "Unternehmensübersicht";
                btnKundenUebersicht.Click += unternehmensuebersichtOeffnenToolStripMenuItem_Click;
            }
            else
            {
                setIsUnternehmen(false);

                btnKundenUebersicht.Click += btnKundenUebersicht_Click;
                btnKundenUebersicht.Text = "Kundenübersicht";
                // Without customer management the button reads "Neue Eingabe", matching the label
                // CustomInitialization set for setups without either management.
                if (ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung())
                {
                    btnNeuerKunde.Text = "Neuer Kunde";    
                }
                else
                {
                    btnNeuerKunde.Text = "Neue Eingabe";
                }
                
            }

            // Scenario list for the loaded customer. It is used both for the emptiness check and
            // to fill the combo.
            SzenarienVerwaltung sv = Kundenverwaltung.getInstance().ladeSzenarienVerwaltung(getKunde());

            // A scenario named "-1IstEinGuterName" cannot be saved as a new scenario, and the
            // scenario combo stays hidden for it.
            if (getKunde().getSzenarioInformationen().getBezeichnung().Equals("-1IstEinGuterName"))
            {
                // Only the enabled state changes here; visibility was decided in
                // CustomInitialization.
                beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Enabled = false;
            }
            else
            {
                beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Enabled = true;
            }

            // The combo is only rebuilt when the current scenario has a real name and at least one
            // scenario exists. In every other case label and combo are hidden and keep their old
            // items.
            if (!getKunde().getSzenarioInformationen().getBezeichnung().Equals("-1IstEinGuterName") && sv.getSListe().size() > 0)
            {
                cmbSzenarien.Items.Clear();
                foreach (SzenarioInformationen si in sv.getSListe())
                {
                    // Each item carries the SzenarioInformationen as its data value and shows its
                    // Bezeichnung as text.
                    cmbSzenarien.Items.Add(si, si.getBezeichnung());
                }

                // If no entry matches the current scenario GUID, the index stays 0 and the first
                // scenario is shown. When GUIDs repeat, the last match wins. Items is never empty
                // here because the list size was checked above.
                int index = 0;
                // Example: with scenarios A, B and C and the customer's GUID equal to B's, index
                // ends at 1 and B is selected.
                for (int i = 0; i < cmbSzenarien.Items.Count; i++)
                {
                    var si = (SzenarioInformationen)cmbSzenarien.Items[i].DataValue;
                    if (si.getSzenarioGUID().Equals(getKunde().getSzenarioInformationen().getSzenarioGUID()))
                    {
                        index = i;
                    }
                }

                // Setting Value raises ValueChanged, but updatingSzenarioBox is still true at this
                // point, so no scenario load is requested.
                cmbSzenarien.Value = cmbSzenarien.Items[index].DataValue;

                lblSzenario.Visible = true;
                cmbSzenarien.Visible = true;
            }
            else
            {
                lblSzenario.Visible = false;
                cmbSzenarien.Visible = false;
            }

            // This flag must be reset before the module block below, or the next real user
            // selection in the combo would be ignored.
            updatingSzenarioBox = false;

            // Toolbar and menu handling apply only to setups with more than one program, as in
            // CustomInitialization.
            if (ConfigManager.getInstance().getApplicationDefinition().getProgramme().size() > 1)
            {
                // updatingModul blocks startProgrammModul while the toolbar is rearranged, so no
                // module change can be requested by accident.
                updatingModul = true;
                // The customer-specific toolbar is switched only when at least one of the two
                // company modules is missing. If both exist, visibility keeps its earlier state.
                if (!ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("BAVAGFR")
                      || !ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("VALNENO"))
                {
                    // Company customers hide the module chooser and its label; private customers
                    // show them.
                    toolStrip1.Visible = !getKunde().getIsUnternehmen();
                    lblBeratung.Visible = !getKunde().getIsUnternehmen();
                }
                updatingModul = false;

                // The menu is rebuilt after setIsUnternehmen above, so createBeratungsMenu already
                // sees the company or customer mode of the current program.
                createBeratungsMenu();

                // This runs after createBeratungsMenu because, in customer mode, that method sets
                // the button text to the first program. This line puts back the current program's
                // name.
                tsbtnBeratungsauswahl.Text = getKunde().getAktuellesProgramm().getProgrammName();
            }
        }

        /// <summary>
        /// Virtual, so derived frames can change how a new entry is started.
        /// </summary>
        protected virtual void btnNeuerKunde_Click(object sender, EventArgs e)
        {
            // All actions check SaveInProgress first, so no dialog or navigation can start while a
            // save is still running.
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // With no customer loaded, the new entry is a private customer. Only the company
            // modules BAVAGFR and VALNENO create a new company.
            if (getKunde() == null)
            {
                // The first argument is always null here; the flag alone tells the listener
                // whether a company is to be created.
                doRequestNew(null, false);
            }
            else if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("BAVAGFR")
                     || getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("VALNENO"))
            {
                doRequestNew(null, true);
            }
            else
            {
                doRequestNew(null, false);
            }
        }

        protected virtual void btnKundenUebersicht_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The using block disposes the overview dialog after its selected customer has been
            // read.
            using (var kundenuebersicht = new KundenUebersicht())
            {
                DialogResult dr = kundenuebersicht.ShowDialog();
                // The current customer is closed before the selected one is loaded. The load is
                // requested even if the close listener refused.
                if (dr == DialogResult.OK)
                {
                    doRequestClose();
                    // False marks the selection as a private customer; the company overview
                    // handler passes true instead.
                    doRequestLoad(kundenuebersicht.AusgewaehlterKunde, false);
                }
            }
        }

        protected virtual void btnSpeichern_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The flag is set before the request. It is expected to be cleared by whoever handles
            // the save; until then every guarded action in this frame is blocked.
            AppContextProvider.SaveInProgress = true;
            // Raised with a null customer; the subscriber decides what is saved.
            doRequestSave(null);
        }

        /// <summary>
        /// Keeps the menu entry and the button in step. MainFrame_FormClosing reads
        /// btnSpeichern.Enabled to decide whether to save before exit.
        /// </summary>
        public virtual void enableSave(bool flag)
        {
            beratungSpeichernToolStripMenuItem.Enabled = flag;
            btnSpeichern.Enabled = flag;
        }

        /// <summary>
        /// Without customer or company management the save button stays in its designer state,
        /// hidden and disabled.
        /// </summary>
        public virtual void makeSaveVisible(bool flag)
        {
            if (!ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung()
                && !ConfigManager.getInstance().getApplicationSettings().isHatUnternehmensverwaltung())
            {
                return;
            }

            // Hiding the save button also disables it and the menu entry, so a hidden save cannot
            // be triggered from the menu.
            if (!flag)
            {
                enableSave(false);
            }
            // Showing the button does not enable it; enabling is left to enableSave.
            btnSpeichern.Visible = flag;
        }

        protected virtual void basisEinstellungenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Three UI flags choose which sections the general settings dialog shows.
            var bf = new AllgemeingueltigeEinstellungen(ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ShowBezeichnungen(),
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ShowBURegeln(),
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ShowGesetzliche());
            bf.gesetzlicheVorgaben1.ShowGroupKernParameterGRV = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ShowGroupKernParameterGRV();
            // Read-only mode also comes from the UI settings and is applied to the legal-default
            // fields of the embedded control.
            bf.gesetzlicheVorgaben1.setzteAlleFelderAufReadOnly(ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ReadOnly());
            bf.ShowDialog(this);
        }

        protected virtual void voreinstellungenNeuKunden_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Shown modally with the frame as owner, so the main window is blocked until it
            // closes.
            var ve = new VoreinstellungenNeuKunden();
            ve.ShowDialog(this);
        }
        
        protected virtual void datenEingebenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The advisor-data form class comes from the application definition and is created by
            // reflection; the created object must derive from Form.
            var bd = (Form)ClassReference.instantiate(
                ConfigManager.getInstance().getApplicationDefinition().getBeraterdaten());
            bd.ShowDialog(this);
        }

        private void onlineUpdateToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            var onlineUpdate = new OnlineUpdate();
            onlineUpdate.ShowDialog(this);
        }

        private void beratungSpeichernToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Same sequence as btnSpeichern_Click, so menu and button saves behave alike.
            AppContextProvider.SaveInProgress = true;
            doRequestSave(null);
        }

        private void beratungAlsNeuesSzenarioSpeichernToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Same protocol as a normal save: set the flag, then request the save under a new
            // scenario.
            AppContextProvider.SaveInProgress = true;
            doRequestSaveAs(null);
        }

        private void beendenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Unlike most entries, no SaveInProgress check comes before this request.
            doRequestApplicationShutdown(null);
        }

        public DialogResult showSpeichernHinweis()
        {
            // Returns the user's choice, so the caller decides whether to save.
            var hsd = new HinweisSpeichernDialog();
            return hsd.ShowDialog(this);
        }

        public DialogResult showSpeichernFenster()
        {
            // Returns the save window's result to the caller.
            var sf = new SpeichernFenster();
            return sf.ShowDialog(this);
        }

        public DialogResult showSpeichernUnterFenster()
        {
            // Returns OK without showing a dialog, so callers always take the confirming path.
            return DialogResult.OK;
        }

        /// <summary>
        /// Before the exit confirmation, pending changes are saved when save is enabled. This
        /// happens even if the user then cancels the exit.
        /// </summary>
        void MainFrame_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung()
                || ConfigManager.getInstance().getApplicationSettings().isHatUnternehmensverwaltung())
            {
                // An enabled save button is the signal that there is something to save.
                if (btnSpeichern.Enabled)
                {
                    doRequestSave(null);
                }
            }

            var bdg = new BeendenDialog();
            DialogResult dr = bdg.ShowDialog(this);
            // Only a confirmed exit clears the first-start flag and stores the assembly version. A
            // cancelled exit keeps the form open and leaves startup settings unchanged.
            if (dr == DialogResult.OK)
            {
                // After the first confirmed exit, the "new in this version" box is no longer shown
                // at startup.
                ConfigManager.getInstance().getStartupSettings().setFirstApplicationStartup(false);

                // The startup settings receive the assembly version and are then written with
                // StartupSettingsUtil.
                StartupSettings ss = ConfigManager.getInstance().getStartupSettings();
                ss.setVersion(VersionUtilJN.getApplicationAssemblyversion());
                StartupSettingsUtil.save(ss);

                // The close request's answer is not consulted here; after a confirmed exit the
                // form closes either way.
                e.Cancel = false;
                doRequestClose();
            }
            else
            {
                // A cancelled exit keeps the main window open.
                e.Cancel = true;
            }
        }

        private void erstinformationenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Documents are created only once the required advisor fields are filled. Otherwise
            // the user is offered the advisor data dialog instead.
            if (UserConfigManager.getInstance().getBeraterdaten().sindPflichtfelderBefuellt(true))
            {
                // The document dialog is modal and is shown without an owner argument.
                getDokumentenAnsichtDOC(Dokumententyp.ERSTINFORMATION_TYP).ShowDialog();
            }
            else
            {
                DialogResult dr = new CustomMessageBox(
                    "Zur Erstellung des gewünschten Dokuments ist zunächst die Erfassung Ihrer Beraterdaten " +
                    "(mindestens die Pflichtangaben) erforderlich. " +
                    "Ansonsten ist die Rechtssicherheit des gewünschten Dokuments nach " +
                    "Versicherungsvermittlergesetz nicht gewährleistet. " +
                    "\nBitte geben Sie Ihre allgemeinen Beraterdaten, Ihr Firmenlogo " +
                    "(soweit vorhanden), Ihren Vermittlerstatus, evtl. Beteiligungen und die " +
                    "Ombudsleute für evtl. Schlichtungsverfahren an.", "Info: Zusätzliche Angaben erforderlich!", true, "Weiter zu den Beraterdaten").ShowDialog();
                // Only an OK result from the message box opens the advisor data dialog; any other
                // result just returns.
                if (dr == DialogResult.OK)
                {
                    // A default BeraterDaten form is created first. If the application definition
                    // names its own class, that class replaces it and the default is disposed.
                    var brdaten = new BeraterDaten();
                    if (ConfigManager.getInstance().getApplicationDefinition().getBeraterdaten() != null)
                    {
                        brdaten.Dispose();
                        ClassReference reflect = ConfigManager.getInstance().getApplicationDefinition().getBeraterdaten();
                        // The configured class must derive from BeraterDaten, or this cast throws.
                        brdaten = (BeraterDaten)ClassReference.instantiate(reflect);
                    }
                    
                    brdaten.ShowDialog(this);
                }
            }
        }

        /// <summary>
        /// This handler is attached to ValueChanged, not SelectedIndexChanged. It therefore also
        /// fires when the value is set in code, which the updatingSzenarioBox guard filters out.
        /// </summary>
        private void cmbSzenarien_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            if (updatingSzenarioBox)
            {
                return;
            }
            // Typing free text in the DropDown-style combo can leave no item selected. Nothing is
            // loaded in that case.
            if (cmbSzenarien.SelectedIndex == -1)
            {
                return;
            }

            // DataValue was set in setSzenarien; the null test skips items without one.
            object o = (SzenarioInformationen)cmbSzenarien.Items[cmbSzenarien.SelectedIndex].DataValue;
            if (o != null)
            {
                // The selected scenario goes to requestLoadSzenario subscribers, which load it.
                doRequestLoadSzenario(o);
            }
        }

        /// <summary>
        /// Runtime styling and the what's-new box run only with an application context and outside
        /// the designer.
        /// </summary>
        protected virtual void MainFrame_Load(object sender, EventArgs e)
        {
            // Without a context no configuration is available for styling.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            if (DesignMode)
            {
                return;
            }

            IUIStyle us = ConfigManager.getInstance().getVisualStyle();
            // The menu strip is styled in its own call in addition to the form pass.
            LaufzeitDesign.designControls(this, us);
            LaufzeitDesign.designControls(menuStrip1, us);

            // The what's-new box is the last step of loading, so it appears over the fully styled
            // frame.
            showShowInfoNeuerungenInDieserVersion();
        }

        protected virtual void kundenspezifischeEinstellungenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // This needs a loaded customer. The menu entry stays disabled through toggleMenuItems
            // until a module is active.
            var ks = new KundenSpezifischeEinstellungen(getKunde().getBerechnungsparameter());
            ks.ShowDialog(this);
        }

        protected virtual void hotlineToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The dialog title uses the same configurable text shown on the hotline menu entry.
            new HTMLInfoBox("InfoHotlineUndServicePerMail", ConfigManager.getInstance()
                .getApplicationSettings().getInfoButtonText2(), ConfigManager.getInstance().getApplicationSettings().getInfoButtonText2()).ShowDialog();
        }

        private void impressumToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Here the first argument comes from settings, not from a fixed name as in the other
            // info boxes.
            new HTMLInfoBox(ConfigManager.getInstance().getApplicationSettings().getImpressumText(), 
                "Impressum", "Impressum").ShowDialog();
        }

        /// <summary>
        /// F1 goes to the controller's help when a controller is registered. Otherwise the form
        /// type name is used as the help key.
        /// </summary>
        private void MainFrame_HelpRequested(object sender, HelpEventArgs hlpevent)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The controller is cast to BaseController, so any other IController implementation
            // throws here.
            if (getController() != null)
            {
                ((BaseController)getController()).requestHelp();
            }
            else
            {
                Hilfe.showHelp(null, GetType().ToString());
            }
        }

        private void hilfeToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Unlike F1, this entry ignores the controller and always uses the frame's runtime
            // type name, so a derived frame passes its own type name.
            Hilfe.showHelp(null, GetType().ToString());
        }

        private void lizenzbedingungenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The license file path comes from the application settings.
            new RTFInfoBox("Lizenz", "Lizenz", "Lizenz",
                ConfigManager.getInstance().getApplicationSettings().getApplicationLicensesPath()).ShowDialog();
        }

        private void beratungsverzichtToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Same advisor check and fallback as the Erstinformationen entry, but the waiver
            // document is shown.
            if (UserConfigManager.getInstance().getBeraterdaten().sindPflichtfelderBefuellt(true))
            {
                getDokumentenAnsichtDOC(Dokumententyp.BERATUNGSVERZICHT_TYP).ShowDialog();   
            }
            else
            {
                DialogResult dr = new CustomMessageBox(
                    "Zur Erstellung des gewünschten Dokuments ist zunächst die Erfassung Ihrer Beraterdaten " +
                    "(mindestens die Pflichtangaben) erforderlich. " +
                    "Ansonsten ist die Rechtssicherheit des gewünschten Dokuments nach " +
                    "Versicherungsvermittlergesetz nicht gewährleistet. " +
                    "\nBitte geben Sie Ihre allgemeinen Beraterdaten, Ihr Firmenlogo " +
                    "(soweit vorhanden), Ihren Vermittlerstatus, evtl. Beteiligungen und die " +
                    "Ombudsleute für evtl. Schlichtungsverfahren an.", "Info: Zusätzliche Angaben erforderlich!", true, "Weiter zu den Beraterdaten").ShowDialog();
                if (dr == DialogResult.OK)
                {
                    var brdaten = new BeraterDaten();
                    if (ConfigManager.getInstance().getApplicationDefinition().getBeraterdaten() != null)
                    {
                        brdaten.Dispose();
                        ClassReference reflect = ConfigManager.getInstance().getApplicationDefinition().getBeraterdaten();
                        brdaten = (BeraterDaten)ClassReference.instantiate(reflect);
                    }

                    brdaten.ShowDialog(this);
                }
            }
        }

        private void formulareToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Also opened from the Formulare submenu entry, which shares this handler.
            var form = new Formulare();
            form.ShowDialog(this);
        }

        private void druckoptionenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            var druckOpt = new Druckoptionen();
            druckOpt.ShowDialog(this);
        }

        private void neuerungenInVersionXToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // There is no save guard and no first-start check here, so the box can be reopened at
            // any time.
            String title = "Neuerungen in Version " + VersionUtilJN.getApplicationProduktversion();
            new HTMLInfoBox("InfoNeuerungen", title, title).ShowDialog();
        }

        private void kundendatenImportierenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The current customer is closed before import or export, so the transferred data does
            // not conflict with an open session. The same happens in the export handler.
            doRequestClose();
            // The dialog is modal, so the navigation below waits until the import dialog closes.
            var kIE = new KundenImExport(KundenImExportType.IMPORT);
            kIE.ShowDialog(this);

            // Afterwards the start page is shown when it is enabled or the program ID is LP.
            // Otherwise a fresh entry is started.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowStartseite() || ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.LP)
            {
                // A null module means the start page.
                doRequestChangeToModul(null);
            }
            else
            {
                // Otherwise a blank private-customer entry is requested.
                doRequestNew(null, false);
            }
        }

        private void kundendatenExportierenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Export follows the same close, dialog and follow-up sequence as import.
            doRequestClose();
            var kIE = new KundenImExport(KundenImExportType.EXPORT);
            kIE.ShowDialog(this);

            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowStartseite() || ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.LP)
            {
                doRequestChangeToModul(null);
            }
            else
            {
                doRequestNew(null, false);
            }
        }

        private void personenSachversicherungenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The dialog needs a loaded customer. It is disposed right after closing because it
            // was shown modally without a using block.
            if (getKunde() != null)
            {
                var psv = new PersonenSachVersicherungen();
                psv.ShowDialog();
                psv.Dispose();
            }
            else
            {
                // Without a loaded customer, only a hint is shown.
                new CustomMessageBox("Bitte wählen Sie zunächst einen Kunden aus oder legen Sie einen neuen Kunden an.", "Hinweis").ShowDialog();
            }
        }

        private void taschenrechnerToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Starts the system calculator as a separate process; the frame does not wait for it.
            System.Diagnostics.Process.Start("calc.exe");
        }

        protected virtual void infoToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new HTMLInfoBox("InfoAbout", "Info über", "Info über").ShowDialog();
        }

        private void riesterRentenVertragToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            var rrv = new RiesterRentenVertrag();
            rrv.ShowDialog(this);
            // Repaints the frame after the dialog closes.
            Refresh();
        }

        private void aGBsToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new HTMLInfoBox("AGBs", "AGBs", "AGBs").ShowDialog();
        }

        private void kundenserviceToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new HTMLInfoBox("Kundenservice", "Kundenservice", "Kundenservice").ShowDialog();
        }

        private void zinseszinsRechnerToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The calculator dialogs below are shown modally without an owner form.
            new ZinsesZins().ShowDialog();
        }

        private void darlehenRechnerToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new Darlehen().ShowDialog();
        }

        private void lebenserwatungsRechnerToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new Lebenserwartung().ShowDialog();
        }

        private void bruttoNettoRechnerToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new Brutto_Netto().ShowDialog();
        }

        private void inflationsRechnerToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new Inflationsrechner().ShowDialog();
        }

        private void tariffinderToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new HTMLInfoBox("InfoTariffinder", "Tariffinder", "Tariffinder").ShowDialog();
        }

        protected virtual void kundenimportFENMELIAToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }
        }

        private void newsZurVorsorgeberatungOnlineToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // The URL comes from the application settings and is opened through
            // ExternProzessStarter.
            ExternProzessStarter.openLink(ConfigManager.getInstance().getApplicationSettings().getURLVorsorge());
        }

        private void tariffinderToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new TariffinderUnternehemnsAuswahl(true).ShowDialog();
            // Custom settings are saved after the tariff finder closes, so the choices made in it
            // persist.
            CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
        }

        protected virtual void unternehmensuebersichtOeffnenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Same flow as the customer overview, but the load is flagged as a company.
            using (var unternehmensUbersicht = new UnternehmensUebersicht())
            {
                DialogResult dr = unternehmensUbersicht.ShowDialog();
                if (dr == DialogResult.OK)
                {
                    doRequestClose();
                    // True marks the selection as a company, so the listener loads it in company
                    // mode.
                    doRequestLoad(unternehmensUbersicht.AusgewaehlterKunde, true);
                }
            }
        }

        protected void NeuesUnternehmenErfassenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Always requests a company, whatever program is loaded.
            doRequestNew(null, true);
        }

        private void produkttourToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            ExternProzessStarter.showProdukttour();
        }

        private void costAverageEffektBentinformelToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new CostAverageBenzin().ShowDialog();
        }

        private void neuenKundenErfassenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Always requests a private customer, unlike btnNeuerKunde_Click, which checks the
            // current program.
            doRequestNew(null, false);
        }

        public void openProgrammModulInfoBox(ProgrammModul programmModul, string label)
        {
            // When short infos are off globally, the module starts at once with the module itself
            // passed as sender. startProgrammModul forwards that sender as the module to change
            // to.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowKurzinfo())
            {
                var pInfoBox = new ProgrammModulInfoBox(programmModul, label);
                // The info box raises StartCommand with the module as sender, which matches what
                // startProgrammModul expects.
                pInfoBox.StartCommand += startProgrammModul;
                // Modal: when the info box raises StartCommand, the module change is requested
                // from inside this call.
                pInfoBox.ShowDialog(this);
            }
            else
            {
                // EventArgs.Empty is passed only to match the handler signature;
                // startProgrammModul reads just the sender.
                startProgrammModul(programmModul, EventArgs.Empty);
            }
        }

        protected void startProgrammModul(object sender, EventArgs e)
        {
            // Module change requests are dropped while setSzenarien or mController_ModulGeaendert
            // is rebuilding the UI. Without this guard, a menu refresh could start a second module
            // switch.
            if (!updatingModul)
            {
                // sender is the ProgrammModul to switch to, or null for the start page.
                doRequestChangeToModul(sender);
            }
        }

        public void startProgrammModul(string identifier)
        {
            // The last module with a matching identifier wins. If none matches, modul stays null
            // and the next line throws.
            ProgrammModul modul = null;
            // Modules are searched in the sorted program list of the application definition.
            foreach (ProgrammModul p in getApplicationDefinition().getSortierteProgrammliste())
            {
                if (identifier.Equals(p.getProgrammIdentifier()))
                {
                    modul = p;
                }
            }

            // The chooser text is set before the request, so it already shows the new module while
            // the change runs.
            tsbtnBeratungsauswahl.Text = modul.getProgrammName();
            // The module is passed as sender and the event arguments as null; startProgrammModul
            // reads only the sender.
            startProgrammModul(modul, null);
        }

        /// <summary>
        /// The dropdown is cleared first, so calling this repeatedly never duplicates entries. In
        /// company mode only the BAVAGFR and VALNENO modules are listed.
        /// </summary>
        protected virtual void createBeratungsMenu()
        {
            tsbtnBeratungsauswahl.DropDownItems.Clear();
            if (isUnternehmen)
            {
                // Every module gets a menu item, but only the two company identifiers are added to
                // the dropdown.
                foreach (ProgrammModul p in getApplicationDefinition().getSortierteProgrammliste())
                {
                    var tsmi = new ToolStripMenuItem();
                    tsmi.Click += toolStripMenuItemsInfo_Click;
                    tsmi.Text = p.getProgrammName();
                    // The Tag carries the module that toolStripMenuItemsInfo_Click reads back on
                    // click.
                    tsmi.Tag = p;
                    
                    switch (p.getProgrammIdentifier())
                    {
                        case "BAVAGFR":
                        case "VALNENO":
                            tsbtnBeratungsauswahl.DropDownItems.Add(tsmi);
                            break;
                    }
                }
            }
            else
            {
                // Four group entries collect the modules by identifier; each group is a submenu of
                // the chooser.
                var bAVBeratung = new ToolStripMenuItem();
                var vertriebsTools = new ToolStripMenuItem();
                var altersvorBeratung = new ToolStripMenuItem();
                var riskvorsorgeBeratung = new ToolStripMenuItem();
                
                // This needs at least one program in the sorted list; get(0) on an empty list
                // fails. It is only called when there are two or more programs.
                tsbtnBeratungsauswahl.Text = getApplicationDefinition().getSortierteProgrammliste().get(0).getProgrammName();

                foreach (ProgrammModul p in getApplicationDefinition().getSortierteProgrammliste())
                {
                    var tsmi = new ToolStripMenuItem();
                    tsmi.Click += toolStripMenuItemsInfo_Click;
                    tsmi.Text = p.getProgrammName();
                    tsmi.Tag = p;

                    // Identifiers not listed in this switch get a menu item, but it is never
                    // added, so that module cannot be reached from this menu.
                    switch (p.getProgrammIdentifier())
                    {
                        case "BAVGR":
                        case "BAVGR2":
                            bAVBeratung.DropDownItems.Add(tsmi);
                            break;
                        case "WRR":
                        case "ASt":
                        case "RRP":
                        case "TELRIDEX":
                        case "FenleBex":
                        case "VER":
                        case "ELLEREL":
                        case "KVNR":
                        case "ALVOVIA":
                            vertriebsTools.DropDownItems.Add(tsmi);
                            break;
                        case "BAVCheck":
                        case "BRINONO":
                        case "DRAMEVAN":
                            altersvorBeratung.DropDownItems.Add(tsmi);
                            break;
                        case "TALVANEX":
                        case "RALNODOR":
                        case "RA":
                        case "PVR":
                            riskvorsorgeBeratung.DropDownItems.Add(tsmi);
                            break;
                    }
                }

                // The groups are added in a fixed order regardless of the program order:
                // Altersvorsorge, Risikovorsorge, bAV, Vertriebs-Tools. Empty groups are still
                // added.
                altersvorBeratung.Text = "Altersvorsorge-Beratung";
                tsbtnBeratungsauswahl.DropDownItems.Add(altersvorBeratung);

                riskvorsorgeBeratung.Text = "Risikovorsorge-Beratung";
                tsbtnBeratungsauswahl.DropDownItems.Add(riskvorsorgeBeratung);

                bAVBeratung.Text = "bAV-Beratung";
                tsbtnBeratungsauswahl.DropDownItems.Add(bAVBeratung);

                vertriebsTools.Text = "Vertriebs-Tools";
                tsbtnBeratungsauswahl.DropDownItems.Add(vertriebsTools);
            }
        }

        protected virtual void toolStripMenuItemsInfo_Click(object sender, EventArgs e)
        {
            // Every item built by createBeratungsMenu stores its ProgrammModul in Tag, so the
            // sender must be one of those items.
            var tsmi = (ToolStripMenuItem)sender;
            var pm = (ProgrammModul)tsmi.Tag;
            
            // Despite the variable name, the stored flag is used as "skip the short info". When
            // true, the module starts directly. Otherwise the info box decides.
            bool kurzinfoNichtAnzeigen = UserConfigManager.getInstance().getCustomSettings().isShowKurzinfo(pm.getProgrammIdentifier());
            if (kurzinfoNichtAnzeigen)
            {
                // The direct start sets the chooser text first, since no info box is shown.
                tsbtnBeratungsauswahl.Text = pm.getProgrammName();
                startProgrammModul(pm, null);
            }
            else
            {
                // The info box path may still start the module at once when short infos are
                // switched off globally.
                openProgrammModulInfoBox(pm, pm.getProgrammName());
            }
        }

        /// <summary>
        /// No SaveInProgress check comes before the close request here.
        /// </summary>
        protected virtual void btnStartSeite_Click(object sender, EventArgs e)
        {
            // The module change runs only after the current customer was closed successfully. If
            // the close is refused, the user stays in the current module with the data untouched.
            if (doRequestClose())
            {
                doRequestChangeToModul(null);
            }
        }

        /// <summary>
        /// The overview button is reset to customer mode, with labels chosen by the configured
        /// management type, before the change is announced. The company flag at this moment travels
        /// with the request.
        /// </summary>
        protected void doRequestChangeToModul(object modulIndex)
        {
            // Without any listener, neither the buttons nor the module change.
            if (requestChangeToModul != null)
            {
                // Both handlers are removed before one is re-added. A delegate can be attached
                // more than once, and each extra copy would open the overview dialog an extra time
                // per click. Removing a handler that is not attached is harmless.
                btnKundenUebersicht.Click -= unternehmensuebersichtOeffnenToolStripMenuItem_Click;
                btnKundenUebersicht.Click -= btnKundenUebersicht_Click;
                btnKundenUebersicht.Click += btnKundenUebersicht_Click;
                btnKundenUebersicht.Text = "Kundenübersicht";
                // Example: customer management on gives "Neuer Kunde". Company management alone
                // gives the company labels for both buttons. Neither gives "Neue Eingabe".
                if (ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung())
                {
                    btnNeuerKunde.Text = "Neuer Kunde";
                }
                else if (!ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung()
                         && ConfigManager.getInstance().getApplicationSettings().isHatUnternehmensverwaltung())
                {
                    btnNeuerKunde.Text = "Neues Unternehmen";
                    btnKundenUebersicht.Text = "Unternehmensübersicht";
                }
                else
                {
                    btnNeuerKunde.Text = "Neue Eingabe";
                }

                // The company flag sent is the one in effect before the change.
                requestChangeToModul.Invoke(modulIndex, getIsUnternehmen());
            }
        }

        protected void doRequestLoadSzenario(object szenarioInfo)
        {
            if (requestLoadSzenario != null)
            {
                requestLoadSzenario(szenarioInfo);
            }
        }

        /// <summary>
        /// Returns false when no handler is attached, so callers such as the start-page button do
        /// nothing unless a listener accepts the close. A listener returning false also vetoes the
        /// follow-up step.
        /// </summary>
        protected bool doRequestClose()
        {
            return (requestClose != null) && requestClose(false);
        }

        protected void doRequestLoad(object kunde1, bool isUnternehmen1)
        {
            // Each request helper raises its event only when there is a subscriber; otherwise the
            // action does nothing.
            if (requestLoad != null)
            {
                requestLoad(kunde1, isUnternehmen1);
            }
        }

        protected void doRequestNew(object kunde1, bool isUnternehmen1)
        {
            if (requestNew != null)
            {
                requestNew(kunde1, isUnternehmen1);
            }
        }

        protected void doRequestSave(object kunde1)
        {
            if (requestSave != null)
            {
                requestSave(kunde1, false);
            }
        }

        protected void doRequestSaveAs(object kunde1)
        {
            if (requestSaveAs != null)
            {
                requestSaveAs(kunde1, false);
            }
        }

        public void doRequestApplicationShutdown(object kunde1)
        {
            if (requestApplicationShutdown != null)
            {
                requestApplicationShutdown(kunde1, false);
            }
        }

        public void setIsUnternehmen(bool value)
        {
            this.isUnternehmen = value;
        }

        public bool getIsUnternehmen()
        {
            return isUnternehmen;
        }

        public void setController(IController value)
        {
            // Only stores the controller; registerController adds the start-page registration and
            // the event wiring.
            controller = value;
        }

        public IController getController()
        {
            return controller;
        }

        protected IControl getControl()
        {
            // Returns the content control last passed to addControl, or null.
            return control;
        }

        /// <summary>
        /// This recurses through the whole control tree. Only children are handled; the control
        /// passed in is not changed itself.
        /// </summary>
        protected void EnableDoubleBuffer(Control con)
        {
            foreach (Control c in con.Controls)
            {
                SetDoubleBuffered(c, true);
                // Depth-first: each child is set first, then its own children.
                EnableDoubleBuffer(c);
            }
        }

        /// <summary>
        /// DoubleBuffered is a non-public property on Control, so it is set by reflection. For
        /// objects without it, GetProperty returns null and the resulting exception is logged
        /// instead of thrown.
        /// </summary>
        protected void SetDoubleBuffered(object obj, bool value)
        {
            try
            {
                Type type = obj.GetType();

                // Looks up the instance property including non-public members, since
                // DoubleBuffered is not public.
                PropertyInfo p = type.GetProperty("DoubleBuffered", BindingFlags.Instance | BindingFlags.NonPublic);
                p.SetValue(obj, value, null);
            }
            catch (Exception ex)
            {
                // Only the exception message is logged; the method then returns normally.
                AppContextProvider.getApplicationContext().getLogger().error("Error SetDoubleBuffered: " + ex.Message);
            }
        }

        public virtual void setVisualStyle()
        {
            if (AppContextProvider.getApplicationContext() != null)
            {
                IUIStyle us = ConfigManager.getInstance().getVisualStyle();
                // Unlike MainFrame_Load, the menu strip is not styled in a separate call here.
                LaufzeitDesign.designControls(this, us);
            }
        }

        /// <summary>
        /// Any failure to open the PDF, including a missing file, is reported as a missing PDF
        /// reader.
        /// </summary>
        private void leitfaedenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The PDF path is built from the configured forms directory and a
                // Fachinformationen subfolder. No save guard precedes it.
                Common_UI.Util.ExternProzessStarter.shellStart(System.IO.Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathFormulare(),
                    "Fachinformationen", "Leitfaden_VorsorgePLANER_110520.pdf"));
            }
            catch (Exception)
            {
                MessageBox.Show("Adobe Acrobat Reader konnte nicht automatisch " +
                    "ausgeführt werden. Bitte überprüfen Sie, ob Adobe Acrobat Reader auf Ihrem System korrekt installiert ist.");
            }
        }

        private void interneteinstellungenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Opens the proxy settings dialog modally.
            new ProxyEinstellungen().ShowDialog();
        }

        protected virtual void anwendungsfilmeToolStripMenuItem_Click(object sender, EventArgs e)
        {
           
        }

        private void anlegerprofilFINDERToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Collects what the online tool is opened with: a fixed user name, a value
            // DatenAPFUtil derives from the advisor data and the current customer, and the URL
            // from settings. LockerUtil then opens the URL with them.
            Beraterdaten berater = UserConfigManager.getInstance().getBeraterdaten();
            String user = "apf-benutzer";
            String pass = DatenAPFUtil.getDatenAPF(berater, getKunde());
            String url = ConfigManager.getInstance().getApplicationSettings().getUrlAPF();

            LockerUtil.openUrlWithLocker(user, pass, url, LockerUtil.AUTHORIZATION_BASE64_OBVARA);
        }

        protected virtual void anlegerprofilFINDERExtrasToolStripMenuItem_Click(object sender, EventArgs e)
        {

        }

        protected virtual void garantieschieberToolStripMenuItem_Click(object sender, EventArgs e)
        {

        }

        protected virtual void fondsanlagenOPTIMIERERToolStripMenuItem_Click(object sender, EventArgs e)
        {

        }

        protected virtual void solirentenRECHNERToolStripMenuItem_Click(object sender, EventArgs e)
        {

        }

        private void datenschutzerklaerungToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            new RTFInfoBox("Datenschutzerklaerung", "Datenschutzerklärung", "Datenschutzerklärung",
                ConfigManager.getInstance().getApplicationSettings().getApplicationDatenschutzerklaerungPath()).ShowDialog();
        }

        /// <summary>
        /// Only designer components are disposed here. Controls added at runtime are released
        /// through the base class.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds every control and the full menu hierarchy and attaches all click handlers.
        /// Several entries share handlers: the overview menu entry uses btnKundenUebersicht_Click,
        /// and the second Formulare, Beratungsverzicht and hotline entries reuse their siblings'
        /// handlers. The scenario combo's handler listens to ValueChanged, and the form's
        /// FormClosing, Load and HelpRequested events are wired here.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.dateiToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            kundenuebersichtOeffnenToolStripMenuItem = new ToolStripMenuItem();
            neuenKundenErfassenToolStripMenuItem = new ToolStripMenuItem();
            unternehmensuebersichtOeffnenToolStripMenuItem = new ToolStripMenuItem();
            NeuesUnternehmenErfassenToolStripMenuItem = new ToolStripMenuItem();
            beratungSpeichernToolStripMenuItem = new ToolStripMenuItem();
            beratungAlsNeuesSzenarioSpeichernToolStripMenuItem = new ToolStripMenuItem();
            kundenimportexportToolStripMenuItem = new ToolStripMenuItem();
            kundendatenImportierenToolStripMenuItem = new ToolStripMenuItem();
            kundendatenExportierenToolStripMenuItem = new ToolStripMenuItem();
            ausdruckKundenlisteToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            beendenToolStripMenuItem = new ToolStripMenuItem();

            beraterdatenToolStripMenuItem = new ToolStripMenuItem();
            datenEingebenToolStripMenuItem = new ToolStripMenuItem();
            erstinformationenToolStripMenuItem = new ToolStripMenuItem();
            beratungsverzichtToolStripMenuItem = new ToolStripMenuItem();

            optionenToolStripMenuItem = new ToolStripMenuItem();
            allgemeinGueltigeEinstellungen = new ToolStripMenuItem();
            voreinstellungenNeuKunden = new ToolStripMenuItem();
            kundenspezifischeEinstellungenToolStripMenuItem = new ToolStripMenuItem();

            beratungsmoduleOnlineToolStripMenuItem = new ToolStripMenuItem();
            anlegerprofilFINDERExtrasToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.garantieschieberToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.fondsanlagenOPTIMIERERToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();

            formulareQuaremexToolStripMenuItem = new ToolStripMenuItem();
            formulareFuerBeratungenQuaremexToolStripMenuItem = new ToolStripMenuItem();

            extrasToolStripMenuItem = new ToolStripMenuItem();
            anwendungsfilmeToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            formulareToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            tariffinderToolStripMenuItem = new ToolStripMenuItem();
            personenSachversicherungenToolStripMenuItem = new ToolStripMenuItem();
            beratungsverzichtToolStripMenuItemBRINONO = new ToolStripMenuItem();
            taschenrechnerToolStripMenuItem = new ToolStripMenuItem();
            druckoptionenToolStripMenuItem = new ToolStripMenuItem();
            riesterRentenVertragToolStripMenuItem = new ToolStripMenuItem();
            this.rechentoolsToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.zinseszinsRechnerToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.darlehenRechnerToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.lebenserwatungsRechnerToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.bruttoNettoRechnerToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            costAverageEffektBentinformelToolStripMenuItem = new ToolStripMenuItem();
            inflationsRechnerToolStripMenuItem = new ToolStripMenuItem();
            
            anlegerprofilFINDERToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.tariffinderToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.infosToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            newsZurVorsorgeberatungOnlineToolStripMenuItem = new ToolStripMenuItem();
            hotlineToolStripMenuItem = new ToolStripMenuItem();
            kundenserviceToolStripMenuItem = new ToolStripMenuItem();
            produkttourToolStripMenuItem = new ToolStripMenuItem();
            toolStripMenuItem = new ToolStripMenuItem();
            hilfeToolStripMenuItem = new ToolStripMenuItem();
            interneteinstellungenToolStripMenuItem = new ToolStripMenuItem();
            onlineUpdateToolStripMenuItem = new ToolStripMenuItem();
            neuerungenInVersionXToolStripMenuItem = new ToolStripMenuItem();
            lizenzbedingungenToolStripMenuItem = new ToolStripMenuItem();
            aGBsToolStripMenuItem = new ToolStripMenuItem();
            fachlicheHotline2ToolStripMenuItem = new ToolStripMenuItem();
            datenschutzerklaerungToolStripMenuItem = new ToolStripMenuItem();         
            impressumToolStripMenuItem = new ToolStripMenuItem();
            this.infoToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.leitfaedenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.fachinhalteStartseiteToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.rechenToolsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.topPanel = new Infragistics.Win.Misc.UltraPanel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.btnStartSeite = new Infragistics.Win.Misc.UltraButton();
            this.btnKundenUebersicht = new Infragistics.Win.Misc.UltraButton();
            this.btnNeuerKunde = new Infragistics.Win.Misc.UltraButton();
            this.btnSpeichern = new Infragistics.Win.Misc.UltraButton();
            this.pnlHeader = new Infragistics.Win.Misc.UltraPanel();
            this.pnlData = new Infragistics.Win.Misc.UltraPanel();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.tsbtnBeratungsauswahl = new System.Windows.Forms.ToolStripDropDownButton();
            this.cmbSzenarien = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblSzenario = new Infragistics.Win.Misc.UltraLabel();
            this.lblBeratung = new Infragistics.Win.Misc.UltraLabel();
            this.lblName = new Infragistics.Win.Misc.UltraLabel();
            this.pcbLogo = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.mLeftPanel = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new UltraFlowLayoutManager(this.components);
            this.UINavigation = new Navigation.ApplicationNavigationControl();
            this.startSeite1 = new StartSeite();
            solirentenRECHNERToolStripMenuItem = new ToolStripMenuItem();
            this.menuStrip1.SuspendLayout();
            this.topPanel.ClientArea.SuspendLayout();
            this.topPanel.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlData.ClientArea.SuspendLayout();
            this.pnlData.SuspendLayout();
            this.toolStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cmbSzenarien)).BeginInit();
            this.mLeftPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // menuStrip1
            this.menuStrip1.BackColor = System.Drawing.Color.White;
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.dateiToolStripMenuItem,
            this.beraterdatenToolStripMenuItem,
            this.optionenToolStripMenuItem,
            this.beratungsmoduleOnlineToolStripMenuItem,
            this.formulareQuaremexToolStripMenuItem,
            this.extrasToolStripMenuItem,
            this.anlegerprofilFINDERToolStripMenuItem,
            this.tariffinderToolStripMenuItem1,
            this.infosToolStripMenuItem,
            this.toolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(1016, 24);
            this.menuStrip1.TabIndex = 0;
            this.menuStrip1.Tag = "";
            this.menuStrip1.Text = "menu";
            // dateiToolStripMenuItem
            this.dateiToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            kundenuebersichtOeffnenToolStripMenuItem,
            neuenKundenErfassenToolStripMenuItem,
            unternehmensuebersichtOeffnenToolStripMenuItem,
            this.NeuesUnternehmenErfassenToolStripMenuItem,
      beratungSpeichernToolStripMenuItem,
      beratungAlsNeuesSzenarioSpeichernToolStripMenuItem,
      kundenimportexportToolStripMenuItem,
            ausdruckKundenlisteToolStripMenuItem,
            beendenToolStripMenuItem});
            this.dateiToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText;
            this.dateiToolStripMenuItem.Name = "dateiToolStripMenuItem";
            this.dateiToolStripMenuItem.Size = new System.Drawing.Size(46, 20);
            this.dateiToolStripMenuItem.Text = "Datei";
            // kundenuebersichtOeffnenToolStripMenuItem
            this.kundenuebersichtOeffnenToolStripMenuItem.Name = "kundenuebersichtOeffnenToolStripMenuItem";
            this.kundenuebersichtOeffnenToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.kundenuebersichtOeffnenToolStripMenuItem.Text = "Kundenübersicht öffnen";
            this.kundenuebersichtOeffnenToolStripMenuItem.Click += new System.EventHandler(btnKundenUebersicht_Click);
            // neuenKundenErfassenToolStripMenuItem
            this.neuenKundenErfassenToolStripMenuItem.Name = "neuenKundenErfassenToolStripMenuItem";
            this.neuenKundenErfassenToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.neuenKundenErfassenToolStripMenuItem.Text = "Neuen Kunden erfassen";
            this.neuenKundenErfassenToolStripMenuItem.Click += new System.EventHandler(neuenKundenErfassenToolStripMenuItem_Click);
            // unternehmensuebersichtOeffnenToolStripMenuItem
            this.unternehmensuebersichtOeffnenToolStripMenuItem.Name = "unternehmensuebersichtOeffnenToolStripMenuItem";
            this.unternehmensuebersichtOeffnenToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.unternehmensuebersichtOeffnenToolStripMenuItem.Text = "Unternehmensübersicht öffnen";
            this.unternehmensuebersichtOeffnenToolStripMenuItem.Click += new System.EventHandler(this.unternehmensuebersichtOeffnenToolStripMenuItem_Click);
            // NeuesUnternehmenErfassenToolStripMenuItem
            this.NeuesUnternehmenErfassenToolStripMenuItem.Name = "NeuesUnternehmenErfassenToolStripMenuItem";
            this.NeuesUnternehmenErfassenToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.NeuesUnternehmenErfassenToolStripMenuItem.Text = "Neues Unternehmen erfassen";
            this.NeuesUnternehmenErfassenToolStripMenuItem.Click += new System.EventHandler(this.NeuesUnternehmenErfassenToolStripMenuItem_Click);
            // beratungSpeichernToolStripMenuItem
            this.beratungSpeichernToolStripMenuItem.Name = "beratungSpeichernToolStripMenuItem";
            this.beratungSpeichernToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.beratungSpeichernToolStripMenuItem.Text = "Beratung speichern";
            this.beratungSpeichernToolStripMenuItem.Click += new EventHandler(beratungSpeichernToolStripMenuItem_Click);
            // beratungAlsNeuesSzenarioSpeichernToolStripMenuItem
            this.beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Name = "beratungAlsNeuesSzenarioSpeichernToolStripMenuItem";
            this.beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Text = "Beratung als neues Szenario speichern";
            this.beratungAlsNeuesSzenarioSpeichernToolStripMenuItem.Click += new EventHandler(beratungAlsNeuesSzenarioSpeichernToolStripMenuItem_Click);
            // kundenimportexportToolStripMenuItem
            this.kundenimportexportToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
      kundendatenImportierenToolStripMenuItem,
      kundendatenExportierenToolStripMenuItem});
            this.kundenimportexportToolStripMenuItem.Name = "kundenimportexportToolStripMenuItem";
            this.kundenimportexportToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.kundenimportexportToolStripMenuItem.Text = "Datenimport/ -export";
            // kundendatenImportierenToolStripMenuItem
            this.kundendatenImportierenToolStripMenuItem.Name = "kundendatenImportierenToolStripMenuItem";
            this.kundendatenImportierenToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.kundendatenImportierenToolStripMenuItem.Text = "Daten importieren";
            this.kundendatenImportierenToolStripMenuItem.Click += new System.EventHandler(this.kundendatenImportierenToolStripMenuItem_Click);
            // kundendatenExportierenToolStripMenuItem
            this.kundendatenExportierenToolStripMenuItem.Name = "kundendatenExportierenToolStripMenuItem";
            this.kundendatenExportierenToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.kundendatenExportierenToolStripMenuItem.Text = "Daten exportieren";
            this.kundendatenExportierenToolStripMenuItem.Click += new System.EventHandler(this.kundendatenExportierenToolStripMenuItem_Click);
            // ausdruckKundenlisteToolStripMenuItem
            this.ausdruckKundenlisteToolStripMenuItem.Name = "ausdruckKundenlisteToolStripMenuItem";
            this.ausdruckKundenlisteToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.ausdruckKundenlisteToolStripMenuItem.Text = "Ausdruck Kundenliste";
            // beendenToolStripMenuItem
            this.beendenToolStripMenuItem.Name = "beendenToolStripMenuItem";
            this.beendenToolStripMenuItem.Size = new System.Drawing.Size(274, 22);
            this.beendenToolStripMenuItem.Text = "Beenden";
            this.beendenToolStripMenuItem.Click += new System.EventHandler(this.beendenToolStripMenuItem_Click);
            // beraterdatenToolStripMenuItem
            this.beraterdatenToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            datenEingebenToolStripMenuItem,
            erstinformationenToolStripMenuItem,
            beratungsverzichtToolStripMenuItem});
            this.beraterdatenToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText;
            this.beraterdatenToolStripMenuItem.Name = "beraterdatenToolStripMenuItem";
            this.beraterdatenToolStripMenuItem.Size = new System.Drawing.Size(86, 20);
            this.beraterdatenToolStripMenuItem.Text = "Beraterdaten";
            // datenEingebenToolStripMenuItem
            this.datenEingebenToolStripMenuItem.Name = "datenEingebenToolStripMenuItem";
            this.datenEingebenToolStripMenuItem.Size = new System.Drawing.Size(169, 22);
            this.datenEingebenToolStripMenuItem.Text = "Daten eingeben";

            this.datenEingebenToolStripMenuItem.Click += new System.EventHandler(this.datenEingebenToolStripMenuItem_Click);
            // erstinformationenToolStripMenuItem
            this.erstinformationenToolStripMenuItem.Name = "erstinformationenToolStripMenuItem";
            this.erstinformationenToolStripMenuItem.Size = new System.Drawing.Size(169, 22);
            this.erstinformationenToolStripMenuItem.Text = "Erstinformationen";

            this.erstinformationenToolStripMenuItem.Click += new System.EventHandler(this.erstinformationenToolStripMenuItem_Click);
            // beratungsverzichtToolStripMenuItem
            this.beratungsverzichtToolStripMenuItem.Name = "beratungsverzichtToolStripMenuItem";
            this.beratungsverzichtToolStripMenuItem.Size = new System.Drawing.Size(169, 22);
            this.beratungsverzichtToolStripMenuItem.Text = "Beratungsverzicht";

            this.beratungsverzichtToolStripMenuItem.Click += new System.EventHandler(this.beratungsverzichtToolStripMenuItem_Click);
            // optionenToolStripMenuItem
            this.optionenToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            allgemeinGueltigeEinstellungen,
            voreinstellungenNeuKunden,
            kundenspezifischeEinstellungenToolStripMenuItem});
            this.optionenToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText;
            this.optionenToolStripMenuItem.Name = "optionenToolStripMenuItem";
            this.optionenToolStripMenuItem.Size = new System.Drawing.Size(90, 20);
            this.optionenToolStripMenuItem.Text = "Einstellungen";
            // allgemeinGueltigeEinstellungen
            this.allgemeinGueltigeEinstellungen.Name = "allgemeinGueltigeEinstellungen";
            this.allgemeinGueltigeEinstellungen.Size = new System.Drawing.Size(251, 22);
            this.allgemeinGueltigeEinstellungen.Text = "Allgemeingültige Einstellungen";

            this.allgemeinGueltigeEinstellungen.Click += new EventHandler(basisEinstellungenToolStripMenuItem_Click);
            // voreinstellungenNeuKunden
            this.voreinstellungenNeuKunden.Name = "voreinstellungenNeuKunden";
            this.voreinstellungenNeuKunden.Size = new System.Drawing.Size(251, 22);
            this.voreinstellungenNeuKunden.Text = "Voreinstellungen für Neu-Kunden";

            this.voreinstellungenNeuKunden.Click += new EventHandler(voreinstellungenNeuKunden_Click);
            // kundenspezifischeEinstellungenToolStripMenuItem
            this.kundenspezifischeEinstellungenToolStripMenuItem.Name = "kundenspezifischeEinstellungenToolStripMenuItem";
            this.kundenspezifischeEinstellungenToolStripMenuItem.Size = new System.Drawing.Size(251, 22);
            this.kundenspezifischeEinstellungenToolStripMenuItem.Text = "Kundenspezifische Einstellungen";
            this.kundenspezifischeEinstellungenToolStripMenuItem.Click += new EventHandler(kundenspezifischeEinstellungenToolStripMenuItem_Click);
            beratungsmoduleOnlineToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.anlegerprofilFINDERExtrasToolStripMenuItem,
            this.garantieschieberToolStripMenuItem,
            this.fondsanlagenOPTIMIERERToolStripMenuItem,
            this.solirentenRECHNERToolStripMenuItem});
            beratungsmoduleOnlineToolStripMenuItem.Name = "beratungsmoduleOnlineToolStripMenuItem";
            beratungsmoduleOnlineToolStripMenuItem.Size = new System.Drawing.Size(149, 20);
            beratungsmoduleOnlineToolStripMenuItem.Text = "Beratungsmodule online";
            beratungsmoduleOnlineToolStripMenuItem.Visible = false;
            anlegerprofilFINDERExtrasToolStripMenuItem.Name = "anlegerprofilFINDERExtrasToolStripMenuItem";
            this.anlegerprofilFINDERExtrasToolStripMenuItem.Size = new System.Drawing.Size(213, 22);
            this.anlegerprofilFINDERExtrasToolStripMenuItem.Text = "AnlegerprofilFINDER";
            this.anlegerprofilFINDERExtrasToolStripMenuItem.Visible = false;
            this.anlegerprofilFINDERExtrasToolStripMenuItem.Click += new System.EventHandler(this.anlegerprofilFINDERExtrasToolStripMenuItem_Click);
            this.solirentenRECHNERToolStripMenuItem.Name = "solirentenRECHNERToolStripMenuItem";
            this.solirentenRECHNERToolStripMenuItem.Size = new System.Drawing.Size(213, 22);
            this.solirentenRECHNERToolStripMenuItem.Text = "SolirentenRECHNER";
            this.solirentenRECHNERToolStripMenuItem.Visible = false;
            this.solirentenRECHNERToolStripMenuItem.Click += new System.EventHandler(this.solirentenRECHNERToolStripMenuItem_Click);
            // garantieschieberToolStripMenuItem
            this.garantieschieberToolStripMenuItem.Name = "garantieschieberToolStripMenuItem";
            this.garantieschieberToolStripMenuItem.Size = new System.Drawing.Size(213, 22);
            this.garantieschieberToolStripMenuItem.Text = "Garantieschieber";
            this.garantieschieberToolStripMenuItem.Visible = false;
            this.garantieschieberToolStripMenuItem.Click += new System.EventHandler(this.garantieschieberToolStripMenuItem_Click);
            // fondsanlagenOPTIMIERERToolStripMenuItem
            this.fondsanlagenOPTIMIERERToolStripMenuItem.Name = "fondsanlagenOPTIMIERERToolStripMenuItem";
            this.fondsanlagenOPTIMIERERToolStripMenuItem.Size = new System.Drawing.Size(213, 22);
            this.fondsanlagenOPTIMIERERToolStripMenuItem.Text = "FondsanlagenOPTIMIERER";
            this.fondsanlagenOPTIMIERERToolStripMenuItem.Visible = false;
            this.fondsanlagenOPTIMIERERToolStripMenuItem.Click += new System.EventHandler(this.fondsanlagenOPTIMIERERToolStripMenuItem_Click);
            formulareQuaremexToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            formulareFuerBeratungenQuaremexToolStripMenuItem,});
            formulareQuaremexToolStripMenuItem.Name = "formulareQuaremexToolStripMenuItem";
            formulareQuaremexToolStripMenuItem.Size = new System.Drawing.Size(73, 20);
            formulareQuaremexToolStripMenuItem.Text = "Formulare";
            formulareFuerBeratungenQuaremexToolStripMenuItem.Name = "formulareFuerBeratungenQuaremexToolStripMenuItem";
            formulareFuerBeratungenQuaremexToolStripMenuItem.Size = new System.Drawing.Size(128, 22);
            formulareFuerBeratungenQuaremexToolStripMenuItem.Text = "Formulare";
            formulareFuerBeratungenQuaremexToolStripMenuItem.Click += new EventHandler(formulareToolStripMenuItem_Click);
            // extrasToolStripMenuItem
            this.extrasToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            anwendungsfilmeToolStripMenuItem,
            formulareToolStripMenuItem,
            tariffinderToolStripMenuItem,
            personenSachversicherungenToolStripMenuItem,
            beratungsverzichtToolStripMenuItemBRINONO,
            taschenrechnerToolStripMenuItem,
            druckoptionenToolStripMenuItem,
            riesterRentenVertragToolStripMenuItem,
            this.rechentoolsToolStripMenuItem1});
            this.extrasToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText;
            this.extrasToolStripMenuItem.Name = "extrasToolStripMenuItem";
            this.extrasToolStripMenuItem.Size = new System.Drawing.Size(50, 20);
            this.extrasToolStripMenuItem.Text = "Extras";
            this.anwendungsfilmeToolStripMenuItem.Name = "anwendungsfilmeToolStripMenuItem";
            this.anwendungsfilmeToolStripMenuItem.Size = new System.Drawing.Size(242, 22);
            this.anwendungsfilmeToolStripMenuItem.Text = "Anwendungsfilme";
            this.anwendungsfilmeToolStripMenuItem.Click += new System.EventHandler(this.anwendungsfilmeToolStripMenuItem_Click);
            this.formulareToolStripMenuItem.Name = "formulareToolStripMenuItem";
            this.formulareToolStripMenuItem.Size = new System.Drawing.Size(242, 22);
            this.formulareToolStripMenuItem.Text = "Formulare";
            this.formulareToolStripMenuItem.Click += new System.EventHandler(this.formulareToolStripMenuItem_Click);
            // tariffinderToolStripMenuItem
            this.tariffinderToolStripMenuItem.Name = "tariffinderToolStripMenuItem";
            this.tariffinderToolStripMenuItem.Size = new System.Drawing.Size(242, 22);
            this.tariffinderToolStripMenuItem.Text = "Tariffinder";
            this.tariffinderToolStripMenuItem.Click += new System.EventHandler(this.tariffinderToolStripMenuItem_Click);
            // personenSachversicherungenToolStripMenuItem
            this.personenSachversicherungenToolStripMenuItem.Name = "personenSachversicherungenToolStripMenuItem";
            this.personenSachversicherungenToolStripMenuItem.Size = new System.Drawing.Size(242, 22);
            this.personenSachversicherungenToolStripMenuItem.Text = "Personen-/ Sachversicherungen";
            this.personenSachversicherungenToolStripMenuItem.Click += new System.EventHandler(this.personenSachversicherungenToolStripMenuItem_Click);
            // beratungsverzichtToolStripMenuItemBRINONO
            this.beratungsverzichtToolStripMenuItemBRINONO.Name = "beratungsverzichtToolStripMenuItemBRINONO";
            this.beratungsverzichtToolStripMenuItemBRINONO.Size = new System.Drawing.Size(242, 22);
            this.beratungsverzichtToolStripMenuItemBRINONO.Text = "Beratungsverzicht";
            this.beratungsverzichtToolStripMenuItemBRINONO.Click += new System.EventHandler(this.beratungsverzichtToolStripMenuItem_Click);
            // taschenrechnerToolStripMenuItem
            this.taschenrechnerToolStripMenuItem.Name = "taschenrechnerToolStripMenuItem";
            this.taschenrechnerToolStripMenuItem.Size = new System.Drawing.Size(242, 22);
            this.taschenrechnerToolStripMenuItem.Text = "Taschenrechner";
            this.taschenrechnerToolStripMenuItem.Click += new System.EventHandler(this.taschenrechnerToolStripMenuItem_Click);
            // druckoptionenToolStripMenuItem
            this.druckoptionenToolStripMenuItem.Name = "druckoptionenToolStripMenuItem";
            this.druckoptionenToolStripMenuItem.Size = new System.Drawing.Size(242, 22);
            this.druckoptionenToolStripMenuItem.Text = "Druckoptionen";
            this.druckoptionenToolStripMenuItem.Click += new EventHandler(druckoptionenToolStripMenuItem_Click);
            // riesterRentenVertragToolStripMenuItem
            this.riesterRentenVertragToolStripMenuItem.Name = "riesterRentenVertragToolStripMenuItem";
            this.riesterRentenVertragToolStripMenuItem.Size = new System.Drawing.Size(242, 22);
            this.riesterRentenVertragToolStripMenuItem.Text = "Riester-Renten-Vertrag";
            this.riesterRentenVertragToolStripMenuItem.Click += new System.EventHandler(this.riesterRentenVertragToolStripMenuItem_Click);
            this.rechentoolsToolStripMenuItem1.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.zinseszinsRechnerToolStripMenuItem,
            this.darlehenRechnerToolStripMenuItem,
            this.lebenserwatungsRechnerToolStripMenuItem,
            this.bruttoNettoRechnerToolStripMenuItem,
            costAverageEffektBentinformelToolStripMenuItem,
            inflationsRechnerToolStripMenuItem});
            this.rechentoolsToolStripMenuItem1.Name = "rechentoolsToolStripMenuItem1";
            this.rechentoolsToolStripMenuItem1.Size = new System.Drawing.Size(242, 22);
            this.rechentoolsToolStripMenuItem1.Text = "Rechentools";
            this.zinseszinsRechnerToolStripMenuItem.Name = "zinseszinsRechnerToolStripMenuItem";
            this.zinseszinsRechnerToolStripMenuItem.Size = new System.Drawing.Size(255, 22);
            this.zinseszinsRechnerToolStripMenuItem.Text = "Zinseszins-Rechner";
            this.zinseszinsRechnerToolStripMenuItem.Click += new System.EventHandler(this.zinseszinsRechnerToolStripMenuItem_Click);
            this.darlehenRechnerToolStripMenuItem.Name = "darlehenRechnerToolStripMenuItem";
            this.darlehenRechnerToolStripMenuItem.Size = new System.Drawing.Size(255, 22);
            this.darlehenRechnerToolStripMenuItem.Text = "Darlehens-Rechner";
            this.darlehenRechnerToolStripMenuItem.Click += new System.EventHandler(this.darlehenRechnerToolStripMenuItem_Click);
            this.lebenserwatungsRechnerToolStripMenuItem.Name = "lebenserwatungsRechnerToolStripMenuItem";
            this.lebenserwatungsRechnerToolStripMenuItem.Size = new System.Drawing.Size(255, 22);
            this.lebenserwatungsRechnerToolStripMenuItem.Text = "Lebenserwartungs-Rechner";
            this.lebenserwatungsRechnerToolStripMenuItem.Click += new System.EventHandler(this.lebenserwatungsRechnerToolStripMenuItem_Click);
            this.bruttoNettoRechnerToolStripMenuItem.Name = "bruttoNettoRechnerToolStripMenuItem";
            this.bruttoNettoRechnerToolStripMenuItem.Size = new System.Drawing.Size(255, 22);
            this.bruttoNettoRechnerToolStripMenuItem.Text = "Brutto-Netto-Rechner";
            this.bruttoNettoRechnerToolStripMenuItem.Click += new System.EventHandler(this.bruttoNettoRechnerToolStripMenuItem_Click);
            costAverageEffektBentinformelToolStripMenuItem.Name = "costAverageEffektBentinformelToolStripMenuItem";
            costAverageEffektBentinformelToolStripMenuItem.Size = new System.Drawing.Size(255, 22);
            costAverageEffektBentinformelToolStripMenuItem.Text = "Cost-Average Effekt: Benzinformel";
            costAverageEffektBentinformelToolStripMenuItem.Click += new EventHandler(costAverageEffektBentinformelToolStripMenuItem_Click);
            inflationsRechnerToolStripMenuItem.Name = "inflationsRechnerToolStripMenuItem";
            inflationsRechnerToolStripMenuItem.Size = new System.Drawing.Size(255, 22);
            inflationsRechnerToolStripMenuItem.Text = "Inflations-Rechner";
            inflationsRechnerToolStripMenuItem.Click += new EventHandler(inflationsRechnerToolStripMenuItem_Click);
            this.anlegerprofilFINDERToolStripMenuItem.AutoSize = false;
            this.anlegerprofilFINDERToolStripMenuItem.Name = "anlegerprofilFINDERToolStripMenuItem";
            this.anlegerprofilFINDERToolStripMenuItem.Size = new System.Drawing.Size(140, 20);
            this.anlegerprofilFINDERToolStripMenuItem.Text = "AnlegerprofilFINDER";
            this.anlegerprofilFINDERToolStripMenuItem.Click += new System.EventHandler(this.anlegerprofilFINDERToolStripMenuItem_Click);
            this.tariffinderToolStripMenuItem1.Name = "tariffinderToolStripMenuItem1";
            this.tariffinderToolStripMenuItem1.Size = new System.Drawing.Size(72, 20);
            this.tariffinderToolStripMenuItem1.Text = "Tariffinder";
            this.tariffinderToolStripMenuItem1.Click += new System.EventHandler(this.tariffinderToolStripMenuItem1_Click);
            this.infosToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            newsZurVorsorgeberatungOnlineToolStripMenuItem,
            hotlineToolStripMenuItem,
            kundenserviceToolStripMenuItem,
            produkttourToolStripMenuItem});
            this.infosToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText;
            this.infosToolStripMenuItem.Name = "infosToolStripMenuItem";
            this.infosToolStripMenuItem.Size = new System.Drawing.Size(61, 20);
            this.infosToolStripMenuItem.Text = "Support";
            // newsZurVorsorgeberatungOnlineToolStripMenuItem
            this.newsZurVorsorgeberatungOnlineToolStripMenuItem.Name = "newsZurVorsorgeberatungOnlineToolStripMenuItem";
            this.newsZurVorsorgeberatungOnlineToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.newsZurVorsorgeberatungOnlineToolStripMenuItem.Text = "Online-News zur Vorsorgeberatung";
            this.newsZurVorsorgeberatungOnlineToolStripMenuItem.Click += new System.EventHandler(newsZurVorsorgeberatungOnlineToolStripMenuItem_Click);
            // hotlineToolStripMenuItem
            this.hotlineToolStripMenuItem.Name = "hotlineToolStripMenuItem";
            this.hotlineToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.hotlineToolStripMenuItem.Text = "Technischer und fachlicher Support";
            this.hotlineToolStripMenuItem.Visible = false;
            this.hotlineToolStripMenuItem.Click += new EventHandler(hotlineToolStripMenuItem_Click);
            this.kundenserviceToolStripMenuItem.Name = "kundenserviceToolStripMenuItem";
            this.kundenserviceToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.kundenserviceToolStripMenuItem.Text = "Kundenservice";
            this.kundenserviceToolStripMenuItem.Click += new System.EventHandler(this.kundenserviceToolStripMenuItem_Click);
            this.produkttourToolStripMenuItem.Name = "produkttourToolStripMenuItem";
            this.produkttourToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.produkttourToolStripMenuItem.Text = "Produkttour";
            this.produkttourToolStripMenuItem.Click += new System.EventHandler(this.produkttourToolStripMenuItem_Click);
            this.toolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            hilfeToolStripMenuItem,
            interneteinstellungenToolStripMenuItem,
            onlineUpdateToolStripMenuItem,
            neuerungenInVersionXToolStripMenuItem,
            lizenzbedingungenToolStripMenuItem,
            aGBsToolStripMenuItem,
            fachlicheHotline2ToolStripMenuItem,
            datenschutzerklaerungToolStripMenuItem,
            impressumToolStripMenuItem,
            this.infoToolStripMenuItem,
            this.leitfaedenToolStripMenuItem});
            this.toolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText;
            this.toolStripMenuItem.Name = "toolStripMenuItem";
            this.toolStripMenuItem.Size = new System.Drawing.Size(24, 20);
            this.toolStripMenuItem.Text = "?";
            // hilfeToolStripMenuItem
            this.hilfeToolStripMenuItem.Name = "hilfeToolStripMenuItem";
            this.hilfeToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.hilfeToolStripMenuItem.Text = "Hilfe";
            this.hilfeToolStripMenuItem.Click += new EventHandler(hilfeToolStripMenuItem_Click);
            // interneteinstellungenToolStripMenuItem
            this.interneteinstellungenToolStripMenuItem.Name = "interneteinstellungenToolStripMenuItem";
            this.interneteinstellungenToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.interneteinstellungenToolStripMenuItem.Text = "Interneteinstellungen";
            this.interneteinstellungenToolStripMenuItem.Click += new EventHandler(interneteinstellungenToolStripMenuItem_Click);
            // onlineUpdateToolStripMenuItem
            this.onlineUpdateToolStripMenuItem.Name = "onlineUpdateToolStripMenuItem";
            this.onlineUpdateToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.onlineUpdateToolStripMenuItem.Text = "Online-Update";
            this.onlineUpdateToolStripMenuItem.Click += new EventHandler(onlineUpdateToolStripMenuItem_Click);
            // neuerungenInVersionXToolStripMenuItem
            this.neuerungenInVersionXToolStripMenuItem.Name = "neuerungenInVersionXToolStripMenuItem";
            this.neuerungenInVersionXToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.neuerungenInVersionXToolStripMenuItem.Text = "Neuerungen in Version X";
            this.neuerungenInVersionXToolStripMenuItem.Click += new System.EventHandler(this.neuerungenInVersionXToolStripMenuItem_Click);
            // lizenzbedingungenToolStripMenuItem
            this.lizenzbedingungenToolStripMenuItem.Name = "lizenzbedingungenToolStripMenuItem";
            this.lizenzbedingungenToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.lizenzbedingungenToolStripMenuItem.Text = "Lizenzbedingungen";
            this.lizenzbedingungenToolStripMenuItem.Click += new System.EventHandler(this.lizenzbedingungenToolStripMenuItem_Click);
            // aGBsToolStripMenuItem
            this.aGBsToolStripMenuItem.Name = "aGBsToolStripMenuItem";
            this.aGBsToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.aGBsToolStripMenuItem.Text = "AGBs";
            this.aGBsToolStripMenuItem.Click += new System.EventHandler(this.aGBsToolStripMenuItem_Click);
            // fachlicheHotline2ToolStripMenuItem
            this.fachlicheHotline2ToolStripMenuItem.Name = "fachlicheHotline2ToolStripMenuItem";
            this.fachlicheHotline2ToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.fachlicheHotline2ToolStripMenuItem.Text = "Technischer und fachlicher Support";
            this.fachlicheHotline2ToolStripMenuItem.Visible = false;
            this.fachlicheHotline2ToolStripMenuItem.Click += new EventHandler(hotlineToolStripMenuItem_Click);
            this.datenschutzerklaerungToolStripMenuItem.Name = "datenschutzerklaerungToolStripMenuItem";
            this.datenschutzerklaerungToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.datenschutzerklaerungToolStripMenuItem.Text = "Datenschutzerklärung";
            this.datenschutzerklaerungToolStripMenuItem.Click += new EventHandler(this.datenschutzerklaerungToolStripMenuItem_Click);
            this.impressumToolStripMenuItem.Name = "impressumToolStripMenuItem";
            this.impressumToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.impressumToolStripMenuItem.Text = "Impressum";
            this.impressumToolStripMenuItem.Click += new System.EventHandler(this.impressumToolStripMenuItem_Click);
            // infoToolStripMenuItem
            this.infoToolStripMenuItem.Name = "infoToolStripMenuItem";
            this.infoToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.infoToolStripMenuItem.Text = "Info...";
            this.infoToolStripMenuItem.Click += new EventHandler(infoToolStripMenuItem_Click);
            // leitfaedenToolStripMenuItem
            this.leitfaedenToolStripMenuItem.Name = "leitfaedenToolStripMenuItem";
            this.leitfaedenToolStripMenuItem.Size = new System.Drawing.Size(260, 22);
            this.leitfaedenToolStripMenuItem.Text = "Leitfäden";
            this.leitfaedenToolStripMenuItem.Click += new EventHandler(leitfaedenToolStripMenuItem_Click);
            this.fachinhalteStartseiteToolStripMenuItem.Name = "fachinhalteStartseiteToolStripMenuItem";
            this.fachinhalteStartseiteToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
            // rechenToolsToolStripMenuItem
            this.rechenToolsToolStripMenuItem.Name = "rechenToolsToolStripMenuItem";
            this.rechenToolsToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
            
            // topPanel
            // topPanel.ClientArea
            this.topPanel.ClientArea.Controls.Add(this.flowLayoutPanel1);
            this.topPanel.Dock = System.Windows.Forms.DockStyle.Top;
            this.topPanel.Location = new System.Drawing.Point(0, 24);
            this.topPanel.Name = "topPanel";
            this.topPanel.Size = new System.Drawing.Size(1016, 50);
            this.topPanel.TabIndex = 3;
            this.topPanel.Tag = "dekoPanel1";
            this.topPanel.UseAppStyling = false;
            // flowLayoutPanel1
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnStartSeite);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnKundenUebersicht);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnNeuerKunde);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnSpeichern);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(679, 50);
            this.flowLayoutPanel1.TabIndex = 0;

            // btnStartSeite
            appearance3.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance3.TextVAlignAsString = "Middle";
            this.btnStartSeite.Appearance = appearance3;
            this.btnStartSeite.BackColorInternal = System.Drawing.Color.Transparent;
            this.btnStartSeite.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnStartSeite.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnStartSeite.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnStartSeite.ForeColor = System.Drawing.Color.White;
            appearance4.BackColor = System.Drawing.Color.Transparent;
            this.btnStartSeite.HotTrackAppearance = appearance4;
            this.btnStartSeite.Location = new System.Drawing.Point(5, 4);
            this.btnStartSeite.Margin = new System.Windows.Forms.Padding(22, 2, 0, 0);
            this.btnStartSeite.Name = "btnStartSeite";
            appearance5.BackColor = System.Drawing.Color.Transparent;
            this.btnStartSeite.PressedAppearance = appearance5;
            this.btnStartSeite.ShowFocusRect = false;
            this.btnStartSeite.ShowOutline = false;
            this.btnStartSeite.Size = new System.Drawing.Size(105, 42);
            this.btnStartSeite.TabIndex = 6;
            this.btnStartSeite.TabStop = false;
            this.btnStartSeite.Tag = "buttonMainframe";
            this.btnStartSeite.Text = "Startseite";
            this.btnStartSeite.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.btnStartSeite.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnStartSeite.Click += new System.EventHandler(this.btnStartSeite_Click);
            // btnKundenUebersicht
            appearance1.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance1.TextVAlignAsString = "Middle";
            this.btnKundenUebersicht.Appearance = appearance1;
            this.btnKundenUebersicht.BackColorInternal = System.Drawing.Color.Transparent;
            this.btnKundenUebersicht.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnKundenUebersicht.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnKundenUebersicht.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKundenUebersicht.ForeColor = System.Drawing.Color.White;
            appearance2.BackColor = System.Drawing.Color.Transparent;
            this.btnKundenUebersicht.HotTrackAppearance = appearance2;
            this.btnKundenUebersicht.Location = new System.Drawing.Point(115, 11);
            this.btnKundenUebersicht.Margin = new System.Windows.Forms.Padding(31, 12, 0, 0);
            this.btnKundenUebersicht.Name = "btnKundenUebersicht";
            appearance6.BackColor = System.Drawing.Color.Transparent;
            this.btnKundenUebersicht.PressedAppearance = appearance6;
            this.btnKundenUebersicht.ShowFocusRect = false;
            this.btnKundenUebersicht.ShowOutline = false;
            this.btnKundenUebersicht.Size = new System.Drawing.Size(197, 27);
            this.btnKundenUebersicht.TabIndex = 2;
            this.btnKundenUebersicht.TabStop = false;
            this.btnKundenUebersicht.Tag = "buttonMainframe";
            this.btnKundenUebersicht.Text = "Kundenübersicht";
            this.btnKundenUebersicht.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.btnKundenUebersicht.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnKundenUebersicht.Click += new System.EventHandler(this.btnKundenUebersicht_Click);
            // btnNeuerKunde
            appearance7.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance7.TextVAlignAsString = "Middle";
            this.btnNeuerKunde.Appearance = appearance7;
            this.btnNeuerKunde.BackColorInternal = System.Drawing.Color.Transparent;
            this.btnNeuerKunde.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnNeuerKunde.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnNeuerKunde.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnNeuerKunde.ForeColor = System.Drawing.Color.White;
            appearance8.BackColor = System.Drawing.Color.Transparent;
            this.btnNeuerKunde.HotTrackAppearance = appearance8;
            this.btnNeuerKunde.Location = new System.Drawing.Point(317, 11);
            this.btnNeuerKunde.Margin = new System.Windows.Forms.Padding(2, 12, 0, 0);
            this.btnNeuerKunde.Name = "btnNeuerKunde";
            appearance9.BackColor = System.Drawing.Color.Transparent;
            this.btnNeuerKunde.PressedAppearance = appearance9;
            this.btnNeuerKunde.ShowFocusRect = false;
            this.btnNeuerKunde.ShowOutline = false;
            this.btnNeuerKunde.Size = new System.Drawing.Size(172, 27);
            this.btnNeuerKunde.TabIndex = 1;
            this.btnNeuerKunde.TabStop = false;
            this.btnNeuerKunde.Tag = "buttonMainframe";
            this.btnNeuerKunde.Text = "Neuer Kunde";
            this.btnNeuerKunde.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.btnNeuerKunde.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnNeuerKunde.Click += new System.EventHandler(this.btnNeuerKunde_Click);
            // btnSpeichern
            appearance10.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance10.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance10.TextVAlignAsString = "Middle";
            this.btnSpeichern.Appearance = appearance10;
            this.btnSpeichern.BackColorInternal = System.Drawing.Color.Transparent;
            this.btnSpeichern.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnSpeichern.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSpeichern.Enabled = false;
            this.btnSpeichern.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnSpeichern.ForeColor = System.Drawing.Color.White;
            appearance11.BackColor = System.Drawing.Color.Transparent;
            this.btnSpeichern.HotTrackAppearance = appearance11;
            this.btnSpeichern.Location = new System.Drawing.Point(494, 11);
            this.btnSpeichern.Margin = new System.Windows.Forms.Padding(2, 12, 0, 0);
            this.btnSpeichern.Name = "btnSpeichern";
            appearance12.BackColor = System.Drawing.Color.Transparent;
            this.btnSpeichern.PressedAppearance = appearance12;
            this.btnSpeichern.ShowFocusRect = false;
            this.btnSpeichern.ShowOutline = false;
            this.btnSpeichern.Size = new System.Drawing.Size(117, 27);
            this.btnSpeichern.TabIndex = 3;
            this.btnSpeichern.TabStop = false;
            this.btnSpeichern.Tag = "buttonMainframe";
            this.btnSpeichern.Text = "Speichern";
            this.btnSpeichern.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.btnSpeichern.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnSpeichern.Visible = false;
            this.btnSpeichern.Click += new System.EventHandler(this.btnSpeichern_Click);
            // pnlHeader
            this.pnlHeader.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.pnlHeader.ClientArea.Controls.Add(this.pnlData);
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlHeader.Location = new System.Drawing.Point(0, 74);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new System.Drawing.Size(1016, 630);
            this.pnlHeader.TabIndex = 2;
            this.pnlHeader.Tag = "dekoPanel2";
            // pnlData
            this.pnlData.ClientArea.Controls.Add(this.toolStrip1);
            this.pnlData.ClientArea.Controls.Add(this.cmbSzenarien);
            this.pnlData.ClientArea.Controls.Add(this.lblSzenario);
            this.pnlData.ClientArea.Controls.Add(this.lblBeratung);
            this.pnlData.ClientArea.Controls.Add(this.lblName);
            this.pnlData.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlData.Location = new System.Drawing.Point(0, 0);
            this.pnlData.Name = "pnlData";
            this.pnlData.Size = new System.Drawing.Size(1016, 28);
            this.pnlData.TabIndex = 38;
            this.pnlData.Tag = "dekopanel2";
            // toolStrip1
            this.toolStrip1.AutoSize = false;
            this.toolStrip1.Dock = System.Windows.Forms.DockStyle.None;
            this.toolStrip1.GripMargin = new System.Windows.Forms.Padding(0);
            this.toolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsbtnBeratungsauswahl});
            this.toolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow;
            this.toolStrip1.Location = new System.Drawing.Point(281, 3);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Padding = new System.Windows.Forms.Padding(0);
            this.toolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional;
            this.toolStrip1.Size = new System.Drawing.Size(188, 23);
            this.toolStrip1.TabIndex = 41;
            this.toolStrip1.Tag = "textMainframe";
            this.toolStrip1.Text = "toolStrip1";
            // tsbtnBeratungsauswahl
            this.tsbtnBeratungsauswahl.AutoSize = false;
            this.tsbtnBeratungsauswahl.BackColor = System.Drawing.Color.White;
            this.tsbtnBeratungsauswahl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.tsbtnBeratungsauswahl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tsbtnBeratungsauswahl.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(25)))), ((int)(((byte)(96)))), ((int)(((byte)(138)))));
            this.tsbtnBeratungsauswahl.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tsbtnBeratungsauswahl.Margin = new System.Windows.Forms.Padding(0);
            this.tsbtnBeratungsauswahl.Name = "tsbtnBeratungsauswahl";
            this.tsbtnBeratungsauswahl.Size = new System.Drawing.Size(188, 23);
            this.tsbtnBeratungsauswahl.Tag = "textMainframe";
            this.tsbtnBeratungsauswahl.Text = "Altersvorsorge-Check";
            // cmbSzenarien
            appearance13.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(25)))), ((int)(((byte)(96)))), ((int)(((byte)(138)))));
            this.cmbSzenarien.Appearance = appearance13;
            this.cmbSzenarien.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.cmbSzenarien.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cmbSzenarien.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cmbSzenarien.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(25)))), ((int)(((byte)(96)))), ((int)(((byte)(138)))));
            this.cmbSzenarien.Location = new System.Drawing.Point(566, 4);
            this.cmbSzenarien.Name = "cmbSzenarien";
            this.cmbSzenarien.Size = new System.Drawing.Size(200, 21);
            this.cmbSzenarien.TabIndex = 40;
            this.cmbSzenarien.TabStop = false;
            this.cmbSzenarien.Tag = "textMainframe";
            this.cmbSzenarien.Visible = false;
            this.cmbSzenarien.ValueChanged += new EventHandler(cmbSzenarien_SelectedIndexChanged);
            // lblSzenario
            appearance14.TextHAlignAsString = "Left";
            appearance14.TextVAlignAsString = "Middle";
            this.lblSzenario.Appearance = appearance14;
            this.lblSzenario.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lblSzenario.ForeColor = System.Drawing.Color.White;
            this.lblSzenario.Location = new System.Drawing.Point(497, 4);
            this.lblSzenario.Name = "lblSzenario";
            this.lblSzenario.Size = new System.Drawing.Size(60, 21);
            this.lblSzenario.TabIndex = 39;
            this.lblSzenario.Tag = "ignore";
            this.lblSzenario.Text = "Szenario:";
            this.lblSzenario.Visible = false;
            // lblBeratung
            appearance15.TextHAlignAsString = "Left";
            appearance15.TextVAlignAsString = "Middle";
            this.lblBeratung.Appearance = appearance15;
            this.lblBeratung.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblBeratung.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.lblBeratung.ForeColor = System.Drawing.Color.White;
            this.lblBeratung.Location = new System.Drawing.Point(216, 3);
            this.lblBeratung.Name = "lblBeratung";
            this.lblBeratung.Size = new System.Drawing.Size(62, 23);
            this.lblBeratung.TabIndex = 38;
            this.lblBeratung.Tag = "ignore";
            this.lblBeratung.Text = "Beratung:";
            // lblName
            this.lblName.BackColorInternal = System.Drawing.Color.White;
            this.lblName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(25)))), ((int)(((byte)(96)))), ((int)(((byte)(138)))));
            this.lblName.Location = new System.Drawing.Point(5, 5);
            this.lblName.Name = "lblName";
            this.lblName.Size = new System.Drawing.Size(188, 20);
            this.lblName.TabIndex = 31;
            this.lblName.Tag = "textMainframe";
            // pcbLogo
            this.pcbLogo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pcbLogo.BackColor = System.Drawing.Color.Transparent;
            this.pcbLogo.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbLogo.Location = new System.Drawing.Point(781, 24);
            this.pcbLogo.Name = "pcbLogo";
            this.pcbLogo.Size = new System.Drawing.Size(100, 50);
            this.pcbLogo.TabIndex = 4;
            this.pcbLogo.Tag = "startseitelogo";
            // mLeftPanel
            this.mLeftPanel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)));
            this.mLeftPanel.Location = new System.Drawing.Point(0, 104);
            this.mLeftPanel.Name = "mLeftPanel";
            this.mLeftPanel.Size = new System.Drawing.Size(201, 600);
            this.mLeftPanel.TabIndex = 0;
            // ultraFlowLayoutManager1
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
            // UINavigation
            this.UINavigation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.UINavigation.BackColor = System.Drawing.SystemColors.Control;
            this.UINavigation.Location = new System.Drawing.Point(200, 104);
            this.UINavigation.Name = "UINavigation";
            this.UINavigation.Size = new System.Drawing.Size(816, 600);
            this.UINavigation.TabIndex = 1;

            this.startSeite1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.startSeite1.BackColor = System.Drawing.Color.Silver;
            this.startSeite1.Location = new System.Drawing.Point(0, 104);
            this.startSeite1.Name = "startSeite1";
            this.startSeite1.Size = new System.Drawing.Size(1016, 599);
            this.startSeite1.TabIndex = 5;
            this.startSeite1.TabStop = false;
            this.startSeite1.Tag = "ignore_all";
            
            // MainFrame
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(154)))), ((int)(((byte)(189)))));
            this.ClientSize = new System.Drawing.Size(1016, 704);
            this.Controls.Add(this.pcbLogo);
            this.Controls.Add(this.mLeftPanel);
            this.Controls.Add(this.UINavigation);
            this.Controls.Add(this.pnlHeader);
            this.Controls.Add(this.topPanel);
            this.Controls.Add(this.menuStrip1);
            this.Controls.Add(this.startSeite1);
            this.MainMenuStrip = this.menuStrip1;
            this.Name = "MainFrame";
            this.Tag = "dekoPanel4";
            this.Text = "Allgemeiner Mainframe";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.MainFrame_FormClosing);
            this.Load += new EventHandler(MainFrame_Load);
            this.HelpRequested += new System.Windows.Forms.HelpEventHandler(this.MainFrame_HelpRequested);
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.topPanel.ClientArea.ResumeLayout(false);
            this.topPanel.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ResumeLayout(false);
            this.pnlData.ClientArea.ResumeLayout(false);
            this.pnlData.ClientArea.PerformLayout();
            this.pnlData.ResumeLayout(false);
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cmbSzenarien)).EndInit();
            this.mLeftPanel.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
