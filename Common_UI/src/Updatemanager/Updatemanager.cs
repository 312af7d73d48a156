/*
 * Runs the application's update dialog. On load it copies the user's proxy settings into the
 * update settings and downloads a version XML file. It then compares the version named in that
 * file with the running assembly's version. DownloadVersionUtil holds the parsed version and
 * update file name, and DownloadHelper performs the transfers, writing progress into the progress
 * bar and byte text boxes it is given. If an update exists and the user is entitled, the download
 * button takes the check button's place; it downloads the installer to a temporary .exe path and,
 * after confirmation, starts it and stops the running process. Each check stores its outcome in
 * the custom user settings and saves them.
 */
using System;
using System.Windows.Forms;
using System.IO;
using System.Xml;

using Common_Base.Config;
using Common_Base.Application;

using Common_UI.Util;
using EvraRia.Util;
using System.Diagnostics;

namespace Common_UI.Updatemanager
{
	/// <summary>
	/// Summary description for Updatemanager.
	/// </summary>
	public class Updatemanager :  Common_UI.ApplicationImplementation.Base.UIDetailmasken, IUpdatemanager
	{

		/// <summary>
		/// Holds the version and update file parsed from the downloaded XML; checkForUpdate
		/// replaces it on each successful download, and setUIAfterVersionCheck reads it again.
		/// </summary>
		private DownloadVersionUtil versionUtil;
		/// <summary>
		/// Performs both the version-file download and the installer download with progress; it is
		/// created once in the Load handler.
		/// </summary>
		private DownloadHelper downloadUtil;
		#region Windows Form Designer generated code
		
		/// <summary>
		/// Designer container; Dispose releases it only when it is non-null.
		/// </summary>
		private System.ComponentModel.IContainer components;
        internal Infragistics.Win.Misc.UltraGroupBox GroupBox1;
        internal Infragistics.Win.Misc.UltraLabel txtUpdateInfo;
        internal Infragistics.Win.Misc.UltraLabel txtDownloadVersion;
        internal Infragistics.Win.Misc.UltraLabel txtLokaleVersion;
        internal Infragistics.Win.Misc.UltraLabel Label1;
        internal Infragistics.Win.Misc.UltraLabel Label2;
        internal Infragistics.Win.Misc.UltraGroupBox outputGroupBox;
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor totalBytesTextBox;
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor bytesDownloadedTextBox;
        internal Infragistics.Win.Misc.UltraLabel bytesDownloadedLbl;
        internal Infragistics.Win.Misc.UltraLabel downloadProgressLbl;
        internal ProgressBar progressBar;
        internal Infragistics.Win.Misc.UltraLabel totalBytesLbl;
        internal Infragistics.Win.Misc.UltraButton btnDownload;


        //Constructor
        public Updatemanager()
        {
            // Controls must exist before the button image and key handlers below can be attached
            // to them.
            this.InitializeComponent();
            btnDownload.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("OK.png");

            registerKeyEventHandler(this);
            setVisualStyle();
        }

		private void Updatemanager_Load(object sender, System.EventArgs e)
		{
            // Progress display and update settings are reset before any download, so every opening
            // of the form starts from a clean state.
            initProgressInfo();
            initAttributes();

            versionUtil = new DownloadVersionUtil();
            // The helper receives the progress bar and both byte text boxes by reference so that
            // it can update them during the download.
            downloadUtil = new DownloadHelper(ref progressBar, ref totalBytesTextBox, ref bytesDownloadedTextBox);

            this.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " Update Manager";


            // The check starts straight from Load; both buttons stay disabled until
            // setUIAfterVersionCheck re-enables Abbrechen and hides Ok.
            btnOk.Text = "Kontaktiere Server...";
            btnOk.Enabled = false;
            btnAbbrechen.Enabled = false;
            checkForUpdate();
        }

