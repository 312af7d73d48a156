/*
 * Adapts the shared base main window to this application. The constructor loads the seal image and
 * icon, sets the readiness flag, and runs CustomInitialization, which restyles the menu and
 * toolbar, builds a large "Materialcenter" menu of document and web links, and switches menu items
 * through toggleMenuItems(false). Every link item stores its target in Tag, and one of two click
 * handlers, openLink or openFile, reads that Tag when the item is clicked. The overridden handlers
 * choose between private-customer and company overview dialogs, group the consultation programs
 * into submenus by program identifier, and start external web tools with advisor and customer
 * data. Several of them return at once while AppContextProvider.SaveInProgress is set, so nothing
 * new starts during a save.
 */
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using DrateMex.ApplicationFrames;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_Base.Enums;
using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_UI.Application.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.Delegates;
using Common_UI.Util;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.Application
{
    public partial class MainFrame : Common_UI.Mainframe.MainFrame
    {
        /// <summary>
        /// Guard for CustomInitialization. The field is readonly, so only construction can set it,
        /// and it stays false until the constructor sets it near the end of its setup. Any call to
        /// CustomInitialization before that point returns without touching controls that the
        /// override styles and extends.
        /// </summary>
        private readonly bool isInitalized = false;

        /// <summary>
        /// Order matters here: the designer controls are created first, the flag is set next, and
        /// only then do the custom and base initialization steps run. The button images are cleared
        /// last of all.
        /// </summary>
        public MainFrame() : base()
        {
            InitializeComponent();

            // The seal image and window icon are loaded only when an application context exists.
            // Without one, the picture box stays empty and the form keeps its default icon.
            if (AppContextProvider.getApplicationContext() != null)
            {
                pictureBox2.Image = ResourceHelper.getResourceImage("OBVARA_Siegel_VALBEREL.png");

                this.Icon = new System.Drawing.Icon(ResourceHelper.getResourceStream("toolicon.ico"));
            }

            // Must be set before the call below, or CustomInitialization would hit its own guard
            // and skip all menu building and restyling.
            this.isInitalized = true;
            this.CustomInitialization();
            // BaseInitialization runs after the custom step, so anything it sets on the shared
            // controls comes after the changes made in CustomInitialization.
            base.BaseInitialization();

            //Toolbar / Navigationsbuttons
            this.UINavigation.btnWeiter.Appearance.Image = null;
            // These lines run after BaseInitialization, so any image assigned there to the
            // navigation and toolbar buttons is removed and the buttons show no picture.
            this.UINavigation.btnZurueck.Appearance.Image = null;
            this.btnKundenUebersicht.Appearance.Image = null;
            this.btnSpeichern.Appearance.Image = null;
            this.btnNeuerKunde.Appearance.Image = null;
            this.btnStartSeite.Appearance.Image = null;
        }

        /// <summary>
        /// Runs its body only once the constructor has set isInitalized. It calls the base version
        /// first, so the colours, sizes and texts set here take effect on top of the base styling.
        /// </summary>
        protected override void CustomInitialization()
        {

            if (!this.isInitalized)
            {
                return;
            }

            base.CustomInitialization();
			
			// Restyles the menu strip, toolbar and program-selection button, and renames the
			// hotline menu entry shown to the user.
			this.menuStrip1.BackColor = Color.FromArgb(239, 236, 235);
			this.toolStrip1.Size = new System.Drawing.Size(226, 23);
			this.toolStrip1.BackColor = Color.FromArgb(139, 1, 14);
			this.tsbtnBeratungsauswahl.Size = new System.Drawing.Size(226, 23);
			this.tsbtnBeratungsauswahl.ForeColor = Color.Black;
			this.hotlineToolStripMenuItem.Text = "Technischer und fachlicher Support";

            // Puts the start page control above the other child controls when it exists, so it is
            // not hidden behind panels that overlap it.
            if (this.brinonoMainStartSeite != null)
            {
                this.brinonoMainStartSeite.BringToFront();
            }

            // The menu must exist before toggleMenuItems runs, because toggling with false also
            // covers the items that initializeMenu has just added or made visible.
            this.initializeMenu();
            toggleMenuItems(false);

			// Enables double buffering on the form, then repaints it once so the restyled controls
			// show at once.
			EnableDoubleBuffer(this);
			this.Refresh();
        }

        /// <summary>
        /// Builds the extra menus. The four web-tool entries are made visible, then a
        /// "Materialcenter" top-level menu is inserted with submenus for forms, specialist
        /// information, applications, product information, consultation cards, intermediary
        /// information, protocols and fund information. Each leaf item gets display text, a Tag
        /// holding its target, a Click handler and an icon.
        /// </summary>
        private void initializeMenu()
        {
            // Both icons are loaded once and the same Image objects are shared by every item that
            // shows them.
            Image pdfimage = ResourceHelper.getResourceImage("PDF.png");
            Image wordimage = ResourceHelper.getResourceImage("Word.png");

            this.beratungsmoduleOnlineToolStripMenuItem.Visible = true;
            this.anlegerprofilFINDERExtrasToolStripMenuItem.Visible = true;
            this.garantieschieberToolStripMenuItem.Visible = true;
            this.fondsanlagenOPTIMIERERToolStripMenuItem.Visible = true;
            // The pension calculator entry is made visible only from a fixed cutoff date onward,
            // checked against the local clock. Before that date this code leaves its visibility as
            // it was.
            if (DateTime.Now >= new DateTime(2020, 1, 20))
            {
                this.solirentenRECHNERToolStripMenuItem.Visible = true;
            }

            // Materialcenter
            var materialCenter = new ToolStripMenuItem();
            materialCenter.Text = "Materialcenter";
            // Inserts the new menu at position 5 among the existing top-level entries. Insert
            // throws if the strip has fewer than five items at this point.
            this.menuStrip1.Items.Insert(5, materialCenter);

            // Erfassungsbögen
            var erfassungsbogen = new ToolStripMenuItem();
            erfassungsbogen.Text = "Erfassungsbögen";
            materialCenter.DropDownItems.Add(erfassungsbogen);

            // Pattern used for every web link below: Tag holds a full URL string and Click is
            // wired to openLink, which casts Tag to string and hands it to ExternProzessStarter.
            // Tag must stay a string, or the cast in openLink fails when the item is clicked.
            ToolStripItem erfassungsbogen_altersvorsorge = new ToolStripMenuItem();
            erfassungsbogen_altersvorsorge.Text = "Erfassungsbogen Altersvorsorge-Beratung";
            erfassungsbogen_altersvorsorge.Tag = @"https://www.syranor.example/media/erfassungsbogen-altersvorsorge-beratung.pdf";
            erfassungsbogen_altersvorsorge.Click += this.openLink;
            erfassungsbogen_altersvorsorge.Image = pdfimage;
            erfassungsbogen.DropDownItems.Add(erfassungsbogen_altersvorsorge);

            ToolStripItem erfassungsbogen_schichtenfinder = new ToolStripMenuItem();
            erfassungsbogen_schichtenfinder.Text = "Erfassungsbogen Schichtenfinder";
            erfassungsbogen_schichtenfinder.Tag = @"https://www.syranor.example/media/erfassungsbogen-bav-produkt-rechner-schichtenfinder.pdf";
            erfassungsbogen_schichtenfinder.Click += this.openLink;
            erfassungsbogen_schichtenfinder.Image = pdfimage;
            erfassungsbogen.DropDownItems.Add(erfassungsbogen_schichtenfinder);

            ToolStripItem erfassungsbogen_bavag = new ToolStripMenuItem();
            erfassungsbogen_bavag.Text = "Erfassungsbogen bAV-AG-Förder-Rechner";
            erfassungsbogen_bavag.Tag = @"https://www.syranor.example/media/erfassungsbogen-bav-ag-foerder-rechner.pdf";
            erfassungsbogen_bavag.Click += this.openLink;
            erfassungsbogen_bavag.Image = pdfimage;
            erfassungsbogen.DropDownItems.Add(erfassungsbogen_bavag);

            ToolStripItem erfassungsbogen_biometrie = new ToolStripMenuItem();
            erfassungsbogen_biometrie.Text = "Erfassungsbogen Biometrie-Rechner";
            erfassungsbogen_biometrie.Tag = @"https://www.syranor.example/media/informationsblatt-datenerfassung-vorsorgeplaner-biometrierechner.pdf";
            erfassungsbogen_biometrie.Click += this.openLink;
            erfassungsbogen_biometrie.Image = pdfimage;
            erfassungsbogen.DropDownItems.Add(erfassungsbogen_biometrie);

            ToolStripItem erfassungsbogen_geringfuegig = new ToolStripMenuItem();
            erfassungsbogen_geringfuegig.Text = "Personalfragebogen für geringfügig Beschäftigte";
            erfassungsbogen_geringfuegig.Tag = @"https://www.syranor.example/media/personalfragebogen-geringfuegig-beschaeftigte.pdf";
            erfassungsbogen_geringfuegig.Click += this.openLink;
            erfassungsbogen_geringfuegig.Image = wordimage;
            erfassungsbogen.DropDownItems.Add(erfassungsbogen_geringfuegig);

            // Fachliche Infos 
            var fachlicheinfos = new ToolStripMenuItem();
            fachlicheinfos.Text = "Fachliche Infos";
            materialCenter.DropDownItems.Add(fachlicheinfos);

            // Unlike the web links, this Tag holds only a file name. openFile joins it with the
            // configured forms folder and a "Fachinformationen" subfolder, so the file must exist
            // there.
            ToolStripItem fachlicheinfos_kvpv = new ToolStripMenuItem();
            fachlicheinfos_kvpv.Text = "KV-PV im Ruhestand";
            fachlicheinfos_kvpv.Tag = "KV-PV_Im-Ruhestand.pdf";
            fachlicheinfos_kvpv.Click += this.openFile;
            fachlicheinfos_kvpv.Image = pdfimage;
            fachlicheinfos.DropDownItems.Add(fachlicheinfos_kvpv);

            ToolStripItem fachlicheinfos_beitrage = new ToolStripMenuItem();
            fachlicheinfos_beitrage.Text = "KV-PV auf betriebliche und private Renten";
            fachlicheinfos_beitrage.Tag = "Ueberblick_KV-PV-Beitraege_auf_betriebliche-private-Renten.pdf";
            fachlicheinfos_beitrage.Click += this.openFile;
            fachlicheinfos_beitrage.Image = pdfimage;
            fachlicheinfos.DropDownItems.Add(fachlicheinfos_beitrage);

            // Anträge           
            var antraege = new ToolStripMenuItem();
            antraege.Text = "Anträge";
            materialCenter.DropDownItems.Add(antraege);

            // The application links come from a name-to-URL table in setAntragsLinks, not from one
            // hand-written block per item.
            this.setAntragsLinks(antraege, pdfimage);

            // Produktinformationen
            var produktinfos = new ToolStripMenuItem();
            produktinfos.Text = "Produktinformationen";
            materialCenter.DropDownItems.Add(produktinfos);

            ToolStripItem produktinfos_premiumGrundfaehigkeit = new ToolStripMenuItem();
            produktinfos_premiumGrundfaehigkeit.Text = "Premium Grundfähigkeitsschutz Fähigkeitenkatalog";
            produktinfos_premiumGrundfaehigkeit.Tag = @"https://www.syranor.example/media/fachinformation-premium-grundfaehigkeitsschutz-faehigkeitenkatalog.pdf";
            produktinfos_premiumGrundfaehigkeit.Click += this.openLink;
            produktinfos_premiumGrundfaehigkeit.Image = pdfimage;
            produktinfos.DropDownItems.Add(produktinfos_premiumGrundfaehigkeit);

            ToolStripItem produktinfos_grundfaehigkeit1 = new ToolStripMenuItem();
            produktinfos_grundfaehigkeit1.Text = "Grundfähigkeitsversicherung Fähigkeitenkatalog 1";
            produktinfos_grundfaehigkeit1.Tag = @"https://www.syranor.example/media/fachinformation-grundfaehigkeitsversicherung-faehigkeitenkatalog-1.pdf";
            produktinfos_grundfaehigkeit1.Click += this.openLink;
            produktinfos_grundfaehigkeit1.Image = pdfimage;
            produktinfos.DropDownItems.Add(produktinfos_grundfaehigkeit1);

            ToolStripItem produktinfos_grundfaehigkeit2 = new ToolStripMenuItem();
            produktinfos_grundfaehigkeit2.Text = "Grundfähigkeitsversicherung Fähigkeitenkatalog 2";
            produktinfos_grundfaehigkeit2.Tag = @"https://www.syranor.example/media/fachinformation-grundfaehigkeitsversicherung-faehigkeitenkatalog-2.pdf";
            produktinfos_grundfaehigkeit2.Click += this.openLink;
            produktinfos_grundfaehigkeit2.Image = pdfimage;
            produktinfos.DropDownItems.Add(produktinfos_grundfaehigkeit2);

            ToolStripItem produktinfos_grundfaehigkeit3 = new ToolStripMenuItem();
            produktinfos_grundfaehigkeit3.Text = "Grundfähigkeitsversicherung Fähigkeitenkatalog 3";
            produktinfos_grundfaehigkeit3.Tag = @"https://www.syranor.example/media/fachinformation-grundfaehigkeitsversicherung-faehigkeitenkatalog-3.pdf";
            produktinfos_grundfaehigkeit3.Click += this.openLink;
            produktinfos_grundfaehigkeit3.Image = pdfimage;
            produktinfos.DropDownItems.Add(produktinfos_grundfaehigkeit3);

            ToolStripItem produktinfos_pflegegrade = new ToolStripMenuItem();
            produktinfos_pflegegrade.Text = "Definitionen der Pflegegrade";
            produktinfos_pflegegrade.Tag = @"https://www.syranor.example/media/informationen-zu-den-pflegegraden.pdf";
            produktinfos_pflegegrade.Click += this.openLink;
            produktinfos_pflegegrade.Image = pdfimage;
            produktinfos.DropDownItems.Add(produktinfos_pflegegrade);

            ToolStripItem produktinfos_adls = new ToolStripMenuItem();
            produktinfos_adls.Text = "Definitionen der ADLs";
            produktinfos_adls.Tag = @"https://www.syranor.example/media/informationsblatt-definitionen-der-adls.pdf";
            produktinfos_adls.Click += this.openLink;
            produktinfos_adls.Image = pdfimage;
            produktinfos.DropDownItems.Add(produktinfos_adls);

            ToolStripItem produktinfos_definitionen = new ToolStripMenuItem();
            produktinfos_definitionen.Text = "Schwere Krankheiten Vorsorge Definitionen Krankheiten";
            produktinfos_definitionen.Tag = @"https://www.syranor.example/media/fachinformation-schwere-krankheiten-vorsorge-definitionen-der-versicherten-krankheiten.pdf";
            produktinfos_definitionen.Click += this.openLink;
            produktinfos_definitionen.Image = pdfimage;
            produktinfos.DropDownItems.Add(produktinfos_definitionen);

            ToolStripItem produktinfos_dialognoscheliste = new ToolStripMenuItem();
            produktinfos_dialognoscheliste.Text = "Diagnoseliste";
            produktinfos_dialognoscheliste.Tag = @"https://www.syranor.example/media/infokarte-diagnoseliste.pdf";
            produktinfos_dialognoscheliste.Click += this.openLink;
            produktinfos_dialognoscheliste.Image = pdfimage;
            produktinfos.DropDownItems.Add(produktinfos_dialognoscheliste);

            // Beratungskarten
            var beratungskarten = new ToolStripMenuItem();
            beratungskarten.Text = "Beratungskarten";
            materialCenter.DropDownItems.Add(beratungskarten);

            ToolStripItem beratungskarten_premiumGrundfaehigkeit = new ToolStripMenuItem();
            beratungskarten_premiumGrundfaehigkeit.Text = "Beratungskarte Premium Grundfähigkeitsschutz";
            beratungskarten_premiumGrundfaehigkeit.Tag = @"https://www.syranor.example/media/beratungskarte-premium-grundfaehigkeitsschutz.pdf";
            beratungskarten_premiumGrundfaehigkeit.Click += this.openLink;
            beratungskarten_premiumGrundfaehigkeit.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_premiumGrundfaehigkeit);

            ToolStripItem beratungskarten_grundfaehigkeit = new ToolStripMenuItem();
            beratungskarten_grundfaehigkeit.Text = "Beratungskarte Grundfähigkeitsversicherung";
            beratungskarten_grundfaehigkeit.Tag = @"https://www.syranor.example/media/beratungskarte-grundfaehigkeitsversicherung.pdf";
            beratungskarten_grundfaehigkeit.Click += this.openLink;
            beratungskarten_grundfaehigkeit.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_grundfaehigkeit);

            ToolStripItem beratungskarten_krankheitenvorsorge = new ToolStripMenuItem();
            beratungskarten_krankheitenvorsorge.Text = "Beratungskarte Schwere Krankheiten Vorsorge";
            beratungskarten_krankheitenvorsorge.Tag = @"https://www.syranor.example/media/beratungskarte-schwere-krankheiten-vorsorge.pdf";
            beratungskarten_krankheitenvorsorge.Click += this.openLink;
            beratungskarten_krankheitenvorsorge.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_krankheitenvorsorge);

            ToolStripItem beratungskarten_risikoleben = new ToolStripMenuItem();
            beratungskarten_risikoleben.Text = "Beratungskarte RISIKOLEBEN";
            beratungskarten_risikoleben.Tag = @"https://www.syranor.example/media/beratungskarte-risikoleben.pdf";
            beratungskarten_risikoleben.Click += this.openLink;
            beratungskarten_risikoleben.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_risikoleben);

            ToolStripItem beratungskarten_buschutz = new ToolStripMenuItem();
            beratungskarten_buschutz.Text = "Beratungskarte Berufsunfähigkeitsschutz";
            beratungskarten_buschutz.Tag = @"https://www.syranor.example/media/beratungskarte-berufsunfaehigkeitsschutz.pdf";
            beratungskarten_buschutz.Click += this.openLink;
            beratungskarten_buschutz.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_buschutz);

            ToolStripItem beratungskarten_generationprivat = new ToolStripMenuItem();
            beratungskarten_generationprivat.Text = "Beratungskarte GENERATION private plus";
            beratungskarten_generationprivat.Tag = @"https://www.syranor.example/media/beratungskarte-generation-private-plus.pdf";
            beratungskarten_generationprivat.Click += this.openLink;
            beratungskarten_generationprivat.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_generationprivat);

            ToolStripItem beratungskarten_generationbusiness = new ToolStripMenuItem();
            beratungskarten_generationbusiness.Text = "Beratungskarte GENERATION business";
            beratungskarten_generationbusiness.Tag = @"https://www.syranor.example/media/beratungskarte-generation-business.pdf";
            beratungskarten_generationbusiness.Click += this.openLink;
            beratungskarten_generationbusiness.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_generationbusiness);

            ToolStripItem beratungskarten_generationbasicplus = new ToolStripMenuItem();
            beratungskarten_generationbasicplus.Text = "Beratungskarte GENERATION basic plus";
            beratungskarten_generationbasicplus.Tag = @"https://www.syranor.example/media/beratungskarte-generation-basic-plus.pdf";
            beratungskarten_generationbasicplus.Click += this.openLink;
            beratungskarten_generationbasicplus.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_generationbasicplus);

            ToolStripItem beratungskarten_garantieinvestmentrente = new ToolStripMenuItem();
            beratungskarten_garantieinvestmentrente.Text = "Beratungskarte GARANTIE INVESTMENT RENTE";
            beratungskarten_garantieinvestmentrente.Tag = @"https://www.syranor.example/media/beratungskarte-garantie-investment-rente.pdf";
            beratungskarten_garantieinvestmentrente.Click += this.openLink;
            beratungskarten_garantieinvestmentrente.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_garantieinvestmentrente);

            ToolStripItem beratungskarten_flexibelkapital = new ToolStripMenuItem();
            beratungskarten_flexibelkapital.Text = "Beratungskarte Flexibler Kapitalplan";
            beratungskarten_flexibelkapital.Tag = @"https://www.syranor.example/media/beratungskarte-flexibler-kapitalplan.pdf";
            beratungskarten_flexibelkapital.Click += this.openLink;
            beratungskarten_flexibelkapital.Image = pdfimage;
            beratungskarten.DropDownItems.Add(beratungskarten_flexibelkapital);

            // Vermittlerinformationen
            var verminfo = new ToolStripMenuItem();
            verminfo.Text = "Vermittlerinformationen";
            materialCenter.DropDownItems.Add(verminfo);

            ToolStripItem verminfo_grundfaehigkeit = new ToolStripMenuItem();
            verminfo_grundfaehigkeit.Text = "Vermittlerinfo Grundfähigkeitsabsicherungen";
            verminfo_grundfaehigkeit.Tag = @"https://www.syranor.example/media/vermittlerinformation-grundfaehigkeitsabsicherung.pdf";
            verminfo_grundfaehigkeit.Click += this.openLink;
            verminfo_grundfaehigkeit.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_grundfaehigkeit);

            ToolStripItem verminfo_krankheitenvorsorge = new ToolStripMenuItem();
            verminfo_krankheitenvorsorge.Text = "Vermittlerinfo Schwere Krankheiten Vorsorge";
            verminfo_krankheitenvorsorge.Tag = @"https://www.syranor.example/media/vermittlerinformation-schwere-krankheiten-vorsorge.pdf";
            verminfo_krankheitenvorsorge.Click += this.openLink;
            verminfo_krankheitenvorsorge.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_krankheitenvorsorge);

            ToolStripItem verminfo_risikoleben = new ToolStripMenuItem();
            verminfo_risikoleben.Text = "Vermittlerinfo RISIKOLEBEN";
            verminfo_risikoleben.Tag = @"https://www.syranor.example/media/vermittlerinformation-risikoleben.pdf";
            verminfo_risikoleben.Click += this.openLink;
            verminfo_risikoleben.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_risikoleben);

            ToolStripItem verminfo_buschutz = new ToolStripMenuItem();
            verminfo_buschutz.Text = "Vermittlerinfo Berufsunfähigkeitsschutz";
            verminfo_buschutz.Tag = @"https://www.syranor.example/media/vermittlerinformation-berufsunfaehigkeitsschutz.pdf";
            verminfo_buschutz.Click += this.openLink;
            verminfo_buschutz.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_buschutz);

            ToolStripItem verminfo_generationprivat = new ToolStripMenuItem();
            verminfo_generationprivat.Text = "Vermittlerinfo GENERATION private plus";
            verminfo_generationprivat.Tag = @"https://www.syranor.example/media/vermittlerinformation-generation-private-plus.pdf";
            verminfo_generationprivat.Click += this.openLink;
            verminfo_generationprivat.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_generationprivat);

            ToolStripItem verminfo_generationbusiness = new ToolStripMenuItem();
            verminfo_generationbusiness.Text = "Vermittlerinfo GENERATION business";
            verminfo_generationbusiness.Tag = @"https://www.syranor.example/media/vermittlerinfo-generation-business.pdf";
            verminfo_generationbusiness.Click += this.openLink;
            verminfo_generationbusiness.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_generationbusiness);

            ToolStripItem verminfo_generationbasicplus = new ToolStripMenuItem();
            verminfo_generationbasicplus.Text = "Vermittlerinfo GENERATION basic plus";
            verminfo_generationbasicplus.Tag = @"https://www.syranor.example/media/vermittlerinformation-generation-basic-plus.pdf";
            verminfo_generationbasicplus.Click += this.openLink;
            verminfo_generationbasicplus.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_generationbasicplus);

            ToolStripItem verminfo_garantieinvestmentrente = new ToolStripMenuItem();
            verminfo_garantieinvestmentrente.Text = "Vermittlerinfo GARANTIE INVESTMENT RENTE";
            verminfo_garantieinvestmentrente.Tag = @"https://www.syranor.example/media/vermittlerinformation-garantie-investment-rente.pdf";
            verminfo_garantieinvestmentrente.Click += this.openLink;
            verminfo_garantieinvestmentrente.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_garantieinvestmentrente);

            ToolStripItem verminfo_flexiblerkapital = new ToolStripMenuItem();
            verminfo_flexiblerkapital.Text = "Vermittlerinfo Flexibler Kapitalplan";
            verminfo_flexiblerkapital.Tag = @"https://www.syranor.example/media/vermittlerinformation-flexibler-kapitalplan.pdf";
            verminfo_flexiblerkapital.Click += this.openLink;
            verminfo_flexiblerkapital.Image = pdfimage;
            verminfo.DropDownItems.Add(verminfo_flexiblerkapital);

            // Protokolle
            var protokolle = new ToolStripMenuItem();
            protokolle.Text = "Protokolle";
            materialCenter.DropDownItems.Add(protokolle);

            // The three protocol entries are ordered as a notes document, then the template twice.
            // The two template entries share the same text and differ only by their PDF or Word
            // icon and target.
            ToolStripItem hinweiseprotokoll = new ToolStripMenuItem();
            hinweiseprotokoll.Text = "Hinweise zum Beratungsprotokoll";
            hinweiseprotokoll.Tag = @"https://www.syranor.example/media/hinweise-zum-beratungsprotokoll.pdf";
            hinweiseprotokoll.Click += this.openLink;
            hinweiseprotokoll.Image = pdfimage;
            protokolle.DropDownItems.Add(hinweiseprotokoll);

            ToolStripItem vorlageprotokoll = new ToolStripMenuItem();
            vorlageprotokoll.Text = "Vorlage Beratungsprotokoll";
            vorlageprotokoll.Tag = @"https://www.syranor.example/media/vorlage-beratungsprotokoll.pdf";
            vorlageprotokoll.Click += this.openLink;
            vorlageprotokoll.Image = pdfimage;
            protokolle.DropDownItems.Add(vorlageprotokoll);

            ToolStripItem vorlageword = new ToolStripMenuItem();
            vorlageword.Text = "Vorlage Beratungsprotokoll";
            vorlageword.Tag = @"https://www.syranor.example/media/vorlage-beratungsprotokoll-word.doc";
            vorlageword.Click += this.openLink;
            vorlageword.Image = wordimage;
            protokolle.DropDownItems.Add(vorlageword);

            // Fondsinformationen
            var fondsinfos = new ToolStripMenuItem();
            fondsinfos.Text = "Fondsinformationen";
            materialCenter.DropDownItems.Add(fondsinfos);

            // The fund submenu is built from data instead of fixed entries. Each fund returned by
            // getFondsVorhanden becomes one item, placed under a submenu for its fund group.
            InvestmentData id = new InvestmentData();
            // Maps each fund group to its submenu item. A submenu is created the first time a fund
            // of that group appears, so every group gets exactly one submenu no matter how many
            // funds it has.
            Dictionary<Fondgruppe, ToolStripMenuItem> parents = new Dictionary<Fondgruppe, ToolStripMenuItem>();
            foreach (FendeDor fonds in id.getFondsVorhanden())
            {
                ToolStripMenuItem fondsinfo = new ToolStripMenuItem();
                var fondgruppe = fonds.getFondgruppe();
                if (!parents.ContainsKey(fondgruppe))
                {
                    // The group submenu's text comes from the enum's text pair, not from the enum
                    // name itself.
                    parents.Add(fondgruppe, new System.Windows.Forms.ToolStripMenuItem()
                    {
                        Text = EnumTextPairProvider.getEnumTextPair(fondgruppe).getText()
                    });
                }

                // Every fund item gets the same chart icon, loaded again for each fund in the
                // loop.
                fondsinfo.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");

                // One specific fund id gets fixed text and a fixed link instead of the name and
                // URL stored with the fund data.
                if (fonds.getId() == "{4482C231-ED19-4f43-9A59-C14AF73BF51F}")
                {
                    // FENTATIA ist ist nicht mehr Aktiv deshalb extra rein
                    fondsinfo.Text = "FENTATIA-Fonds";
                    fondsinfo.Tag = "http://fonds.syranor.example/PopupFENTATIA.php?isin=DE00VCLE0692";
                }
                else
                {
                    fondsinfo.Text = fonds.getName();
                    // The ISIN is added as a query parameter only when it is non-empty and the
                    // fund is flagged for use in info. For example, URL "u" with ISIN "X" gives
                    // "u?isin=X". If either check fails, the bare URL is used.
                    if (string.IsNullOrEmpty(fonds.getIsin()) || !fonds.isUseInInfo())
                    {
                        fondsinfo.Tag = fonds.getUrl();
                    }
                    else
                    {
                        fondsinfo.Tag = fonds.getUrl() + "?isin=" + fonds.getIsin();
                    }
                }
                fondsinfo.Click += this.openLink;
                // The indexer cannot miss, because the group key was added above during the same
                // pass.
                parents[fondgruppe].DropDownItems.Add(fondsinfo);
            }

            // Group submenus are attached only after every fund has been sorted in. They appear in
            // the order the dictionary enumerates them, and empty groups cannot occur because a
            // group is only created for a fund.
            foreach (KeyValuePair<Fondgruppe, ToolStripMenuItem> kv in parents)
            {
                fondsinfos.DropDownItems.Add(kv.Value);
            }

            // Two fixed fund-information submenus are added after the data-driven groups, so they
            // always end the list.
            var fondsinfoap = new ToolStripMenuItem();
            fondsinfoap.Text = "Automatisches Portfolio Management";
            fondsinfos.DropDownItems.Add(fondsinfoap);
            ToolStripItem fondsinfoap_fakten = new ToolStripMenuItem();
            fondsinfoap_fakten.Text = "APM";
            fondsinfoap_fakten.Tag = @"https://www.syranor.example/media/fondsfakten-automatisches-portfolio-management.pdf";
            fondsinfoap_fakten.Click += this.openLink;
            fondsinfoap_fakten.Image = pdfimage;
            fondsinfoap.DropDownItems.Add(fondsinfoap_fakten);

            ToolStripMenuItem fondsinfoap2 = new ToolStripMenuItem();
            fondsinfoap2.Text = "GARANTIE INVESTMENT RENTE";
            fondsinfos.DropDownItems.Add(fondsinfoap2);
            ToolStripItem fondsinfoap2_wertentwicklung = new ToolStripMenuItem();
            fondsinfoap2_wertentwicklung.Text = "GARANTIE INVESTMENT RENTE";
            fondsinfoap2_wertentwicklung.Tag = @"https://www.syranor.example/kunden/fonds-wertentwicklung/?Produkt=GARANTIE+INVESTMENT+RENTE&Vertragsabschluss=ab+18.05.15+%28nur+GARANTIE+INVESTMENT+RENTE%29";
            fondsinfoap2_wertentwicklung.Click += this.openLink;
            fondsinfoap2_wertentwicklung.Image = pdfimage;
            fondsinfoap2.DropDownItems.Add(fondsinfoap2_wertentwicklung);
        }        

        /// <summary>
        /// Adds one menu entry per product application to parentItem, using the shared PDF icon.
        /// The table keys become the menu texts, and a repeated key would make Add throw
        /// ArgumentException.
        /// </summary>
        private void setAntragsLinks(ToolStripMenuItem parentItem, Image pdfimage)
        {
            var antragsmappe = new Dictionary<string, string>();
            antragsmappe.Add("GENERATION basic plus (GNR+)", @"https://www.syranor.example/media/gesamtantrag-generation-basic-plus.pdf");
            antragsmappe.Add("GENERATION business (GNB)", @"https://www.syranor.example/media/gesamtantrag-generation-business.pdf");
            antragsmappe.Add("GENERATION private plus (GNP+)", @"https://www.syranor.example/media/gesamtantrag-generation-private-plus.pdf");
            antragsmappe.Add("Flexibler Kapitalplan (FKP)", @"https://www.syranor.example/media/gesamtantrag-flexibler-kapitalplan.pdf");
            antragsmappe.Add("GARANTIE INVESTMENT RENTE (GIR)", @"https://www.syranor.example/media/gesamtantrag-garantie-investment-rente.pdf");
            antragsmappe.Add("Schwere Krankheiten Vorsorge (SKV)", @"https://www.syranor.example/media/gesamtantrag-schwere-krankheiten-vorsorge.pdf");
            antragsmappe.Add("RISIKOLEBEN (RLV)", @"https://www.syranor.example/partner/antragsservice-risikoleben");
            antragsmappe.Add("Berufsunfähigkeitsschutz (BU)", @"https://www.syranor.example/media/gesamtantrag-berufsunfaehigkeitsschutz.pdf");
            antragsmappe.Add("Grundfähigkeitsversicherung (GFV)", @"https://www.syranor.example/media/gesamtantrag-grundfaehigkeitsversicherung.pdf");

            // Entries are added in the order the dictionary enumerates its nine pairs. The items
            // use openLink and the shared PDF icon, even where the target is a web page and not a
            // PDF.
            foreach (var antrag in antragsmappe)
            {
                ToolStripItem antraege_item = new ToolStripMenuItem();
                antraege_item.Text = antrag.Key;
                antraege_item.Tag = antrag.Value;
                antraege_item.Click += this.openLink;
                antraege_item.Image = pdfimage;
                parentItem.DropDownItems.Add(antraege_item);
            }

            // This entry is added after the loop, so it always comes last in the application
            // submenu.
            ToolStripItem antraege_item_premiumGrundfaehigkeit = new ToolStripMenuItem();
            antraege_item_premiumGrundfaehigkeit.Text = "Premium Grundfähigkeitsschutz (GFP)";
            antraege_item_premiumGrundfaehigkeit.Tag = @"https://www.syranor.example/media/gesamtantrag-premium-grundfaehigkeitsschutz.pdf";
            antraege_item_premiumGrundfaehigkeit.Click += this.openLink;
            antraege_item_premiumGrundfaehigkeit.Image = pdfimage;
            parentItem.DropDownItems.Add(antraege_item_premiumGrundfaehigkeit);

        }

        /// <summary>
        /// Shared click handler for all link items. It casts the sender to ToolStripItem and its
        /// Tag to string, so it fails on any sender that is not a ToolStripItem or whose Tag is not
        /// a string.
        /// </summary>
        private void openLink(object sender, EventArgs e)
        {
            ExternProzessStarter.openLink((string)((ToolStripItem)sender).Tag);
        }

        private void openFile(object sender, EventArgs e)
        {
            // Tag holds a bare file name. It is joined with the configured common forms path and
            // the "Fachinformationen" folder, then the file is opened by an external program.
            string file_ext = (string)((ToolStripItem)sender).Tag;
            ExternProzessStarter.openFile(System.IO.Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathFormulare(), "Fachinformationen", file_ext));
        }

        /// <summary>
        /// setController must come first, because the next two lines read the controller back
        /// through getController. The start page is registered as the application navigation, and
        /// module changes are routed to mController_ModulGeaendert. Calling this twice would
        /// subscribe the handler twice, so it would then run twice for each change.
        /// </summary>
        public override void registerController(IController controller)
        {
            base.setController(controller);
            base.getController().registerApplicationNavigation(brinonoMainStartSeite);
            base.getController().ModulGeaendert += new ModulChanged(this.mController_ModulGeaendert);
        }

        /// <summary>
        /// Opens either the company overview or the private-customer overview as a modal dialog. If
        /// a customer was picked and the current work may be closed, it loads that customer,
        /// passing true for the company case.
        /// </summary>
        protected override void btnKundenUebersicht_Click(object sender, EventArgs e)
        {
            // Does nothing while a save is running, so no second load can start mid-save.
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Ist eine Weiche zur Unterscheidung ob wir auf die Uebersicht zu KMU oder Endkunde weiterleiten.
            bool unternehmen = false;

            if (sender is ToolStripMenuItem toolStripMenuItem)
            {
                // When triggered from a menu item, its text decides the case, lower-cased and
                // trimmed. For example, "Unternehmensübersicht" becomes "unternehmensübersicht",
                // contains "unternehmen", and so opens the company overview.
                unternehmen = toolStripMenuItem.Text.ToLower().Trim().Contains("unternehmen");
            }
            //Ist das aktuelle Programm ein Unternehmensprogramm, dann soll nur die Unternehmensübersicht angezeigt werden
            else if ((this.getKunde() != null) &&
                (this.getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("BAVAGFR")
                || this.getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("VALNENO")))
            {
                // When triggered any other way, the company overview is chosen only if a customer
                // is loaded and its current program is one of the two company programs.
                unternehmen = true;
            }

            Form uebersicht;

            if (unternehmen)
            {
                uebersicht = new UnternehmensUebersicht();
            }
            else
            {
                uebersicht = new KundenUebersicht();
            }

            // ShowDialog blocks until the dialog closes. The chosen customer is read from the same
            // dialog object further down.
            var r = uebersicht.ShowDialog();
            uebersicht.Dispose();

            //wenn kein Kunde ausgewählt wurde hier abbrechen
            if (r != DialogResult.OK)
            {
                // Any result other than OK, such as cancel or close, ends the handler with nothing
                // loaded.
                return;
            }

            // The new customer is loaded only when doRequestClose returns true. Otherwise the
            // current state is kept.
            if (this.doRequestClose())
            {
                if (unternehmen)
                {
                    // The cast matches the type created above for the same value of unternehmen,
                    // so it fits the dialog that was actually shown.
                    var ausgewaehlteKunden = ((UnternehmensUebersicht)uebersicht).AusgewaehlterKunde;
                    this.doRequestLoad(ausgewaehlteKunden, true);
                }
                else
                {
                    var ausgewaehlteKunden = ((KundenUebersicht)uebersicht).AusgewaehlterKunde;
                    this.doRequestLoad(ausgewaehlteKunden, false);
                }
            }
        }

        /// <summary>
        /// Rebuilds the program-selection dropdown from scratch. In company mode it holds a flat
        /// list of the two company programs. Otherwise it holds five fixed group submenus filled by
        /// program identifier.
        /// </summary>
        protected override void createBeratungsMenu()
        {
            // Clearing first stops repeated calls from adding the entries twice.
            this.tsbtnBeratungsauswahl.DropDownItems.Clear();

            if (this.getIsUnternehmen())
            {
                // Only programs with the identifiers BAVAGFR or VALNENO are added. All others in
                // the sorted list are skipped.
                foreach (ProgrammModul pm in this.getApplicationDefinition().getSortierteProgrammliste())
                {
                    ToolStripMenuItem newItem = new ToolStripMenuItem();
                    newItem.Text = pm.getProgrammName();
                    newItem = new ToolStripMenuItem();
                    newItem.Click += new EventHandler(this.toolStripMenuItemsInfo_Click);
                    newItem.Text = pm.getProgrammName();
                    // Tag carries the program module itself; toolStripMenuItemsInfo_Click reads it
                    // back from there to start the program.
                    newItem.Tag = pm;

                    switch (pm.getProgrammIdentifier())
                    {
                        case "BAVAGFR":
                        case "VALNENO":
                            this.tsbtnBeratungsauswahl.DropDownItems.Add(newItem);
                            break;
                    }
                }
            }
            else
            {
                // The five group menus are created before the loop so that each program can be
                // added to its group as it is met.
                ToolStripMenuItem menuItemRisikovorsorge = new ToolStripMenuItem();
                ToolStripMenuItem menuItembAV = new ToolStripMenuItem();
                ToolStripMenuItem menuItemBeratungseinstieg = new ToolStripMenuItem();
                ToolStripMenuItem menuItemAltersvorsorge = new ToolStripMenuItem();
                ToolStripMenuItem menuItemEinmalanlagen = new ToolStripMenuItem();

                // The button label starts as the name of the first program in the sorted list.
                this.tsbtnBeratungsauswahl.Text = this.getApplicationDefinition().getSortierteProgrammliste().get(0).getProgrammName();

                foreach (ProgrammModul pm in this.getApplicationDefinition().getSortierteProgrammliste())
                {
                    ToolStripMenuItem newItem = new ToolStripMenuItem();
                    newItem.Click += new EventHandler(this.toolStripMenuItemsInfo_Click);
                    newItem.Text = pm.getProgrammName();
                    newItem.Tag = pm;

                    // Each identifier is routed to one group. Identifiers that match no case fall
                    // through the switch and get no menu entry at all.
                    switch (pm.getProgrammIdentifier())
                    {
                        case "BIO":
                        case "BOPT":
                        case "ROPT":
                            menuItemRisikovorsorge.DropDownItems.Add(newItem);
                            break;

                        case "BAVGR2":
                            menuItembAV.DropDownItems.Add(newItem);
                            break;

                        case "ASt":
                        case "RRP":
                        case "FenleBex":
                        case "VER":
                        case "BRASANOR":
                        case "INVEST":
                            menuItemBeratungseinstieg.DropDownItems.Add(newItem);
                            break;

                        case "DRAMEVAN":
                        case "BAVCheck":
                            menuItemAltersvorsorge.DropDownItems.Add(newItem);
                            break;

                        case "EBT":
                        case "TORRAREL":
                            menuItemEinmalanlagen.DropDownItems.Add(newItem);
                            break;
                    }
                }

                // The groups are appended in this fixed order whatever the program order. A group
                // with no matching program is still added, as an empty submenu.
                menuItemBeratungseinstieg.Text = "Beratungseinstieg";
                this.tsbtnBeratungsauswahl.DropDownItems.Add(menuItemBeratungseinstieg);

                menuItemAltersvorsorge.Text = "Altersvorsorge";
                this.tsbtnBeratungsauswahl.DropDownItems.Add(menuItemAltersvorsorge);

                menuItembAV.Text = "bAV-Beratung";
                this.tsbtnBeratungsauswahl.DropDownItems.Add(menuItembAV);

                menuItemRisikovorsorge.Text = "Risikovorsorge";
                this.tsbtnBeratungsauswahl.DropDownItems.Add(menuItemRisikovorsorge);

                menuItemEinmalanlagen.Text = "Einmalanlagen";
                this.tsbtnBeratungsauswahl.DropDownItems.Add(menuItemEinmalanlagen);
            }
        }

        /// <summary>
        /// Starts the program module chosen in the dropdown. Tag must hold a ProgrammModul, as set
        /// in createBeratungsMenu, or the cast fails.
        /// </summary>
        protected override void toolStripMenuItemsInfo_Click(object sender, EventArgs e)
        {
            // Ignored while a save is running.
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            var item = (ToolStripMenuItem)sender;
            var pm = (ProgrammModul)item.Tag;

            // The button label is updated to the chosen program before that program starts.
            this.tsbtnBeratungsauswahl.Text = pm.getProgrammName();

            this.startProgrammModul(pm, null);
        }

        /// <summary>
        /// Opens a fixed web address in an external program when the seal image is clicked.
        /// </summary>
        private void pictureBox2_Click(object sender, EventArgs e)
        {
            string url = @"http://www.obvara.example";
            ExternProzessStarter.openLink(url);
        }

        /// <summary>
        /// Shows the new-customer presets form modally, owned by this window. Ignored while a save
        /// is running.
        /// </summary>
        protected override void voreinstellungenNeuKunden_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            // Generierung eines neuen Kunden wurde eingeleitet ... vorher noch dessen Voreinstellungen "schnell eingeben"
            VoreinstellungenNeuKundenCL form = new VoreinstellungenNeuKundenCL();
            form.ShowDialog(this);
        }

        /// <summary>
        /// Shows the support information as an HTML info box, loaded by the key passed as its first
        /// argument, which also gives the window and header text. Ignored while a save is running.
        /// </summary>
        protected override void hotlineToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (AppContextProvider.SaveInProgress)
            {
                return;
            }

            HTMLInfoBox infoHotline = new HTMLInfoBox(@"InfoHotlineUndServicePerMail", "Technischer und fachlicher Support", "Technischer und fachlicher Support");
            infoHotline.ShowDialog();
        }

        protected override void btnStartSeite_Click(object sender, EventArgs e)
        {
            // The start page is reset before the base handler runs, so it shows its default state
            // when it is displayed again.
            this.brinonoMainStartSeite.ResetStartseite();
            base.btnStartSeite_Click(sender, e);
        }

        protected override void datenEingebenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The base handler runs first; only for the TORRAREL program is the control then told that
            // data changed, so its view picks up the new entries.
            base.datenEingebenToolStripMenuItem_Click(sender, e);

            // The check relies on short-circuit evaluation: the current program is only read once
            // a customer is known to exist.
            if (this.getKunde() != null && this.getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("TORRAREL"))
            {
                this.getControl().DataUpdated();
            }
        }

        /// <summary>
        /// Opens a fixed tutorial-video web page in an external program.
        /// </summary>
        protected override void anwendungsfilmeToolStripMenuItem_Click(object sender, EventArgs e)
        {
            ExternProzessStarter.openLink(@"https://www.syranor.example/anwendungsfilme-vorsorgeplaner");
        }

        /// <summary>
        /// The four web-tool handlers share one pattern. Advisor data and the current customer are
        /// turned into one data string by DatenAPFUtil, the target URL comes from the application
        /// settings, and LockerUtil opens it under the given locker name with the shared
        /// authorization constant. They differ only in the locker name and the settings getter.
        /// </summary>
        protected override void anlegerprofilFINDERExtrasToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Beraterdaten berater = UserConfigManager.getInstance().getBeraterdaten();
            string locker = @"apf-syranor";
            string datenApf = DatenAPFUtil.getDatenAPF(berater, this.getKunde());
            string urlApf = ConfigManager.getInstance().getApplicationSettings().getUrlAPF();

            LockerUtil.openUrlWithLocker(locker, datenApf, urlApf, LockerUtil.AUTHORIZATION_BASE64_SYRANOR);
        }

        /// <summary>
        /// Same pattern as the investor-profile tool, with its own locker name and the URL from
        /// getUrlGarantieschieber.
        /// </summary>
        protected override void garantieschieberToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Beraterdaten berater = UserConfigManager.getInstance().getBeraterdaten();
            string locker = @"gnp-syranor";
            string datenApf = DatenAPFUtil.getDatenAPF(berater, this.getKunde());
            string urlApf = ConfigManager.getInstance().getApplicationSettings().getUrlGarantieschieber();

            LockerUtil.openUrlWithLocker(locker, datenApf, urlApf, LockerUtil.AUTHORIZATION_BASE64_SYRANOR);
        }

        /// <summary>
        /// Same pattern, with its own locker name and the URL from getUrlFAO.
        /// </summary>
        protected override void fondsanlagenOPTIMIERERToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Beraterdaten berater = UserConfigManager.getInstance().getBeraterdaten();
            string locker = @"fao-syranor";
            string datenApf = DatenAPFUtil.getDatenAPF(berater, this.getKunde());
            string urlApf = ConfigManager.getInstance().getApplicationSettings().getUrlFAO();

            LockerUtil.openUrlWithLocker(locker, datenApf, urlApf, LockerUtil.AUTHORIZATION_BASE64_SYRANOR);
        }

        /// <summary>
        /// Same pattern, with its own locker name and the URL from getUrlSRR. The menu item that
        /// calls it is only made visible from the cutoff date set in initializeMenu.
        /// </summary>
        protected override void solirentenRECHNERToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Beraterdaten berater = UserConfigManager.getInstance().getBeraterdaten();
            string locker = @"srr-syranor";
            string datenApf = DatenAPFUtil.getDatenAPF(berater, this.getKunde());
            string urlApf = ConfigManager.getInstance().getApplicationSettings().getUrlSRR();

            LockerUtil.openUrlWithLocker(locker, datenApf, urlApf, LockerUtil.AUTHORIZATION_BASE64_SYRANOR);
        }
    }
}
