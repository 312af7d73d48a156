/*
 * Shows the start page, where the advisor picks a calculation module or a support feature. The
 * constructor turns module labels on or off by whether their module ids exist in the application
 * definition. It then loads images and places the header panels and seal from the UI settings. A
 * module label click takes the module id from the label's Tag, looks up the ProgrammModul and
 * either shows a short-info dialog or raises requestChangeToModul with a company flag. The shared
 * context menu stores the module under the mouse in its item Tags, which the start and short-info
 * handlers read back later.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Application.Interfaces;
using Common_UI.Delegates;
using Common_UI.Util;
using System.Drawing;
using Infragistics.Win.Misc;

namespace Common_UI.Mainframe
{
    public partial class StartSeite : UIBasis, IApplicationNavigation
    {

        public StartSeite()
        {
            // Must run first, because every control field used below is created here; reading one
            // earlier would throw a NullReferenceException.
            InitializeComponent();

            // Without an application context no configuration is read. Module visibility, images
            // and header layout then keep their designer defaults, e.g. btnELLEREL and btnAPF stay
            // hidden.
            if (null != AppContextProvider.getApplicationContext())
            {
                // The module ids here must match the first Tag token of the same label, e.g.
                // btnRuerup has Tag "RRP;LABEL_STARTSEITE" and checks "RRP", so change both
                // together. btnAVCheck, btnBAVAGFR, btnBAVBeratung, btnBAVRechner and btnBRINONO
                // are not set here and keep their designer visibility.
                btnRuerup.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("RRP");
                btnRiester.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("TELRIDEX");
                btnRisikoAnalyse.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("RA");
                btnAstRechner.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("ASt");
                btnWRR.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("WRR");
                btnRALNODOR.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("RALNODOR");
                btnPflegeVersicherung.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("PVR");
                btnELLEREL.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("ELLEREL");
                btnAPF.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("APF");
                btnTALVANEX.Visible = ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("TALVANEX");

                // Images are loaded by resource name. The designer gives these picture boxes no
                // image, so they stay empty without an application context.
                pcbHeader.Image = ResourceHelper.getResourceImage("StartseiteHeader.png");
                // The seal's position and size come from the UI settings. The designer's 924/241
                // and 115x115 are only defaults.
                pcbSiegel.Location = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getStartseiteSiegelLocation();
                pcbSiegel.Size = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getStartseiteSiegelSize();
                pcbSiegel.Image = ResourceHelper.getResourceImage("GS_2013_Kreisform_EntwickeltVom_115x115.png");
                picEIQFM.Image = ResourceHelper.getResourceImage("EI-QFM_Zertifikat_OBVARA.png");
                pcbBeratungsLogo.Image = ResourceHelper.getResourceImage("BeratungsLogo.png");
                // Both header panels are anchored Top, Left and Right, so after taking the
                // configured location and size they still stretch when the page width changes.
                pnlRightHeader1.Location = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getStartseiteRightHeader1Location();
                pnlRightHeader1.Size = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getStartseiteRightHeader1Size();
                pnlRightHeader2.Location = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getStartseiteRightHeader2Location();
                pnlRightHeader2.Size = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getStartseiteRightHeader2Size();
                // One flag controls both the support header and the hotline label. The product
                // tour and news labels below have flags of their own, so they can show while the
                // header is hidden.
                lblSupportHeader.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isStartseiteSupport();
                btnHotline.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isStartseiteSupport();
                // The designer text "►► {0}" has its placeholder filled with the configured
                // hotline text. This works only once, because the placeholder is gone afterwards.
                btnHotline.Text = string.Format(btnHotline.Text, ConfigManager.getInstance().getApplicationSettings().getUiSettings().isStartseiteSupportHotlineText());
                // Visibility of the product tour label has its own setting.
                btnProdukttour.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isStartseiteSupportProduktTour();
                btnOnlineNews.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isStartseiteSupportOnlineNews();
            }

            // Runs after the configuration block, so the visual style applies on top of the
            // configured visibility and layout.
            setVisualStyle();
        }

        #region IApplikation Members

        #region Events

        /// <summary>
        /// The host subscribes to this to switch modules. The page raises it only through
        /// doRequestChangeToModul, passing a ProgrammModul and the company flag.
        /// </summary>
        public event RequestModulChange requestChangeToModul;

        #endregion

        #region Eventhandler
        /// <summary>
        /// The start page does not use a controller, so registration is ignored.
        /// </summary>
        public void registerController(IController controller)
        {
        }

        #endregion

        #region Helferfunktionen

        /// <summary>
        /// With no subscriber the request is silently dropped.
        /// </summary>
        private void doRequestChangeToModul(Object o, bool isUnternehmen)
        {
            if (requestChangeToModul != null)
            {
                requestChangeToModul(o, isUnternehmen);
            }
        }

        #endregion

        #region IApplikation Members

        /// <summary>
        /// There is no page state to refresh. Kunde is read only when the APF label is clicked.
        /// </summary>
        public override void DataUpdated()
        {
        }

        #endregion IApplikation Members

        #endregion

        #region IToolPanel Members

        /// <summary>
        /// The start page has nothing to validate and always returns an empty result.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            // A fresh result with nothing added, so a caller sees no validation findings for this
            // page.
            ValidationErgebnis gesamtErgebnis = new ValidationErgebnis();

            return gesamtErgebnis;
        }

        #endregion

        #region Eventhandler der UI-Elemente

        /// <summary>
        /// Shared by all product and support labels. The sender must be an UltraLabel.
        /// </summary>
        private void button_MouseEnter(object sender, EventArgs e)
        {
            (sender as UltraLabel).ForeColor = ConfigManager.getInstance().getVisualStyle().getForeColorStartseiteProductLabelsOnMouseOver();
        }

        /// <summary>
        /// Restores the default color from the visual style. It pairs with button_MouseEnter on the
        /// same set of labels.
        /// </summary>
        private void button_MouseLeave(object sender, EventArgs e)
        {
            (sender as UltraLabel).ForeColor = ConfigManager.getInstance().getVisualStyle().getForeColorStartseiteProductLabelsDefault();
        }


        /// <summary>
        /// Shared click handler for all module labels except APF, hotline, product tour and news,
        /// which have their own handlers.
        /// </summary>
        protected void button_Click(object sender, EventArgs e)
        {
            // Every product label carries a Tag of the form "ID;LABEL_STARTSEITE". The first token
            // is the module id, e.g. "RALNODOR;LABEL_STARTSEITE" gives "RALNODOR". A Tag without ';' yields
            // the whole string as the id.
            String tagString = (string)((UltraLabel)sender).Tag;
            String[] tagTokens;
            ProgrammModul programmModul;
            char[] charSeparators = new char[] { ';' };
            // For example "BAVAGFR;LABEL_STARTSEITE" splits into ["BAVAGFR", "LABEL_STARTSEITE"],
            // and only index 0 is used below.
            tagTokens = tagString.Split(charSeparators);
            // The id taken from the Tag is passed on unchanged. The result goes both to the info
            // dialog and to the module change request.
            programmModul = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(tagTokens[0]);

            // The short-info dialog appears only when the application setting enables it and the
            // user has not switched it off for this module. Otherwise the module opens directly.
            if (UserConfigManager.getInstance().getCustomSettings().isShowKurzinfo(tagTokens[0]) == false &&
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowKurzinfo() == true)
            {
                // The module and its program name are passed to the dialog.
                ProgrammModulInfoBox infobox = new ProgrammModulInfoBox(programmModul, programmModul.getProgrammName());
                // The dialog's StartCommand is routed to menuItemToolStarten_Click, which reads
                // the module from this menu item's Tag. So the Tag must be set before the dialog
                // can raise it.
                contextKurzinfo.Items["menuItemToolStarten"].Tag = programmModul;
                infobox.StartCommand += new System.EventHandler(menuItemToolStarten_Click);
                // Modal with this page as owner. The StartCommand wired above can switch modules
                // while the dialog is still open.
                infobox.ShowDialog(this);
            }
            else
            {
                // Only BAVAGFR and VALNENO are opened with the company flag set. All other modules
                // get false. menuItemToolStarten_Click repeats this rule, so keep both in step.
                if (tagTokens[0] == "BAVAGFR" || tagTokens[0]  == "VALNENO")
                    doRequestChangeToModul(programmModul, true);
                else
                    doRequestChangeToModul(programmModul, false);
            }
        }
        #endregion

        #region Eventhandler des Kontextmenus der BAV-Einstiegsdienste-Seite

        /// <summary>
        /// Runs before the menu shows. It points both items at the module of the label that was
        /// right-clicked, so one menu serves all labels.
        /// </summary>
        private void contextKurzinfo_Opening(object sender, CancelEventArgs e)
        {
            // SourceControl is null when the menu is opened other than from a control. The items
            // then keep their previous text and Tag.
            if ((sender as ContextMenuStrip).SourceControl == null) return;
            // The Tag is parsed the same way as in button_Click, e.g. "RA;LABEL_STARTSEITE" gives
            // "RA". The hotline, product tour and news Tag "LABEL_STARTSEITE" gives that whole
            // string as the id.
            String tagString = (string)(sender as ContextMenuStrip).SourceControl.Tag;
            String[] tagTokens;
            char[] charSeparators = new char[] { ';' };
            tagTokens = tagString.Split(charSeparators);
            // With an empty id the items keep whatever module an earlier opening stored in them.
            if (tagTokens[0].Length <= 0) return;
            ProgrammModul programm = ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(tagTokens[0]);
            // Labels whose Tag names no module (hotline, product tour, news) get no menu.
            if (programm == null)
            {
                // Cancelling the event keeps the menu from opening at all for this label.
                e.Cancel = true;
                return;
            }
            // The designer text "<Tool> starten" is replaced here on each opening by the module's
            // own name.
            contextKurzinfo.Items["menuItemToolStarten"].Text = programm.getProgrammName() + " starten";
            // Both items get the same module, so "start" and "short info" always refer to the
            // label that opened the menu.
            contextKurzinfo.Items["menuItemToolStarten"].Tag = programm;
            contextKurzinfo.Items["menuItemKurzinfo"].Tag = programm;
        }

        /// <summary>
        /// Shared by the menu item click and the info dialog's StartCommand. The sender is ignored
        /// and the module comes only from the item Tag.
        /// </summary>
        private void menuItemToolStarten_Click(object sender, EventArgs e)
        {
            // The Tag is filled either by contextKurzinfo_Opening or by button_Click just before
            // the info box is shown. The cast expects a ProgrammModul to be there.
            ProgrammModul programm = (ProgrammModul)contextKurzinfo.Items["menuItemToolStarten"].Tag;

            // This compares the module's own identifier, while button_Click compares the Tag
            // token. The two agree only while the Tag ids equal the configured identifiers.
            if ((programm.getProgrammIdentifier().Equals("BAVAGFR"))
                || programm.getProgrammIdentifier().Equals("VALNENO"))
                doRequestChangeToModul(programm, true);
            else
                doRequestChangeToModul(programm, false);
        }

        /// <summary>
        /// Unlike button_Click, this shows the dialog no matter what the user or application
        /// setting for short info says.
        /// </summary>
        private void menuItemKurzinfo_Click(object sender, EventArgs e)
        {
            // The Tag comes from contextKurzinfo_Opening, the only place that sets it.
            ProgrammModul programm = contextKurzinfo.Items["menuItemKurzinfo"].Tag as ProgrammModul;

            ProgrammModulInfoBox infobox = new ProgrammModulInfoBox(programm, programm.getProgrammName());
            // The start command reads menuItemToolStarten's Tag, which contextKurzinfo_Opening set
            // to the same module as this item.
            infobox.StartCommand += new System.EventHandler(menuItemToolStarten_Click);
            infobox.ShowDialog(this);
        }
        #endregion

        /// <summary>
        /// Öffnet die Internetseite
        /// </summary>
        private void pictureBox6_Click(object sender, EventArgs e)
        {
            // Wired to the seal picture pcbSiegel in the designer. It opens a fixed address rather
            // than a configured one.
            ExternProzessStarter.openLink("http://www.vorsorge-anbieter.example");
        }


        /// <summary>
        /// Hotline-Kontakt
        /// </summary>
        private void btnHotline_Click(object sender, EventArgs e)
        {
            // Default is restored in finally, so the wait cursor does not stay if building or
            // showing the dialog throws.
            Cursor = Cursors.WaitCursor;
            try
            {
                // Built from a fixed content key and the configured info button text, with an
                // empty third argument.
                HTMLInfoBox infoBox = new HTMLInfoBox("InfoHotlineUndServicePerMail", ConfigManager.getInstance().getApplicationSettings().getInfoButtonText2(), string.Empty);
                // Shown modally without an owner, unlike the module info dialogs, which pass this
                // page.
                infoBox.ShowDialog();
            }
            finally
            {
                Cursor = Cursors.Default;
            }


        }

        /// <summary>
        /// Produkttour
        /// </summary>
        private void btnProdukttour_Click(object sender, EventArgs e)
        {
            // Wired to the product tour label. Its visibility is set by
            // isStartseiteSupportProduktTour in the constructor.
            ExternProzessStarter.showProdukttour();
        }

        /// <summary>
        /// Online-News Vorsorge-Beratung
        /// </summary>
        private void btnOnlineNews_Click(object sender, EventArgs e)
        {
            // The URL comes from the application settings each time, so a changed setting takes
            // effect on the next click.
            ExternProzessStarter.openLink(ConfigManager.getInstance().getApplicationSettings().getURLVorsorge());
        }

        /// <summary>
        /// EIQFM-Zertifikat
        /// </summary>
        private void picEIQFM_Click(object sender, EventArgs e)
        {
            // Uses the same content-key, title and empty third argument pattern as the hotline
            // dialog, but through openInfoBox.
            openInfoBox("InfoEIQFM", "EI-QFM zertifiziert", string.Empty);
        }

        /// <summary>
        /// Wired to btnAPF.Click in the designer. The label is visible only when the APF module
        /// exists in the application definition.
        /// </summary>
        private void btnNEU_Click(object sender, EventArgs e)
        {
            // APF is not opened as a module. Instead, advisor data and the current customer are
            // packed and sent to the configured URL through the locker link.
            Common_Core.Model.Beraterdaten.Beraterdaten beraterdaten = UserConfigManager.getInstance().getBeraterdaten();
            string lockerName = "apf-obvara";
            // The advisor data and the current Kunde are turned into a single string here. The
            // customer is read at click time, so it reflects whichever customer is current then.
            string datenAPF = DatenAPFUtil.getDatenAPF(beraterdaten, Kunde);
            string urlAPF = ConfigManager.getInstance().getApplicationSettings().getUrlAPF();
            // The locker name, the data string, the configured APF URL and a fixed authorization
            // constant from LockerUtil are handed over together. No module change is requested.
            LockerUtil.openUrlWithLocker(lockerName, datenAPF, urlAPF, LockerUtil.AUTHORIZATION_BASE64_OBVARA);
        }

        #region Designer generated Code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        ///
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.contextKurzinfo = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.menuItemToolStarten = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItemKurzinfo = new System.Windows.Forms.ToolStripMenuItem();
            this.panelButtonsCenter = new Infragistics.Win.Misc.UltraPanel();
            this.picEIQFM = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.flowLayoutPanel3 = new Infragistics.Win.Misc.UltraPanel();
            this.btnHotline = new Infragistics.Win.Misc.UltraLabel();
            this.btnProdukttour = new Infragistics.Win.Misc.UltraLabel();
            this.btnOnlineNews = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.btnRALNODOR = new Infragistics.Win.Misc.UltraLabel();
            this.btnTALVANEX = new Infragistics.Win.Misc.UltraLabel();
            this.btnRisikoAnalyse = new Infragistics.Win.Misc.UltraLabel();
            this.btnPflegeVersicherung = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblSupportHeader = new Infragistics.Win.Misc.UltraLabel();
            this.pcbSiegel = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.label20 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.btnRuerup = new Infragistics.Win.Misc.UltraLabel();
            this.btnRiester = new Infragistics.Win.Misc.UltraLabel();
            this.btnWRR = new Infragistics.Win.Misc.UltraLabel();
            this.btnAstRechner = new Infragistics.Win.Misc.UltraLabel();
            this.btnELLEREL = new Infragistics.Win.Misc.UltraLabel();
            this.btnAPF = new Infragistics.Win.Misc.UltraLabel();
            this.btnAVCheck = new Infragistics.Win.Misc.UltraLabel();
            this.btnBAVAGFR = new Infragistics.Win.Misc.UltraLabel();
            this.btnBAVBeratung = new Infragistics.Win.Misc.UltraLabel();
            this.btnBAVRechner = new Infragistics.Win.Misc.UltraLabel();
            this.btnBRINONO = new Infragistics.Win.Misc.UltraLabel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.pcbBeratungsLogo = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.panelBRINONO = new Infragistics.Win.Misc.UltraPanel();
            this.pcbHeader = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlRightHeader1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlRightHeader2 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager3 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.contextKurzinfo.SuspendLayout();
            this.panelButtonsCenter.ClientArea.SuspendLayout();
            this.panelButtonsCenter.SuspendLayout();
            this.flowLayoutPanel3.ClientArea.SuspendLayout();
            this.flowLayoutPanel3.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panelBRINONO.ClientArea.SuspendLayout();
            this.panelBRINONO.SuspendLayout();
            this.pnlRightHeader1.SuspendLayout();
            this.pnlRightHeader2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).BeginInit();
            this.SuspendLayout();
            // 
            // contextKurzinfo
            // 
            this.contextKurzinfo.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuItemToolStarten,
            this.menuItemKurzinfo});
            this.contextKurzinfo.Name = "contextVertriebsTools";
            this.contextKurzinfo.Size = new System.Drawing.Size(169, 48);
            this.contextKurzinfo.Opening += new System.ComponentModel.CancelEventHandler(this.contextKurzinfo_Opening);
            // 
            // menuItemToolStarten
            // 
            this.menuItemToolStarten.Name = "menuItemToolStarten";
            this.menuItemToolStarten.Size = new System.Drawing.Size(168, 22);
            this.menuItemToolStarten.Text = "<Tool> starten";
            this.menuItemToolStarten.Click += new System.EventHandler(this.menuItemToolStarten_Click);
            // 
            // menuItemKurzinfo
            // 
            this.menuItemKurzinfo.Name = "menuItemKurzinfo";
            this.menuItemKurzinfo.Size = new System.Drawing.Size(168, 22);
            this.menuItemKurzinfo.Text = "Kurzinfo anzeigen";
            this.menuItemKurzinfo.Click += new System.EventHandler(this.menuItemKurzinfo_Click);
            // 
            // panelButtonsCenter
            // 
            this.panelButtonsCenter.Anchor = (System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right);
            this.panelButtonsCenter.BackColorInternal = System.Drawing.Color.White;
            // 
            // panelButtonsCenter.ClientArea
            // 
            this.panelButtonsCenter.ClientArea.Controls.Add(this.picEIQFM);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.flowLayoutPanel3);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.flowLayoutPanel2);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.label1);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.lblSupportHeader);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.pcbSiegel);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.label15);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.label20);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.label14);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.flowLayoutPanel1);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.btnAVCheck);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.btnBAVAGFR);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.btnBAVBeratung);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.btnBAVRechner);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.btnBRINONO);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.panel3);
            this.panelButtonsCenter.ClientArea.Controls.Add(this.pcbBeratungsLogo);
            this.panelButtonsCenter.Location = new System.Drawing.Point(0, 221);
            this.panelButtonsCenter.Name = "panelButtonsCenter";
            this.panelButtonsCenter.Padding = new System.Windows.Forms.Padding(20);
            this.panelButtonsCenter.Size = new System.Drawing.Size(1072, 378);
            this.panelButtonsCenter.TabIndex = 38;
            this.panelButtonsCenter.Tag = "ignore";
            // 
            // picEIQFM
            // 
            this.picEIQFM.BackColor = System.Drawing.Color.White;
            this.picEIQFM.BorderShadowColor = System.Drawing.Color.Empty;
            this.picEIQFM.Cursor = System.Windows.Forms.Cursors.Hand;
            this.picEIQFM.Location = new System.Drawing.Point(654, 14);
            this.picEIQFM.Name = "picEIQFM";
            this.picEIQFM.Size = new System.Drawing.Size(287, 88);
            this.picEIQFM.TabIndex = 65;
            this.picEIQFM.Tag = "ignore";
            this.picEIQFM.Click += new System.EventHandler(this.picEIQFM_Click);
            // 
            // flowLayoutPanel3
            // 
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.btnHotline);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.btnProdukttour);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.btnOnlineNews);
            this.flowLayoutPanel3.Location = new System.Drawing.Point(341, 251);
            this.flowLayoutPanel3.Name = "flowLayoutPanel3";
            this.flowLayoutPanel3.Size = new System.Drawing.Size(301, 85);
            this.flowLayoutPanel3.TabIndex = 64;
            // 
            // btnHotline
            // 
            this.btnHotline.AutoSize = true;
            this.btnHotline.ContextMenuStrip = this.contextKurzinfo;
            this.btnHotline.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnHotline.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnHotline.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnHotline.Location = new System.Drawing.Point(0, 8);
            this.btnHotline.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnHotline.Name = "btnHotline";
            this.btnHotline.Size = new System.Drawing.Size(59, 19);
            this.btnHotline.TabIndex = 58;
            this.btnHotline.Tag = "LABEL_STARTSEITE";
            this.btnHotline.Text = "►► {0}";
            this.btnHotline.Click += new System.EventHandler(this.btnHotline_Click);
            this.btnHotline.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnHotline.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnProdukttour
            // 
            this.btnProdukttour.AutoSize = true;
            this.btnProdukttour.ContextMenuStrip = this.contextKurzinfo;
            this.btnProdukttour.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnProdukttour.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnProdukttour.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnProdukttour.Location = new System.Drawing.Point(0, 35);
            this.btnProdukttour.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnProdukttour.Name = "btnProdukttour";
            this.btnProdukttour.Size = new System.Drawing.Size(120, 19);
            this.btnProdukttour.TabIndex = 59;
            this.btnProdukttour.Tag = "LABEL_STARTSEITE";
            this.btnProdukttour.Text = "►► Produkttour";
            this.btnProdukttour.Click += new System.EventHandler(this.btnProdukttour_Click);
            this.btnProdukttour.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnProdukttour.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnOnlineNews
            // 
            this.btnOnlineNews.AutoSize = true;
            this.btnOnlineNews.ContextMenuStrip = this.contextKurzinfo;
            this.btnOnlineNews.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnOnlineNews.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnOnlineNews.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnOnlineNews.Location = new System.Drawing.Point(0, 62);
            this.btnOnlineNews.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnOnlineNews.Name = "btnOnlineNews";
            this.btnOnlineNews.Size = new System.Drawing.Size(283, 19);
            this.btnOnlineNews.TabIndex = 60;
            this.btnOnlineNews.Tag = "LABEL_STARTSEITE";
            this.btnOnlineNews.Text = "►► Online-News zur Vorsorgeberatung";
            this.btnOnlineNews.Click += new System.EventHandler(this.btnOnlineNews_Click);
            this.btnOnlineNews.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnOnlineNews.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // flowLayoutPanel2
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.btnRALNODOR);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.btnTALVANEX);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.btnRisikoAnalyse);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.btnPflegeVersicherung);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(23, 196);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(312, 84);
            this.flowLayoutPanel2.TabIndex = 63;
            // 
            // btnRALNODOR
            // 
            this.btnRALNODOR.AutoSize = true;
            this.btnRALNODOR.ContextMenuStrip = this.contextKurzinfo;
            this.btnRALNODOR.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnRALNODOR.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnRALNODOR.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnRALNODOR.Location = new System.Drawing.Point(0, 8);
            this.btnRALNODOR.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnRALNODOR.Name = "btnRALNODOR";
            this.btnRALNODOR.Size = new System.Drawing.Size(231, 19);
            this.btnRALNODOR.TabIndex = 18;
            this.btnRALNODOR.Tag = "RALNODOR;LABEL_STARTSEITE";
            this.btnRALNODOR.Text = "►► Berufsunfähigkeits-Rechner";
            this.btnRALNODOR.Click += new System.EventHandler(this.button_Click);
            this.btnRALNODOR.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnRALNODOR.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnTALVANEX
            // 
            this.btnTALVANEX.AutoSize = true;
            this.btnTALVANEX.ContextMenuStrip = this.contextKurzinfo;
            this.btnTALVANEX.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnTALVANEX.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnTALVANEX.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnTALVANEX.Location = new System.Drawing.Point(0, 35);
            this.btnTALVANEX.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnTALVANEX.Name = "btnTALVANEX";
            this.btnTALVANEX.Size = new System.Drawing.Size(212, 19);
            this.btnTALVANEX.TabIndex = 57;
            this.btnTALVANEX.Tag = "TALVANEX;LABEL_STARTSEITE";
            this.btnTALVANEX.Text = "►► Hinterbliebenen-Rechner";
            this.btnTALVANEX.Click += new System.EventHandler(this.button_Click);
            this.btnTALVANEX.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnTALVANEX.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnRisikoAnalyse
            // 
            this.btnRisikoAnalyse.AutoSize = true;
            this.btnRisikoAnalyse.ContextMenuStrip = this.contextKurzinfo;
            this.btnRisikoAnalyse.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnRisikoAnalyse.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnRisikoAnalyse.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnRisikoAnalyse.Location = new System.Drawing.Point(0, 62);
            this.btnRisikoAnalyse.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnRisikoAnalyse.Name = "btnRisikoAnalyse";
            this.btnRisikoAnalyse.Size = new System.Drawing.Size(136, 19);
            this.btnRisikoAnalyse.TabIndex = 33;
            this.btnRisikoAnalyse.Tag = "RA;LABEL_STARTSEITE";
            this.btnRisikoAnalyse.Text = "►► Risikoanalyse";
            this.btnRisikoAnalyse.Click += new System.EventHandler(this.button_Click);
            this.btnRisikoAnalyse.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnRisikoAnalyse.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnPflegeVersicherung
            // 
            this.btnPflegeVersicherung.AutoSize = true;
            this.btnPflegeVersicherung.ContextMenuStrip = this.contextKurzinfo;
            this.btnPflegeVersicherung.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPflegeVersicherung.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnPflegeVersicherung.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnPflegeVersicherung.Location = new System.Drawing.Point(0, 89);
            this.btnPflegeVersicherung.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnPflegeVersicherung.Name = "btnPflegeVersicherung";
            this.btnPflegeVersicherung.Size = new System.Drawing.Size(244, 19);
            this.btnPflegeVersicherung.TabIndex = 49;
            this.btnPflegeVersicherung.Tag = "PVR;LABEL_STARTSEITE";
            this.btnPflegeVersicherung.Text = "►► Pflegeversicherungs-Rechner";
            this.btnPflegeVersicherung.Click += new System.EventHandler(this.button_Click);
            this.btnPflegeVersicherung.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnPflegeVersicherung.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Arial", 11.5F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.label1.Location = new System.Drawing.Point(22, 171);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(272, 18);
            this.label1.TabIndex = 62;
            this.label1.Tag = "startseiteProduktGruppeHeader";
            this.label1.Text = "████  Risikovorsorge-Beratung";
            // 
            // lblSupportHeader
            // 
            this.lblSupportHeader.Font = new System.Drawing.Font("Arial", 11.5F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSupportHeader.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.lblSupportHeader.Location = new System.Drawing.Point(341, 227);
            this.lblSupportHeader.Name = "lblSupportHeader";
            this.lblSupportHeader.Size = new System.Drawing.Size(266, 18);
            this.lblSupportHeader.TabIndex = 60;
            this.lblSupportHeader.Tag = "startseiteProduktGruppeHeader";
            this.lblSupportHeader.Text = "████  Support";
            // 
            // pcbSiegel
            // 
            this.pcbSiegel.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbSiegel.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pcbSiegel.Location = new System.Drawing.Point(924, 241);
            this.pcbSiegel.Name = "pcbSiegel";
            this.pcbSiegel.Size = new System.Drawing.Size(115, 115);
            this.pcbSiegel.TabIndex = 19;
            this.pcbSiegel.Click += new System.EventHandler(this.pictureBox6_Click);
            // 
            // label15
            // 
            this.label15.Font = new System.Drawing.Font("Arial", 11.5F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.label15.Location = new System.Drawing.Point(344, 23);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(236, 18);
            this.label15.TabIndex = 56;
            this.label15.Tag = "startseiteProduktGruppeHeader";
            this.label15.Text = "████  Vertriebs-Tools";
            // 
            // label20
            // 
            this.label20.Font = new System.Drawing.Font("Arial", 11.5F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label20.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.label20.Location = new System.Drawing.Point(23, 289);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(301, 18);
            this.label20.TabIndex = 55;
            this.label20.Tag = "startseiteProduktGruppeHeader";
            this.label20.Text = "████  bAV-Beratung";
            // 
            // label14
            // 
            this.label14.Font = new System.Drawing.Font("Arial", 11.5F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.label14.Location = new System.Drawing.Point(23, 23);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(272, 18);
            this.label14.TabIndex = 52;
            this.label14.Tag = "startseiteProduktGruppeHeader";
            this.label14.Text = "████  Altersvorsorge-Beratung";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnRuerup);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnRiester);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnWRR);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnAstRechner);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnELLEREL);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.btnAPF);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(344, 48);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(255, 173);
            this.flowLayoutPanel1.TabIndex = 50;
            // 
            // btnRuerup
            // 
            this.btnRuerup.AutoSize = true;
            this.btnRuerup.ContextMenuStrip = this.contextKurzinfo;
            this.btnRuerup.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnRuerup.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnRuerup.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnRuerup.Location = new System.Drawing.Point(0, 8);
            this.btnRuerup.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnRuerup.Name = "btnRuerup";
            this.btnRuerup.Size = new System.Drawing.Size(185, 19);
            this.btnRuerup.TabIndex = 15;
            this.btnRuerup.Tag = "RRP;LABEL_STARTSEITE";
            this.btnRuerup.Text = "►► Basisrenten-Rechner";
            this.btnRuerup.Click += new System.EventHandler(this.button_Click);
            this.btnRuerup.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnRuerup.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnRiester
            // 
            this.btnRiester.AutoSize = true;
            this.btnRiester.ContextMenuStrip = this.contextKurzinfo;
            this.btnRiester.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnRiester.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnRiester.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnRiester.Location = new System.Drawing.Point(0, 35);
            this.btnRiester.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnRiester.Name = "btnRiester";
            this.btnRiester.Size = new System.Drawing.Size(153, 19);
            this.btnRiester.TabIndex = 16;
            this.btnRiester.Tag = "TELRIDEX;LABEL_STARTSEITE";
            this.btnRiester.Text = "►► Riester-Rechner";
            this.btnRiester.Click += new System.EventHandler(this.button_Click);
            this.btnRiester.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnRiester.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnWRR
            // 
            this.btnWRR.AutoSize = true;
            this.btnWRR.ContextMenuStrip = this.contextKurzinfo;
            this.btnWRR.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnWRR.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnWRR.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnWRR.Location = new System.Drawing.Point(0, 62);
            this.btnWRR.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnWRR.Name = "btnWRR";
            this.btnWRR.Size = new System.Drawing.Size(198, 19);
            this.btnWRR.TabIndex = 28;
            this.btnWRR.Tag = "WRR;LABEL_STARTSEITE";
            this.btnWRR.Text = "►► Wohn-Riester-Rechner";
            this.btnWRR.Click += new System.EventHandler(this.button_Click);
            this.btnWRR.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnWRR.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnAstRechner
            // 
            this.btnAstRechner.AutoSize = true;
            this.btnAstRechner.ContextMenuStrip = this.contextKurzinfo;
            this.btnAstRechner.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnAstRechner.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnAstRechner.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnAstRechner.Location = new System.Drawing.Point(0, 89);
            this.btnAstRechner.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnAstRechner.Name = "btnAstRechner";
            this.btnAstRechner.Size = new System.Drawing.Size(216, 19);
            this.btnAstRechner.TabIndex = 29;
            this.btnAstRechner.Tag = "ASt;LABEL_STARTSEITE";
            this.btnAstRechner.Text = "►► Abgeltungsteuer-Rechner";
            this.btnAstRechner.Click += new System.EventHandler(this.button_Click);
            this.btnAstRechner.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnAstRechner.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnELLEREL
            // 
            this.btnELLEREL.AutoSize = true;
            this.btnELLEREL.ContextMenuStrip = this.contextKurzinfo;
            this.btnELLEREL.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnELLEREL.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnELLEREL.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnELLEREL.Location = new System.Drawing.Point(0, 116);
            this.btnELLEREL.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnELLEREL.Name = "btnELLEREL";
            this.btnELLEREL.Size = new System.Drawing.Size(195, 19);
            this.btnELLEREL.TabIndex = 32;
            this.btnELLEREL.Tag = "ELLEREL;LABEL_STARTSEITE";
            this.btnELLEREL.Text = "►► Nebenkosten-Rechner";
            this.btnELLEREL.Visible = false;
            this.btnELLEREL.Click += new System.EventHandler(this.button_Click);
            this.btnELLEREL.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnELLEREL.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnAPF
            // 
            this.btnAPF.AutoSize = true;
            this.btnAPF.ContextMenuStrip = this.contextKurzinfo;
            this.btnAPF.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnAPF.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnAPF.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnAPF.Location = new System.Drawing.Point(0, 143);
            this.btnAPF.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.btnAPF.Name = "btnAPF";
            this.btnAPF.Size = new System.Drawing.Size(185, 19);
            this.btnAPF.TabIndex = 33;
            this.btnAPF.Tag = "APF;LABEL_STARTSEITE";
            this.btnAPF.Text = "►► AnlegerprofilFINDER";
            this.btnAPF.Visible = false;
            this.btnAPF.Click += new System.EventHandler(this.btnNEU_Click);
            this.btnAPF.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnAPF.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnAVCheck
            // 
            this.btnAVCheck.AutoSize = true;
            this.btnAVCheck.ContextMenuStrip = this.contextKurzinfo;
            this.btnAVCheck.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnAVCheck.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnAVCheck.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnAVCheck.Location = new System.Drawing.Point(23, 81);
            this.btnAVCheck.Name = "btnAVCheck";
            this.btnAVCheck.Size = new System.Drawing.Size(192, 37);
            this.btnAVCheck.TabIndex = 31;
            this.btnAVCheck.Tag = "DRAMEVAN;LABEL_STARTSEITE";
            this.btnAVCheck.Text = "►► Altersvorsorge-Check\r\n        ... schnell und effizient";
            this.btnAVCheck.Click += new System.EventHandler(this.button_Click);
            this.btnAVCheck.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnAVCheck.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnBAVAGFR
            // 
            this.btnBAVAGFR.AutoSize = true;
            this.btnBAVAGFR.ContextMenuStrip = this.contextKurzinfo;
            this.btnBAVAGFR.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnBAVAGFR.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnBAVAGFR.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnBAVAGFR.Location = new System.Drawing.Point(23, 322);
            this.btnBAVAGFR.Name = "btnBAVAGFR";
            this.btnBAVAGFR.Size = new System.Drawing.Size(269, 19);
            this.btnBAVAGFR.TabIndex = 30;
            this.btnBAVAGFR.Tag = "BAVAGFR;LABEL_STARTSEITE";
            this.btnBAVAGFR.Text = "►► bAV-Arbeitgeber-Förder-Rechner";
            this.btnBAVAGFR.Click += new System.EventHandler(this.button_Click);
            this.btnBAVAGFR.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnBAVAGFR.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnBAVBeratung
            // 
            this.btnBAVBeratung.AutoSize = true;
            this.btnBAVBeratung.ContextMenuStrip = this.contextKurzinfo;
            this.btnBAVBeratung.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnBAVBeratung.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnBAVBeratung.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnBAVBeratung.Location = new System.Drawing.Point(23, 56);
            this.btnBAVBeratung.Name = "btnBAVBeratung";
            this.btnBAVBeratung.Size = new System.Drawing.Size(147, 19);
            this.btnBAVBeratung.TabIndex = 12;
            this.btnBAVBeratung.Tag = "BAVCheck;LABEL_STARTSEITE";
            this.btnBAVBeratung.Text = "►► Schichtenfinder";
            this.btnBAVBeratung.Click += new System.EventHandler(this.button_Click);
            this.btnBAVBeratung.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnBAVBeratung.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnBAVRechner
            // 
            this.btnBAVRechner.AutoSize = true;
            this.btnBAVRechner.ContextMenuStrip = this.contextKurzinfo;
            this.btnBAVRechner.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnBAVRechner.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnBAVRechner.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnBAVRechner.Location = new System.Drawing.Point(23, 347);
            this.btnBAVRechner.Name = "btnBAVRechner";
            this.btnBAVRechner.Size = new System.Drawing.Size(191, 19);
            this.btnBAVRechner.TabIndex = 10;
            this.btnBAVRechner.Tag = "BAVGR2;LABEL_STARTSEITE";
            this.btnBAVRechner.Text = "►► bAV-Gehalts-Rechner";
            this.btnBAVRechner.Click += new System.EventHandler(this.button_Click);
            this.btnBAVRechner.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnBAVRechner.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // btnBRINONO
            // 
            this.btnBRINONO.AutoSize = true;
            this.btnBRINONO.ContextMenuStrip = this.contextKurzinfo;
            this.btnBRINONO.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnBRINONO.Font = new System.Drawing.Font("Arial", 11.25F);
            this.btnBRINONO.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(102)))), ((int)(((byte)(153)))));
            this.btnBRINONO.Location = new System.Drawing.Point(22, 124);
            this.btnBRINONO.Name = "btnBRINONO";
            this.btnBRINONO.Size = new System.Drawing.Size(205, 37);
            this.btnBRINONO.TabIndex = 8;
            this.btnBRINONO.Tag = "BRINONO;LABEL_STARTSEITE";
            this.btnBRINONO.Text = "►► Altersvorsorge-Planung\r\n        ... detailliert und fundiert";
            this.btnBRINONO.Click += new System.EventHandler(this.button_Click);
            this.btnBRINONO.MouseEnter += new System.EventHandler(this.button_MouseEnter);
            this.btnBRINONO.MouseLeave += new System.EventHandler(this.button_MouseLeave);
            // 
            // panel3
            // 
            this.panel3.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel3.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(104)))), ((int)(((byte)(156)))), ((int)(((byte)(183)))));
            this.panel3.Location = new System.Drawing.Point(0, 651);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(2089, 5);
            this.panel3.TabIndex = 3;
            this.panel3.Tag = "ignore";
            // 
            // pcbBeratungsLogo
            // 
            this.pcbBeratungsLogo.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBeratungsLogo.Location = new System.Drawing.Point(669, 108);
            this.pcbBeratungsLogo.Name = "pcbBeratungsLogo";
            this.pcbBeratungsLogo.Size = new System.Drawing.Size(204, 117);
            this.pcbBeratungsLogo.TabIndex = 61;
            // 
            // panelBRINONO
            // 
            this.panelBRINONO.BackColorInternal = System.Drawing.SystemColors.Window;
            // 
            // panelBRINONO.ClientArea
            // 
            this.panelBRINONO.ClientArea.Controls.Add(this.pcbHeader);
            this.panelBRINONO.ClientArea.Controls.Add(this.pnlRightHeader1);
            this.panelBRINONO.ClientArea.Controls.Add(this.pnlRightHeader2);
            this.panelBRINONO.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelBRINONO.Location = new System.Drawing.Point(0, 0);
            this.panelBRINONO.Name = "panelBRINONO";
            this.panelBRINONO.Padding = new System.Windows.Forms.Padding(20);
            this.panelBRINONO.Size = new System.Drawing.Size(1072, 221);
            this.panelBRINONO.TabIndex = 36;
            this.panelBRINONO.Tag = "ignore";
            // 
            // pcbHeader
            // 
            this.pcbHeader.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbHeader.Location = new System.Drawing.Point(0, 0);
            this.pcbHeader.Name = "pcbHeader";
            this.pcbHeader.Size = new System.Drawing.Size(983, 221);
            this.pcbHeader.TabIndex = 0;
            // 
            // pnlRightHeader1
            // 
            this.pnlRightHeader1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlRightHeader1.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(106)))), ((int)(((byte)(157)))), ((int)(((byte)(184)))));
            this.pnlRightHeader1.Location = new System.Drawing.Point(985, 2);
            this.pnlRightHeader1.Name = "pnlRightHeader1";
            this.pnlRightHeader1.Size = new System.Drawing.Size(952, 134);
            this.pnlRightHeader1.TabIndex = 2;
            this.pnlRightHeader1.Tag = "startseitePanelHeader1";
            // 
            // pnlRightHeader2
            // 
            this.pnlRightHeader2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlRightHeader2.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(206)))), ((int)(((byte)(206)))), ((int)(((byte)(206)))));
            this.pnlRightHeader2.Location = new System.Drawing.Point(985, 138);
            this.pnlRightHeader2.Name = "pnlRightHeader2";
            this.pnlRightHeader2.Size = new System.Drawing.Size(952, 83);
            this.pnlRightHeader2.TabIndex = 3;
            this.pnlRightHeader2.Tag = "startseitePanelHeader2";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 8;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 8;
            this.ultraFlowLayoutManager2.WrapItems = false;
            // 
            // ultraFlowLayoutManager3
            // 
            this.ultraFlowLayoutManager3.ContainerControl = this.flowLayoutPanel3.ClientArea;
            this.ultraFlowLayoutManager3.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.HorizontalGap = 0;
            this.ultraFlowLayoutManager3.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager3.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.VerticalGap = 8;
            this.ultraFlowLayoutManager3.WrapItems = false;
            // 
            // StartSeite
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.Silver;
            this.Controls.Add(this.panelButtonsCenter);
            this.Controls.Add(this.panelBRINONO);
            this.Name = "StartSeite";
            this.Size = new System.Drawing.Size(1072, 599);
            this.contextKurzinfo.ResumeLayout(false);
            this.panelButtonsCenter.ClientArea.ResumeLayout(false);
            this.panelButtonsCenter.ClientArea.PerformLayout();
            this.panelButtonsCenter.ResumeLayout(false);
            this.flowLayoutPanel3.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel3.ClientArea.PerformLayout();
            this.flowLayoutPanel3.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.PerformLayout();
            this.flowLayoutPanel2.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.PerformLayout();
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panelBRINONO.ClientArea.ResumeLayout(false);
            this.panelBRINONO.ResumeLayout(false);
            this.pnlRightHeader1.ResumeLayout(false);
            this.pnlRightHeader2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }

}