        /// <summary>
        /// Methode legt Attibute für die DownloadUtils an
        /// </summary>
        private void initAttributes()
        {
            // Each proxy value is read from the user configuration and written into the
            // application's update settings. The download file is then set to the version file,
            // and the target file to a fresh temporary name whose extension is changed to .exe.
            ConfigManager.getInstance().getApplicationSettings().getUpdateSettings()
                .setUseProxy(Common_Core.UserConfig.UserConfigManager.getInstance().getProxySettings().isUseProxy());
            ConfigManager.getInstance().getApplicationSettings().getUpdateSettings()
                .setProxyIP(Common_Core.UserConfig.UserConfigManager.getInstance().getProxySettings().getProxyIP());
            ConfigManager.getInstance().getApplicationSettings().getUpdateSettings()
                .setProxyPort(Common_Core.UserConfig.UserConfigManager.getInstance().getProxySettings().getProxyPort());
            ConfigManager.getInstance().getApplicationSettings().getUpdateSettings()
                .setProxyUser(Common_Core.UserConfig.UserConfigManager.getInstance().getProxySettings().getProxyUser());
            ConfigManager.getInstance().getApplicationSettings().getUpdateSettings()
                .setProxyPassword(Common_Core.UserConfig.UserConfigManager.getInstance().getProxySettings().getProxyPassword());
            ConfigManager.getInstance().getApplicationSettings().getUpdateSettings()
                .setDownloadFile(UpdateChecker.getVersionFile());
            ConfigManager.getInstance().getApplicationSettings().getUpdateSettings()
                .setTargetFile(Path.ChangeExtension(Path.GetTempFileName(), ".exe"));
        }

        /// <summary>
        /// Methode initialisiert den ProgressBar
        /// </summary>
        private void initProgressInfo() 
        {
            outputGroupBox.Enabled = true;
            bytesDownloadedTextBox.Text = String.Empty;
            totalBytesTextBox.Text = String.Empty;
            // With Minimum, Maximum and Value all 0, the bar shows empty until the download sets a
            // real range.
            progressBar.Minimum = 0;
            progressBar.Maximum = 0;
            progressBar.Value = 0;

        }

		/// <summary>
		/// Methode überprüft ob eine neue Version vorhanden ist
		/// </summary>
		private void checkForUpdate()
		{
			//wenn ein Update vorhanden ist
			bool updateVorhanden = false;
            //wenn bei der Überprüfung auf Updates ein Fehler aufgetreten ist
            bool fehlerBeimCheck = false;

			// Refresh repaints the form before the blocking download, so the disabled buttons and
			// the "Kontaktiere Server..." caption become visible.
			this.Refresh();

			// Versionsdatei im Temp-Ordner des Systems runterladen
			if (this.downloadUtil.downloadFile())
			{
                // Both timestamps and the success flag are set once the version file arrives,
                // before parsing; if parsing later fails, the flag is set back to false at the
                // end.
                Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().setLetzerErfolgreicherUpdateCheck(
                    Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum());

                Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().setLetzerOnlineUpdateWarnhinweis(
                    Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum());

                Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().setLetztesUpdateErfolgreich(true);

                this.Refresh();
                this.versionUtil = new DownloadVersionUtil();
                XmlDocument xDoc = new XmlDocument();
                // The downloaded bytes are read from memory. A malformed document only raises
                // fehlerBeimCheck here and leaves xDoc empty, so the node lookups below return
                // null as well.
                MemoryStream t_mem_stream = new MemoryStream(downloadUtil.getStreamedData());
                XmlReader xReader = XmlReader.Create(t_mem_stream);
                try
                {
                    xDoc.Load(xReader);
                }
                catch (XmlException)
                {
                    fehlerBeimCheck = true;
                }
                t_mem_stream.Close();
                xReader.Close();

                //Parsen der DownloadInfo
                XmlNode updateFileNode = xDoc.SelectSingleNode("DownloadVersionUtil/UpdateFile");
                XmlNode versionNode = xDoc.SelectSingleNode("DownloadVersionUtil/Version");
                // Both elements are required. For example, a file with a Version element but no
                // UpdateFile element counts as a failed check, and versionUtil keeps no values.
                if (updateFileNode != null && versionNode != null)
                {
                    this.versionUtil.setUpdateFile(updateFileNode.InnerText);
                    this.versionUtil.setVersion(versionNode.InnerText);
                }
                else
                {
                    fehlerBeimCheck = true;
                }


				//wenn die Version-Textdatei im richtigen Format vorliegt wird die downgeloadete Version mit der installierten Versiion verglichen
				if (this.versionUtil.isDownloadedVersionFileOK())
				{
                    this.Refresh();

					// The two labels are filled only when the version file is valid; otherwise
					// they keep their previous text.
					txtLokaleVersion.Text = VersionUtilJN.getApplicationAssemblyversion();
					txtDownloadVersion.Text = this.versionUtil.getVersion();
				
					if (versionUtil.isUpdateAvailable())
					{
                        // Replaces the version file set in initAttributes with the update file
                        // named in the XML, ahead of the later installer download.
                        Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUpdateSettings().setDownloadFile(versionUtil.getUpdateFile());
                        updateVorhanden = true;
					}
                    
                }
                else
                {
                    fehlerBeimCheck = true;
                }
			}
            else 
            {
                fehlerBeimCheck = true;
            }

            if (fehlerBeimCheck)
            {
                // A single notice covers every failure path: a failed download, invalid XML,
                // missing nodes, or a version file that is not OK.
                new Common_UI.ApplicationFrames.CustomMessageBox("Die Überprüfung auf ein vorhandenes Update ist gescheitert."
                        + " Bitte überprüfen Sie Ihre Internetverbindung bzw. Ihre Proxy-Einstellungen oder fragen Sie Ihren"
                        + " Systemadministrator.", "Hinweis").ShowDialog();

                Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().setLetztesUpdateErfolgreich(false);
            }

            // Settings are saved on success and on failure alike, so the timestamps and flag
            // persist either way.
            Common_Core.UserConfig.Util.CustomSettingsUtil.save(
                Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings());

            setUIAfterVersionCheck(updateVorhanden);
		}

