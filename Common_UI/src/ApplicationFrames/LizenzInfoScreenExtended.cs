/*
 * Shows a borderless license splash form at startup and decides whether the user may start the
 * application, must enter an activation code, or can only quit. The constructor loads images and
 * then fills the title and header labels from the application settings. The decision itself runs
 * in fillGUI once the form is shown, and again after each activation attempt. fillGUI checks the
 * license checker's trial days, the stored keys, the expiry date and the license validity in a
 * fixed order, then shows or hides controls to match. The caller reads DialogResult: OK when the
 * user starts the application or the license is valid, Abort when the user quits.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.LizenzCheck.Interface;
using Common_Core.Util;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Util;
using Common_Base.Application;
using Common_Base.Config;
using EvraRia.IO;
using EvraRia.Util;
using Common_UI.Util;

namespace Common_UI.ApplicationFrames
{
    public class LizenzInfoScreenExtended : Form
    {
        #region Attributes
        /// <summary>
        /// Milliseconds. The value goes to Thread.Sleep on the UI thread in fillGUI's licensed
        /// branch, so the form takes no input for that long.
        /// </summary>
        private const int SLEEP_TIME = 5000;            // sleep für 5 sec, damit der Bildschirm auch für Fotos des Logos gut sichtbar ist
        /// <summary>
        /// Created in initLizenzInfoScreen and left null if the constructor returns early. fillGUI
        /// catches the resulting exception, but btnAktivieren_Click does not.
        /// </summary>
        private ILizenzCheck lizenzChecker;
        private System.ComponentModel.IContainer components;
        protected Infragistics.Win.Misc.UltraButton btnAktivieren;
        protected Infragistics.Win.Misc.UltraButton btnStart;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor textBox1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
        public Infragistics.Win.Misc.UltraButton btnLink;
        protected Infragistics.Win.Misc.UltraLabel lblEntwickeltVom;
        protected Infragistics.Win.Misc.UltraLabel lblRechnerNameVersion;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel lblTextOben;
        private RichTextBox richTextBox1;
        protected Infragistics.Win.Misc.UltraButton btnBeenden;
        private RichTextBox richTextBox2;
        #endregion

        #region Constructor
        public LizenzInfoScreenExtended()
        {
            InitializeComponent();
            // Returning here skips the resource images and initLizenzInfoScreen, so the form shows
            // only its designer defaults and lizenzChecker stays null.
            if (DesignMode
                || AppContextProvider.getApplicationContext() == null)
            {   // im DesignMode bzw. ohne ApplicationContext nicht den kompletten Konstruktor durchlaufen
                return;
            }

            //globals
            this.Icon = new Icon(ResourceHelper.getResourceStream("toolicon.ico"));
            this.btnAktivieren.Appearance.Image = ResourceHelper.getResourceImage("Aktivieren.png");
            this.btnBeenden.Appearance.Image = ResourceHelper.getResourceImage("Beenden.png");
            this.btnStart.Appearance.Image = ResourceHelper.getResourceImage("Auswahl.png");
            this.pictureBox1.Appearance.ImageBackground = ResourceHelper.getResourceImage("Background3.jpg");

            // Must run after InitializeComponent because it writes into the controls created
            // there. It is virtual, so a subclass can replace the texts and the checker setup.
            initLizenzInfoScreen();
        }
        #endregion
        #region Settings / Configuration
        /// <summary>
        /// Instantiates the checker from the class named in the application definition, then builds
        /// the window title as application name plus the year of the calculation date. For the
        /// header label, the version-number setting takes precedence. Only when it is off does the
        /// show-year setting choose between "name year" and the bare name.
        /// </summary>
        protected virtual void initLizenzInfoScreen()
        {
            lizenzChecker = ((ILizenzCheck)(ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getLizenzChecker()))); ;

            this.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " " + AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

            if (ConfigManager.getInstance().getApplicationSettings().isLizenzUseVersionNumber())
            {
                this.lblRechnerNameVersion.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " " + VersionUtilJN.getApplicationProduktversion();
            }
            else
            {
                if (ConfigManager.getInstance().getApplicationSettings().isLizenzShowYear())
                {
                    this.lblRechnerNameVersion.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " " + AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
                }
                else
                {
                    this.lblRechnerNameVersion.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
                }
            }

            this.lblEntwickeltVom.Text = "Software fachlich geprüft vom Beispielverband Sonnental";
            this.btnLink.Text = "http://www.sonnental.example";
            // Shows the licence end date in short date format. Every fillGUI branch except the
            // licensed one hides this label again.
            this.label1.Text = "Diese Version " + ConfigManager.getInstance().getApplicationSettings().getLizenzApplicationName() + 
                              " können Sie bis zum " + ConfigManager.getInstance().getApplicationSettings().getLizenzLaufzeitEnde().toShortDateString() + " nutzen.";
        }
        #endregion

        /// <summary>
        /// Evaluates the license state in a fixed order, and the first matching branch decides the
        /// layout. Only btnBeenden and btnStart are reset at the start, so controls hidden by an
        /// earlier branch stay hidden when this runs again after an activation attempt.
        /// </summary>
        protected virtual void fillGUI()
        {
            try
            {
                // Worked example: with 5 days left the text is " noch 5 Tage ", and with exactly 1
                // day it becomes " nur noch heute ". Only the second branch uses it.
                string einschraenkung = " noch " + lizenzChecker.getDaysLeftForActivation() + " Tage ";

                if (lizenzChecker.getDaysLeftForActivation() == 1)
                {
                    einschraenkung = " nur noch heute ";
                }

                this.btnBeenden.Visible = false;
                this.btnStart.Visible = true;
                // Both rich text boxes are reloaded on every call, even though richTextBox2 is
                // only made visible in the expired branch.
                InfoText();
                InfoText2();
                // Testzeitraum abgelaufen und mindestens einer der beiden Schluessel fehlt
                if( lizenzChecker.getDaysLeftForActivation() <=0 
                    && (UserConfigManager.getInstance().getCustomSettings().getLizenzkey() == string.Empty
                    || UserConfigManager.getInstance().getCustomSettings().getLizenzkeyOBVARA() == string.Empty))
                {
                    // First branch: the trial is over and at least one stored key equals
                    // string.Empty. Start is replaced by quit, and the text reports the days since
                    // installation.
                    string textInfo = string.Empty;

                    // The payment hint is added only in online-shop mode. Otherwise the message
                    // simply ends after two line breaks.
                    if (ConfigManager.getInstance().getApplicationSettings().getIsOnlineShop())
                    {
                        textInfo = "Dieser wird Ihnen vom Beispielverband Sonnental per Mail zugesendet, sobald der Zahlungseingang erfolgt ist.";
                    }

                    this.lblTextOben.Text = "Diese Version " + ConfigManager.getInstance().getApplicationSettings().getLizenzApplicationName() + " können Sie ohne Freischaltung leider nicht mehr starten, da die Installation mehr als " 
                        + lizenzChecker.getDaysSinceInstallation() + " Tage zurückliegt." +
                        "\n\nZur unbegrenzten Nutzung der Version bis zum " + ConfigManager.getInstance().getApplicationSettings().getLizenzLaufzeitEnde().toShortDateString() + " geben Sie bitte den einmaligen Freischalt-Code ein und schalten Sie die Software frei." +
                        "\n\n" + textInfo;

                    this.btnStart.Visible = false;
                    this.btnBeenden.Visible = true;
                    this.label1.Visible = false;
                }

                else if (lizenzChecker.getDaysLeftForActivation() > 0 && !lizenzChecker.activate())
                {
                    // Second branch: the trial is still running. Because of the short-circuit &&,
                    // activate() is called only when days remain and the first branch did not
                    // match, and the user may still press start.
                    string textInfo = string.Empty;

                    if (ConfigManager.getInstance().getApplicationSettings().getIsOnlineShop())
                    {
                        textInfo = "Dieser wird Ihnen vom Beispielverband Sonnental per Mail zugesendet, sobald der Zahlungseingang erfolgt ist.";
                    }

                    this.lblTextOben.Text = "Diese Version " + ConfigManager.getInstance().getApplicationSettings().getLizenzApplicationName()
                        + " können Sie" + einschraenkung + "ohne Freischaltung starten." +
                        "\n\nZur unbegrenzten Nutzung der Version bis zum " + ConfigManager.getInstance().getApplicationSettings().getLizenzLaufzeitEnde().toShortDateString() + " geben Sie bitte den einmaligen Freischalt-Code ein und schalten Sie die Software frei." +
                        "\n\n" + textInfo;
                    this.label1.Visible = false;
                }

                else if (!(lizenzChecker.checkAblaufDatum()))
                {
                    // Third branch: the expiry date check fails. Every input and start control is
                    // hidden and the expired-info text is shown, so the only way out is quit.
                    this.lblTextOben.Text = "Die Lizenz für diese Version " + ConfigManager.getInstance().getApplicationSettings().getLizenzApplicationName() + " ist leider abgelaufen." +
                        "\n\nHat Ihnen die Anwendung gefallen und sind Sie an einer erneuten Nutzung des " + ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " für das Jahr "
                        + AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + " mit den nötigen gesetzlichen Änderungen interessiert?";
                    this.richTextBox2.Visible = true;
                    this.label1.Visible = false;
                    this.richTextBox1.Visible = false;
                    this.label2.Visible = false;
                    this.textBox1.Visible = false;
                    this.btnAktivieren.Visible = false;
                    this.btnStart.Visible = false;
                    this.btnBeenden.Visible = true;
                }

                else if (lizenzChecker.isLicenseOK())
                {
                    // Licensed branch: the form shrinks to 569x360 and label1 moves to y 324,
                    // which leaves the 251-pixel picture and the header labels. DoEvents before
                    // the sleep lets the new layout paint before the UI thread blocks. After the
                    // sleep the form closes itself with OK and no user action.
                    this.lblTextOben.Visible = false;
                    this.richTextBox1.Visible = false;
                    this.label2.Visible = false;
                    this.textBox1.Visible = false;
                    this.btnAktivieren.Visible = false;
                    this.btnStart.Visible = false;
                    this.btnBeenden.Visible = false;
                    this.btnLink.Visible = false;
                    this.label1.Location = new Point(12, 324);
                    this.Size = new Size(569, 360);
                    // Without this call the shrink and the hidden controls would not be painted
                    // until after the sleep.
                    System.Windows.Forms.Application.DoEvents();
                    System.Threading.Thread.Sleep(SLEEP_TIME);
                    System.Windows.Forms.Application.DoEvents();
                    this.DialogResult = DialogResult.OK;
                    Close();
                }
                else
                {
                    // Fallback: reached, for example, when the trial is over and both keys are
                    // stored but isLicenseOK is false. The user can still enter a code or quit.
                    string textInfo = string.Empty;

                    if (ConfigManager.getInstance().getApplicationSettings().getIsOnlineShop())
                    {
                        textInfo = "Dieser wird Ihnen vom Beispielverband Sonnental per Mail zugesendet, sobald der Zahlungseingang erfolgt ist.";
                    }

                    this.lblTextOben.Text = "Diese Version " + ConfigManager.getInstance().getApplicationSettings().getLizenzApplicationName() + " können Sie ohne Freischaltung leider nicht mehr starten."+
                        "\n\nZur unbegrenzten Nutzung der Version bis zum " + ConfigManager.getInstance().getApplicationSettings().getLizenzLaufzeitEnde().toShortDateString() + " geben Sie bitte den einmaligen Freischalt-Code ein und schalten Sie die Software frei." +
                        "\n\n" + textInfo;
                    this.btnStart.Visible = false;
                    this.btnBeenden.Visible = true;
                    this.label1.Visible = false;
                }
            }
            catch (Exception ex)
            {
                // Exceptions are only logged at debug level, so the form keeps whatever partial
                // state the branch had set before the failure.
                AppContextProvider.getApplicationContext().getLogger().debug("LizenzInfoScreenExtended -> Exception: " + ex);
            }
        }

        private void InfoText()
        {
            // The file name is appended directly, so the configured help path must already end
            // with a directory separator. If the file is missing, a fixed notice is shown instead.
            String infoTextAddress = ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "Lizenzinfo.rtf";
            if (FileUtilJN.existsFile(infoTextAddress))
            {
                richTextBox1.LoadFile(infoTextAddress);
            }
            else
            {
                richTextBox1.Text = "Zu diesem Thema sind leider keine weiteren Informationen verfügbar.";
            }
        }

        private void InfoText2()
        {
            // Same lookup as InfoText, but for the expired-license text shown in richTextBox2.
            String infoTextAddress = ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "LizenzinfoAbgelaufen.rtf";
            if (FileUtilJN.existsFile(infoTextAddress))
            {
                richTextBox2.LoadFile(infoTextAddress);
            }
            else
            {
                richTextBox2.Text = "Zu diesem Thema sind leider keine weiteren Informationen verfügbar.";
            }
        }

        #region Events
        /// <summary>
        /// Runs on Shown rather than Load, so the form is already visible when the licensed branch
        /// sleeps and closes.
        /// </summary>
        private void LizenzInfoScreen_Shown(object sender, EventArgs e)
        {
            fillGUI();
        }

        /// <summary>
        /// A valid key is written to both key settings and saved before fillGUI runs again. An
        /// invalid key first shows a modal message, and the screen is then re-evaluated unchanged.
        /// </summary>
        private void btnAktivieren_Click(object sender, EventArgs e)
        {

            if (lizenzChecker.isKeyValid(this.textBox1.Text))
            {
                UserConfigManager.getInstance().getCustomSettings().setLizenzkey(this.textBox1.Text);
                UserConfigManager.getInstance().getCustomSettings().setLizenzkeyOBVARA(this.textBox1.Text);
                CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
            }
            else
            {
                new CustomMessageBox("Sie haben einen ungültigen Freischaltcode eingegeben").ShowDialog();
            }

            fillGUI();
        }

        /// <summary>
        /// Reachable only while btnStart is visible, which after fillGUI means the trial branch or
        /// the initial designer state.
        /// </summary>
        private void btnStart_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Opens the same fixed address that initLizenzInfoScreen writes as the button text.
        /// </summary>
        private void btnLink_Click(object sender, EventArgs e)
        {
            ExternProzessStarter.openLink("http://www.sonnental.example");
        }

        /// <summary>
        /// Passes any link the loaded RTF text detects to the external opener unchanged.
        /// </summary>
        private void richTextBox1_LinkClicked(object sender, LinkClickedEventArgs e)
        {
            ExternProzessStarter.openLink(e.LinkText);
        }

        /// <summary>
        /// Application.Exit closes every open form and ends the message loops. A caller that checks
        /// the result after ShowDialog returns sees Abort.
        /// </summary>
        private void btnBeenden_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Abort;
            System.Windows.Forms.Application.Exit();
        }
        
        private void richTextBox2_LinkClicked(object sender, LinkClickedEventArgs e)
        {
            ExternProzessStarter.openLink(e.LinkText);
        }
        #endregion

        #region Windows Forms Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.btnAktivieren = new Infragistics.Win.Misc.UltraButton();
            this.btnStart = new Infragistics.Win.Misc.UltraButton();
            this.textBox1 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.btnLink = new Infragistics.Win.Misc.UltraButton();
            this.lblEntwickeltVom = new Infragistics.Win.Misc.UltraLabel();
            this.lblRechnerNameVersion = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblTextOben = new Infragistics.Win.Misc.UltraLabel();
            this.richTextBox1 = new System.Windows.Forms.RichTextBox();
            this.btnBeenden = new Infragistics.Win.Misc.UltraButton();
            this.richTextBox2 = new System.Windows.Forms.RichTextBox();
            ((System.ComponentModel.ISupportInitialize)(this.textBox1)).BeginInit();
            this.SuspendLayout();
            // 
            // btnAktivieren
            // 
            this.btnAktivieren.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnAktivieren.BackColorInternal = System.Drawing.Color.White;
            this.btnAktivieren.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnAktivieren.Location = new System.Drawing.Point(14, 639);
            this.btnAktivieren.Name = "btnAktivieren";
            this.btnAktivieren.Size = new System.Drawing.Size(209, 25);
            this.btnAktivieren.TabIndex = 6;
            this.btnAktivieren.Tag = "buttonDefault";
            this.btnAktivieren.Text = "Freischalten und starten";
            this.btnAktivieren.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.btnAktivieren.Click += new System.EventHandler(this.btnAktivieren_Click);
            // 
            // btnStart
            // 
            this.btnStart.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnStart.BackColorInternal = System.Drawing.Color.White;
            this.btnStart.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnStart.Location = new System.Drawing.Point(348, 639);
            this.btnStart.Name = "btnStart";
            this.btnStart.Size = new System.Drawing.Size(209, 25);
            this.btnStart.TabIndex = 7;
            this.btnStart.Tag = "buttonDefault";
            this.btnStart.Text = "Ohne Freischaltung starten";
            this.btnStart.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.btnStart.Click += new System.EventHandler(this.btnStart_Click);
            // 
            // textBox1
            // 
            this.textBox1.Location = new System.Drawing.Point(216, 495);
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(341, 21);
            this.textBox1.TabIndex = 0;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 495);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(170, 21);
            this.label2.TabIndex = 10;
            this.label2.Text = "Einmaliger Freischaltcode:";
            // 
            // pictureBox1
            // 
            this.pictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pictureBox1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox1.Dock = System.Windows.Forms.DockStyle.Top;
            this.pictureBox1.Location = new System.Drawing.Point(0, 0);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.ScaleImage = Infragistics.Win.ScaleImage.Always;
            this.pictureBox1.Size = new System.Drawing.Size(569, 251);
            this.pictureBox1.TabIndex = 13;
            // 
            // btnLink
            // 
            this.btnLink.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnLink.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnLink.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnLink.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(192)))));
            this.btnLink.Location = new System.Drawing.Point(8, 324);
            this.btnLink.Name = "btnLink";
            this.btnLink.ShowFocusRect = false;
            this.btnLink.Size = new System.Drawing.Size(215, 22);
            this.btnLink.TabIndex = 16;
            this.btnLink.TabStop = false;
            this.btnLink.Text = "http://www.sonnental.example";
            this.btnLink.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.btnLink.Click += new System.EventHandler(this.btnLink_Click);
            // 
            // lblEntwickeltVom
            // 
            this.lblEntwickeltVom.AutoSize = true;
            this.lblEntwickeltVom.Location = new System.Drawing.Point(12, 306);
            this.lblEntwickeltVom.Name = "lblEntwickeltVom";
            this.lblEntwickeltVom.Size = new System.Drawing.Size(354, 14);
            this.lblEntwickeltVom.TabIndex = 15;
            this.lblEntwickeltVom.Text = "Software fachlich geprüft vom Beispielverband Sonnental";
            // 
            // lblRechnerNameVersion
            // 
            this.lblRechnerNameVersion.AutoSize = true;
            this.lblRechnerNameVersion.Font = new System.Drawing.Font("Verdana", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblRechnerNameVersion.Location = new System.Drawing.Point(9, 271);
            this.lblRechnerNameVersion.Name = "lblRechnerNameVersion";
            this.lblRechnerNameVersion.Size = new System.Drawing.Size(214, 29);
            this.lblRechnerNameVersion.TabIndex = 14;
            this.lblRechnerNameVersion.Text = "XXX-Rechner 200X";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(230, 324);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(545, 22);
            this.label1.TabIndex = 17;
            this.label1.Text = "label1";
            // 
            // lblTextOben
            // 
            this.lblTextOben.Location = new System.Drawing.Point(12, 355);
            this.lblTextOben.Name = "lblTextOben";
            this.lblTextOben.Size = new System.Drawing.Size(545, 129);
            this.lblTextOben.TabIndex = 18;
            this.lblTextOben.Text = "test\r\nhallo:";
            // 
            // richTextBox1
            // 
            this.richTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.richTextBox1.BackColor = System.Drawing.Color.White;
            this.richTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextBox1.Location = new System.Drawing.Point(14, 534);
            this.richTextBox1.Name = "richTextBox1";
            this.richTextBox1.ReadOnly = true;
            this.richTextBox1.Size = new System.Drawing.Size(545, 99);
            this.richTextBox1.TabIndex = 33;
            this.richTextBox1.TabStop = false;
            this.richTextBox1.Text = "";
            this.richTextBox1.LinkClicked += new System.Windows.Forms.LinkClickedEventHandler(this.richTextBox1_LinkClicked);
            // 
            // btnBeenden
            // 
            this.btnBeenden.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnBeenden.BackColorInternal = System.Drawing.Color.White;
            this.btnBeenden.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnBeenden.Location = new System.Drawing.Point(348, 640);
            this.btnBeenden.Name = "btnBeenden";
            this.btnBeenden.Size = new System.Drawing.Size(209, 25);
            this.btnBeenden.TabIndex = 34;
            this.btnBeenden.Tag = "buttonDefault";
            this.btnBeenden.Text = "Beenden";
            this.btnBeenden.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.btnBeenden.Click += new System.EventHandler(this.btnBeenden_Click);
            // 
            // richTextBox2
            // 
            this.richTextBox2.BackColor = System.Drawing.Color.White;
            this.richTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextBox2.Location = new System.Drawing.Point(14, 447);
            this.richTextBox2.Name = "richTextBox2";
            this.richTextBox2.ReadOnly = true;
            this.richTextBox2.Size = new System.Drawing.Size(543, 96);
            this.richTextBox2.TabIndex = 35;
            this.richTextBox2.Text = "";
            this.richTextBox2.Visible = false;
            this.richTextBox2.LinkClicked += new System.Windows.Forms.LinkClickedEventHandler(this.richTextBox2_LinkClicked);
            // 
            // LizenzInfoScreenExtended
            // 
            this.BackColor = System.Drawing.Color.White;
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.ClientSize = new System.Drawing.Size(569, 676);
            this.Controls.Add(this.richTextBox2);
            this.Controls.Add(this.btnBeenden);
            this.Controls.Add(this.richTextBox1);
            this.Controls.Add(this.lblTextOben);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.btnLink);
            this.Controls.Add(this.lblEntwickeltVom);
            this.Controls.Add(this.lblRechnerNameVersion);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.textBox1);
            this.Controls.Add(this.btnStart);
            this.Controls.Add(this.btnAktivieren);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "LizenzInfoScreenExtended";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Shown += new System.EventHandler(this.LizenzInfoScreen_Shown);
            ((System.ComponentModel.ISupportInitialize)(this.textBox1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