        /// <summary>
        /// Methode startet den Download und anschließend die Installation des Updates
        /// </summary>
        private void downloadInstallUpdate() 
        {
            // Clears the red highlight from the update notice before showing download status.
            txtUpdateInfo.ForeColor = System.Drawing.Color.Black;
            txtUpdateInfo.Text = "Download gestartet." + Environment.NewLine + "Bitte haben Sie etwas Geduld...";

            btnDownload.Enabled = false;
            btnAbbrechen.Enabled = false;

            progressBar.Focus();
            // Growing the form to 526x407 brings outputGroupBox into view. It sits at y=253, just
            // below the initial client height of 252.
            this.Size = new System.Drawing.Size(526, 407);

            this.Refresh();

            //Wenn der Download erfolgreich war soll die neue version installiert werden
            if (downloadUtil.downloadFileWithProgressBar())
            {
                txtUpdateInfo.Text = "Download erfolgreich abgeschlossen.";

                DialogResult result = new Common_UI.ApplicationFrames.CustomMessageBox("Download erfolgreich abgeschlossen."
                        + Environment.NewLine + "Möchten Sie das Update nun installieren?"
                        , ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " Update"
                        ,true, "Ja", "Nein").ShowDialog();
                // Only DialogResult.OK from the confirmation box leads to installUpdate; in every
                // case after a successful download the form is closed.
                if (result == DialogResult.OK)
                {
                    installUpdate();
                }
                
                //Update Manager Beenden
                this.Close();
            }
        }

        /// <summary>
        /// Methode zur Installation der neuen Version der Applikation
        /// </summary>
        private void installUpdate()
        {
            try
            {
                // Runs the downloaded temporary .exe, closes the form, then kills the first
                // process found under the current process's name. Any exception on this path is
                // swallowed by the empty catch.
                Process.Start(ConfigManager.getInstance().getApplicationSettings().getUpdateSettings().getTargetFile());
                this.Close();
                Process[] aproc = Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName);
                if (aproc.Length > 0) 
                {
                    aproc[0].Kill();
                }
            }
            catch { }

        }

        /// <summary>
        /// Methode setzt die Ansicht nach der Überprüfung auf ein Update
        /// </summary>
        /// <param name="updateAvailable">gibt an ob ein Update verfügbar ist</param>
        private void setUIAfterVersionCheck(bool updateAvailable)
        {
            this.totalBytesTextBox.Text = String.Empty;
            this.bytesDownloadedTextBox.Text = String.Empty;

            if (updateAvailable)
            {
                // Red text (192,0,0) marks a pending update.
                txtUpdateInfo.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0);
                string updateText = "Es liegt ein Update zum Download bereit.";

                //Nur wenn entweder der Forms Mode eingestellt ist oder die Applikation mit Adminstrativen
                //Rechten ausgeführt wird, wird der "Install and Download" button angezeigt
                if (UserCheck.isUpdateBerechtigt())
                {
                    updateText += "\nBitte laden Sie das Update herunter und installieren Sie dieses, "
                                + "damit sichergestellt ist, dass Sie korrekt und rechtssicher entsprechend dem "
                                + "aktuellen Gesetzesstand beraten.";
                    btnDownload.Visible = true;
                }
                else
                {
                    updateText += " Bitte lassen Sie den Download und die Installation des Updates von einem "
                                + "Benutzer mit administrativen Rechten durchführen. Ihre Benutzerrechte sind hierfür nicht ausreichend.";
                    btnDownload.Visible = false;
                }
                
                txtUpdateInfo.Text = updateText;
                btnDownload.Focus();
            }
			else
			{
                // When no update is available, the version file's validity tells "already up to
                // date" apart from a failed check.
                if (versionUtil.isDownloadedVersionFileOK())
                {
                    txtUpdateInfo.Text = "Sie haben bereits die aktuellste Version installiert.";
                }
                else
                {
                    txtUpdateInfo.Text = "Bei der Überprüfung auf eine aktuellere Version ist ein Fehler aufgetreten.";
                }

                btnDownload.Visible = false;
                btnAbbrechen.Focus();
            }

            //Passe Größe des Forms an
            this.Size = new System.Drawing.Size(526, 277);
            // btnDownload has btnOk's location and size (6,211; 376x25), so hiding btnOk lets the
            // download button take its place.
            btnOk.Visible = false;
            btnAbbrechen.Enabled = true;
        }
	
        
        /// <summary>
        /// Button zum Prüfen auf ein Update für die Applikation
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
		private	void btnOk_Click(object sender, System.EventArgs e) 
		{
			//UI Einstellungen
			btnOk.Text = "Kontaktiere Server...";
			// Same UI lock as in the Load handler before a repeated check.
			btnOk.Enabled = false;
            btnAbbrechen.Enabled = false;

            checkForUpdate();
		}

        /// <summary>
        /// Button beendet den UpdateManager von der Applikation
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnAbbrechen_Click(object sender, System.EventArgs e) 
        {
            this.Close();
		}


        /// <summary>
        ///  Button installiert das neue Update
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnDownload_Click(object sender, EventArgs e)
        {
            // Starts the blocking download and install sequence on the UI thread.
            this.downloadInstallUpdate();
        }

        /// <summary>
        /// Releases the designer components before the base form's own disposal.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion
        #region IUpdatemanager Members

        /// <summary>
        /// Explicit interface implementation that simply forwards to Form.ShowDialog, so callers
        /// using IUpdatemanager get a modal dialog.
        /// </summary>
        System.Windows.Forms.DialogResult IUpdatemanager.ShowDialog()
        {
            return this.ShowDialog();
        }

        

        /// <summary>
        /// Designer layout: btnDownload starts hidden, and outputGroupBox starts disabled and
        /// outside the 518x252 client area until the download enlarges the form.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.GroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtUpdateInfo = new Infragistics.Win.Misc.UltraLabel();
            this.txtDownloadVersion = new Infragistics.Win.Misc.UltraLabel();
            this.txtLokaleVersion = new Infragistics.Win.Misc.UltraLabel();
            this.Label1 = new Infragistics.Win.Misc.UltraLabel();
            this.Label2 = new Infragistics.Win.Misc.UltraLabel();
            this.outputGroupBox = new Infragistics.Win.Misc.UltraGroupBox();
            this.totalBytesTextBox = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.bytesDownloadedTextBox = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.bytesDownloadedLbl = new Infragistics.Win.Misc.UltraLabel();
            this.downloadProgressLbl = new Infragistics.Win.Misc.UltraLabel();
            this.progressBar = new System.Windows.Forms.ProgressBar();
            this.totalBytesLbl = new Infragistics.Win.Misc.UltraLabel();
            this.btnDownload = new Infragistics.Win.Misc.UltraButton();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GroupBox1)).BeginInit();
            this.GroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.outputGroupBox)).BeginInit();
            this.outputGroupBox.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.totalBytesTextBox)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bytesDownloadedTextBox)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            // 
            // pnlHeader.ClientArea
            // 
            this.pnlHeader.Size = new System.Drawing.Size(518, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(88, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Update Manager";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnAbbrechen.Location = new System.Drawing.Point(398, 211);
            this.btnAbbrechen.Size = new System.Drawing.Size(112, 25);
            this.btnAbbrechen.TabIndex = 11;
            this.btnAbbrechen.Text = "Beenden";
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnOk.Location = new System.Drawing.Point(6, 211);
            this.btnOk.Size = new System.Drawing.Size(376, 25);
            this.btnOk.TabIndex = 10;
            this.btnOk.Text = "Prüfen auf Update";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.txtUpdateInfo);
            this.GroupBox1.Controls.Add(this.txtDownloadVersion);
            this.GroupBox1.Controls.Add(this.txtLokaleVersion);
            this.GroupBox1.Controls.Add(this.Label1);
            this.GroupBox1.Controls.Add(this.Label2);
            this.GroupBox1.Location = new System.Drawing.Point(8, 43);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(504, 162);
            this.GroupBox1.TabIndex = 262;
            this.GroupBox1.Text = "Versionsinformationen";
            // 
            // txtUpdateInfo
            // 
            this.txtUpdateInfo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.txtUpdateInfo.ForeColor = System.Drawing.Color.Black;
            this.txtUpdateInfo.Location = new System.Drawing.Point(248, 12);
            this.txtUpdateInfo.Name = "txtUpdateInfo";
            this.txtUpdateInfo.Size = new System.Drawing.Size(248, 145);
            this.txtUpdateInfo.TabIndex = 4;
            this.txtUpdateInfo.Tag = "labelTop";
            // 
            // txtDownloadVersion
            // 
            this.txtDownloadVersion.Location = new System.Drawing.Point(167, 48);
            this.txtDownloadVersion.Name = "txtDownloadVersion";
            this.txtDownloadVersion.Size = new System.Drawing.Size(82, 16);
            this.txtDownloadVersion.TabIndex = 3;
            // 
            // txtLokaleVersion
            // 
            this.txtLokaleVersion.Location = new System.Drawing.Point(167, 24);
            this.txtLokaleVersion.Name = "txtLokaleVersion";
            this.txtLokaleVersion.Size = new System.Drawing.Size(82, 16);
            this.txtLokaleVersion.TabIndex = 2;
            // 
            // Label1
            // 
            this.Label1.Location = new System.Drawing.Point(16, 24);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(158, 16);
            this.Label1.TabIndex = 0;
            this.Label1.Text = "Version installiert:";
            // 
            // Label2
            // 
            this.Label2.Location = new System.Drawing.Point(16, 48);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(158, 16);
            this.Label2.TabIndex = 1;
            this.Label2.Text = "Version zum Download:";
            // 
            // outputGroupBox
            // 
            this.outputGroupBox.Controls.Add(this.totalBytesTextBox);
            this.outputGroupBox.Controls.Add(this.bytesDownloadedTextBox);
            this.outputGroupBox.Controls.Add(this.bytesDownloadedLbl);
            this.outputGroupBox.Controls.Add(this.downloadProgressLbl);
            this.outputGroupBox.Controls.Add(this.progressBar);
            this.outputGroupBox.Controls.Add(this.totalBytesLbl);
            this.outputGroupBox.Enabled = false;
            this.outputGroupBox.Location = new System.Drawing.Point(8, 253);
            this.outputGroupBox.Name = "outputGroupBox";
            this.outputGroupBox.Size = new System.Drawing.Size(504, 120);
            this.outputGroupBox.TabIndex = 263;
            this.outputGroupBox.Text = "Informationen zum Download";
            // 
            // totalBytesTextBox
            // 
            this.totalBytesTextBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.totalBytesTextBox.Location = new System.Drawing.Point(120, 56);
            this.totalBytesTextBox.Name = "totalBytesTextBox";
            this.totalBytesTextBox.ReadOnly = true;
            this.totalBytesTextBox.Size = new System.Drawing.Size(104, 17);
            this.totalBytesTextBox.TabIndex = 4;
            // 
            // bytesDownloadedTextBox
            // 
            this.bytesDownloadedTextBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.bytesDownloadedTextBox.Location = new System.Drawing.Point(120, 24);
            this.bytesDownloadedTextBox.Name = "bytesDownloadedTextBox";
            this.bytesDownloadedTextBox.ReadOnly = true;
            this.bytesDownloadedTextBox.Size = new System.Drawing.Size(104, 17);
            this.bytesDownloadedTextBox.TabIndex = 3;
            // 
            // bytesDownloadedLbl
            // 
            this.bytesDownloadedLbl.Location = new System.Drawing.Point(16, 24);
            this.bytesDownloadedLbl.Name = "bytesDownloadedLbl";
            this.bytesDownloadedLbl.Size = new System.Drawing.Size(100, 23);
            this.bytesDownloadedLbl.TabIndex = 2;
            this.bytesDownloadedLbl.Text = "kBytes geladen:";
            // 
            // downloadProgressLbl
            // 
            this.downloadProgressLbl.Location = new System.Drawing.Point(16, 88);
            this.downloadProgressLbl.Name = "downloadProgressLbl";
            this.downloadProgressLbl.Size = new System.Drawing.Size(104, 23);
            this.downloadProgressLbl.TabIndex = 1;
            this.downloadProgressLbl.Text = "Download";
            // 
            // progressBar
            // 
            this.progressBar.Location = new System.Drawing.Point(120, 88);
            this.progressBar.Name = "progressBar";
            this.progressBar.Size = new System.Drawing.Size(368, 16);
            this.progressBar.TabIndex = 0;
            // 
            // totalBytesLbl
            // 
            this.totalBytesLbl.Location = new System.Drawing.Point(16, 56);
            this.totalBytesLbl.Name = "totalBytesLbl";
            this.totalBytesLbl.Size = new System.Drawing.Size(100, 23);
            this.totalBytesLbl.TabIndex = 2;
            this.totalBytesLbl.Text = "kBytes gesamt:";
            // 
            // btnDownload
            // 
            appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnDownload.Appearance = appearance1;
            this.btnDownload.BackColorInternal = System.Drawing.Color.White;
            this.btnDownload.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnDownload.ForeColor = System.Drawing.Color.Black;
            this.btnDownload.Location = new System.Drawing.Point(6, 211);
            this.btnDownload.Name = "btnDownload";
            this.btnDownload.Size = new System.Drawing.Size(376, 25);
            this.btnDownload.TabIndex = 264;
            this.btnDownload.Tag = "buttonDefault";
            this.btnDownload.Text = "Update herunterladen und installieren";
            this.btnDownload.Visible = false;
            this.btnDownload.Click += new System.EventHandler(this.btnDownload_Click);
            // 
            // Updatemanager
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(518, 252);
            this.Controls.Add(this.btnDownload);
            this.Controls.Add(this.outputGroupBox);
            this.Controls.Add(this.GroupBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Name = "Updatemanager";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Update Manager";
            this.Titel = "Update Manager";
            this.Load += new System.EventHandler(this.Updatemanager_Load);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.GroupBox1, 0);
            this.Controls.SetChildIndex(this.outputGroupBox, 0);
            this.Controls.SetChildIndex(this.btnDownload, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GroupBox1)).EndInit();
            this.GroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.outputGroupBox)).EndInit();
            this.outputGroupBox.ResumeLayout(false);
            this.outputGroupBox.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.totalBytesTextBox)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bytesDownloadedTextBox)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
