/*
 * A dialog that lists form files from four shared category folders and from a personal folder,
 * with a tab for each. The constructor reads the shared forms path from configuration and hands
 * each category folder to its overview control with SetData(path, false), but only if the folder
 * exists and has entries; otherwise it hides that tab. The personal folder under the config path
 * is loaded with SetData(path, true) and its tab is never hidden. Files added by the insert button
 * or by drag and drop pass through copyFileInEigeneFormulare, and the personal overview is then
 * reloaded from disk.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Util;

using EvraRia.IO;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls;

using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;

using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;



namespace Common_UI.ApplicationFrames
{
    public class Formulare : UIDetailmasken
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(Formulare));


        /// <summary>
        /// Assigned only in the constructor, after the application-context check; the copy helper
        /// and both reload calls all use it as their target folder.
        /// </summary>
        private string pathEigeneFormulare;

        private IContainer components;
        private UeberblickFormulare ueberblickFormulareBeratungen;
        private UltraTabControl uTabCtrlFormulare;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private UltraTabPageControl uTabPageBeratungen;
        private UltraTabPageControl uTabPageProtokolle;
        private UltraTabPageControl uTabPageProduktinformationen;
        private UltraTabPageControl uTabPageFachlicheInfos;
        private UeberblickFormulare ueberblickFormulareProtokolle;
        private UeberblickFormulare ueberblickFormulareProduktinformationen;
        private UeberblickFormulare ueberblickFormulareFachlicheInfos;
        private UltraTabPageControl ultraTabPageControl1;
        public UltraButton btnEinfuegen;
        public UltraButton btnLoeschen;
        private UeberblickFormulare ueberblickFormulareEigeneFormulare;

        public Formulare()
        {
            InitializeComponent();

            setVisualStyle();

            // With no application context the constructor stops after layout: no folder is read,
            // all five tabs stay visible and empty, and pathEigeneFormulare stays null.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            string pathFormulare = ConfigManager.getInstance().getApplicationSettings().getCommonPathFormulare();

            // Plain concatenation rather than Path.Combine, so the configured value must end in a
            // separator; for example "C:\F\" gives "C:\F\Beratungen", while "C:\F" would give
            // "C:\FBeratungen".
            string pathFormulareFolder = pathFormulare + "Beratungen";
            if (FileUtilJN.existsFolder(pathFormulareFolder))
            {
                DirectoryInfo dirInfoFormulareFolder = new DirectoryInfo(pathFormulareFolder);
                // GetFileSystemInfos returns files and subdirectories alike, so a folder holding
                // only a subfolder still counts as non-empty and gets loaded.
                FileSystemInfo[] metaFilesInFormulareFolder = dirInfoFormulareFolder.GetFileSystemInfos();
                if (metaFilesInFormulareFolder.Length > 0)
                {
                    ueberblickFormulareBeratungen.SetData(pathFormulareFolder, false);
                }
                else
                {
                    // Tabs are looked up by the Key strings assigned in InitializeComponent, so
                    // those keys and these lookups must be changed together.
                    this.uTabCtrlFormulare.Tabs["uTabBeratungen"].Visible = false;
                }
            }
            else
            {
                this.uTabCtrlFormulare.Tabs["uTabBeratungen"].Visible = false;
            }

            pathFormulareFolder = pathFormulare + "Protokolle";
            if (FileUtilJN.existsFolder(pathFormulareFolder))
            {
                DirectoryInfo dirInfoFormulareFolder = new DirectoryInfo(pathFormulareFolder);
                FileSystemInfo[] metaFilesInFormulareFolder = dirInfoFormulareFolder.GetFileSystemInfos();
                if (metaFilesInFormulareFolder.Length > 0)
                {
                    ueberblickFormulareProtokolle.SetData(pathFormulareFolder, false);
                }
                else
                {
                    this.uTabCtrlFormulare.Tabs["uTabProtokolle"].Visible = false;
                }
            }
            else
            {
                this.uTabCtrlFormulare.Tabs["uTabProtokolle"].Visible = false;
            }


            pathFormulareFolder = pathFormulare + "Produktinformationen";
            if (FileUtilJN.existsFolder(pathFormulareFolder))
            {
                DirectoryInfo dirInfoFormulareFolder = new DirectoryInfo(pathFormulareFolder);
                FileSystemInfo[] metaFilesInFormulareFolder = dirInfoFormulareFolder.GetFileSystemInfos();
                if (metaFilesInFormulareFolder.Length > 0)
                {
                    ueberblickFormulareProduktinformationen.SetData(pathFormulareFolder, false);
                }
                else
                {
                    this.uTabCtrlFormulare.Tabs["uTabProduktinformationen"].Visible = false;
                }
            }
            else
            {
                this.uTabCtrlFormulare.Tabs["uTabProduktinformationen"].Visible = false;
            }

            pathFormulareFolder = pathFormulare + "Fachinformationen";
            if (FileUtilJN.existsFolder(pathFormulareFolder))
            {
                DirectoryInfo dirInfoFormulareFolder = new DirectoryInfo(pathFormulareFolder);
                FileSystemInfo[] metaFilesInFormulareFolder = dirInfoFormulareFolder.GetFileSystemInfos();
                if (metaFilesInFormulareFolder.Length > 0)
                {
                    ueberblickFormulareFachlicheInfos.SetData(pathFormulareFolder, false);
                }
                else
                {
                    this.uTabCtrlFormulare.Tabs["uTabFachlicheInfos"].Visible = false;
                }
            }
            else
            {
                this.uTabCtrlFormulare.Tabs["uTabFachlicheInfos"].Visible = false;
            }

            // Unlike the category folders, this path is built with Path.Combine and sits under the
            // config path, not under the forms path.
            pathEigeneFormulare =
                Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig(),
                             "eigeneFormulare");
            if (FileUtilJN.existsFolder(pathEigeneFormulare))
            {
                DirectoryInfo dirInfoEigeneBeratungen = new DirectoryInfo(pathEigeneFormulare);
                FileSystemInfo[] metaFilesInEigenenFormulaeren = dirInfoEigeneBeratungen.GetFileSystemInfos();
                // A missing or empty personal folder is simply not loaded, and its tab stays
                // visible, so the user can still add files to it.
                if (metaFilesInEigenenFormulaeren.Length > 0)
                {
                    // The only SetData call with true; all four category loads pass false.
                    ueberblickFormulareEigeneFormulare.SetData(pathEigeneFormulare, true);
                }
            }

            btnEinfuegen.Appearance.Image = ResourceHelper.getResourceImage("Einfuegen.png");
            btnLoeschen.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
        }

        /// <summary>
        /// This button is hidden in the designer, so normally only btnOk closes the dialog.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void btnEinfuegen_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog = new OpenFileDialog();
            openFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
            // The filter only narrows what the picker shows; copyFileInEigeneFormulare checks each
            // extension again against its own list, so the two must be kept in step.
            openFileDialog.Filter =
                "Document(*.doc,*.docx,*.odt)|*.doc;*.docx;*.odt|" +
                "Excel(*.xls,*.xlsx,*.ods)|*.xls;*.xlsx;*.ods|" +
                "Powerpoint(*.ppt,*.pptx,*.odp)|*.ppt;*.pptx;*.odp|" +
                "PDF(*.pdf)|*.pdf|" +
                "Text(*.txt)|*.txt|" +
                "Image(*.png,*.bmp,*.tif,*.tiff,*.jpg,*.gif)|*.png;*.bmp;*.tif;*.tiff;*.jpg;*.gif";
            openFileDialog.Multiselect = true;

            if (openFileDialog.ShowDialog() != DialogResult.OK)
            {
                return;
            }

            // A failure while copying is logged with its message only, and the reload below still
            // runs, so any files copied before the failure appear in the list.
            try
            {
                string[] pathsFiles = openFileDialog.FileNames;
                copyFileInEigeneFormulare(pathsFiles);
            }
            catch (Exception ex)
            {
                LOG.error(ex.Message);
            }
            ueberblickFormulareEigeneFormulare.SetData(pathEigeneFormulare, true);
        }

        private void btnLoeschen_Click(object sender, EventArgs e)
        {
            // Deletion is left entirely to the overview control; this form does not reload the
            // list afterwards.
            ueberblickFormulareEigeneFormulare.loescheDateien();
        }

        private void ueberblickFormulareEigeneFormulare_DragDrop(object sender, DragEventArgs e)
        {
            // The cast relies on DragEnter allowing a drop only when file-drop data is present.
            // Unlike the button path, copy errors here are not caught.
            string[] pathsFiles = (String[]) e.Data.GetData(DataFormats.FileDrop, false);
            copyFileInEigeneFormulare(pathsFiles);
            ueberblickFormulareEigeneFormulare.SetData(pathEigeneFormulare, true);
        }

        private void ueberblickFormulareEigeneFormulare_DragEnter(object sender, DragEventArgs e)
        {
            // Only file drops get the Copy effect; any other data is refused, so DragDrop is not
            // raised for it.
            if (e.Data.GetDataPresent(DataFormats.FileDrop))
            {
                e.Effect = DragDropEffects.Copy;
            }
            else
            {
                e.Effect = DragDropEffects.None;
            }
        }

        /// <summary>
        /// Copies each given file into the personal folder, creating that folder first if it does
        /// not exist. Files whose extension is not in the list are skipped without notice.
        /// </summary>
        private void copyFileInEigeneFormulare(string[] pathsFiles)
        {
            if (!Directory.Exists(pathEigeneFormulare))
            {
                Directory.CreateDirectory(pathEigeneFormulare);
            }

            List<string> endungenErlaubt = new List<string> {"doc", "docx", "odt",
                                                             "xls", "xlsx", "ods",
                                                             "ppt", "pptx", "odp",
                                                             "pdf", "txt",
                                                             "png", "bmp", "tif", "tiff", "jpg", "", "gif"};

            for (int i = 0; i < pathsFiles.Length; i++)
            {
                string pathFile = pathsFiles[i];
                FileInfo fileInfo = new FileInfo(pathFile);
                foreach (string endung in endungenErlaubt)
                {
                    // The comparison ignores case: "Report.PDF" has Extension ".PDF", which equals
                    // "." + "pdf".ToUpper(). The break after the copy means each file is copied at
                    // most once.
                    if (fileInfo.Extension.ToUpper().Equals("." + endung.ToUpper()))
                    {
                        // The target keeps only the file name, so two sources with the same name
                        // from different folders go to the same target file.
                        FileUtilJN.copyFile(pathFile, Path.Combine(pathEigeneFormulare, fileInfo.Name), true, true);
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Disposes the designer's component container before the base form releases its own
        /// resources.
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
        /// Designer-generated layout. Each tab's Key must match the strings the constructor uses to
        /// hide tabs, and each tab's TabPage ties it to the page holding its overview control. The
        /// four category pages are given the off-screen location the tab control uses for pages it
        /// is not showing.
        /// </summary>
        private void InitializeComponent()
        {
            UltraTab ultraTab1 = new UltraTab();
            UltraTab ultraTab2 = new UltraTab();
            UltraTab ultraTab3 = new UltraTab();
            UltraTab ultraTab4 = new UltraTab();
            UltraTab ultraTab5 = new UltraTab();
            this.uTabPageBeratungen = new UltraTabPageControl();
            this.ueberblickFormulareBeratungen = new UeberblickFormulare();
            this.uTabPageProtokolle = new UltraTabPageControl();
            this.ueberblickFormulareProtokolle = new UeberblickFormulare();
            this.uTabPageProduktinformationen = new UltraTabPageControl();
            this.ueberblickFormulareProduktinformationen = new UeberblickFormulare();
            this.uTabPageFachlicheInfos = new UltraTabPageControl();
            this.ueberblickFormulareFachlicheInfos = new UeberblickFormulare();
            this.ultraTabPageControl1 = new UltraTabPageControl();
            this.btnEinfuegen = new UltraButton();
            this.btnLoeschen = new UltraButton();
            this.ueberblickFormulareEigeneFormulare = new UeberblickFormulare();
            this.uTabCtrlFormulare = new UltraTabControl();
            this.ultraTabSharedControlsPage1 = new UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.uTabPageBeratungen.SuspendLayout();
            this.uTabPageProtokolle.SuspendLayout();
            this.uTabPageProduktinformationen.SuspendLayout();
            this.uTabPageFachlicheInfos.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            ((ISupportInitialize)(this.uTabCtrlFormulare)).BeginInit();
            this.uTabCtrlFormulare.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new Size(742, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new Size(53, 13);
            this.lblTitel.Text = "Formulare";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new Point(475, 484);
            this.btnAbbrechen.Text = "Schließen";
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new Point(329, 480);
            this.btnOk.Size = new Size(109, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // uTabPageBeratungen
            // 
            this.uTabPageBeratungen.Controls.Add(this.ueberblickFormulareBeratungen);
            this.uTabPageBeratungen.Location = new Point(-10000, -10000);
            this.uTabPageBeratungen.Name = "uTabPageBeratungen";
            this.uTabPageBeratungen.Size = new Size(731, 410);
            // 
            // ueberblickFormulareBeratungen
            // 
            this.ueberblickFormulareBeratungen.AllowDrop = true;
            this.ueberblickFormulareBeratungen.Dock = DockStyle.Fill;
            this.ueberblickFormulareBeratungen.Location = new Point(0, 0);
            this.ueberblickFormulareBeratungen.Name = "ueberblickFormulareBeratungen";
            this.ueberblickFormulareBeratungen.Size = new Size(731, 410);
            this.ueberblickFormulareBeratungen.TabIndex = 6;
            // 
            // uTabPageProtokolle
            // 
            this.uTabPageProtokolle.Controls.Add(this.ueberblickFormulareProtokolle);
            this.uTabPageProtokolle.Location = new Point(-10000, -10000);
            this.uTabPageProtokolle.Name = "uTabPageProtokolle";
            this.uTabPageProtokolle.Size = new Size(731, 410);
            // 
            // ueberblickFormulareProtokolle
            // 
            this.ueberblickFormulareProtokolle.Dock = DockStyle.Fill;
            this.ueberblickFormulareProtokolle.Location = new Point(0, 0);
            this.ueberblickFormulareProtokolle.Name = "ueberblickFormulareProtokolle";
            this.ueberblickFormulareProtokolle.Size = new Size(731, 410);
            this.ueberblickFormulareProtokolle.TabIndex = 0;
            // 
            // uTabPageProduktinformationen
            // 
            this.uTabPageProduktinformationen.Controls.Add(this.ueberblickFormulareProduktinformationen);
            this.uTabPageProduktinformationen.Location = new Point(-10000, -10000);
            this.uTabPageProduktinformationen.Name = "uTabPageProduktinformationen";
            this.uTabPageProduktinformationen.Size = new Size(731, 410);
            // 
            // ueberblickFormulareProduktinformationen
            // 
            this.ueberblickFormulareProduktinformationen.Dock = DockStyle.Fill;
            this.ueberblickFormulareProduktinformationen.Location = new Point(0, 0);
            this.ueberblickFormulareProduktinformationen.Name = "ueberblickFormulareProduktinformationen";
            this.ueberblickFormulareProduktinformationen.Size = new Size(731, 410);
            this.ueberblickFormulareProduktinformationen.TabIndex = 0;
            // 
            // uTabPageFachlicheInfos
            // 
            this.uTabPageFachlicheInfos.Controls.Add(this.ueberblickFormulareFachlicheInfos);
            this.uTabPageFachlicheInfos.Location = new Point(-10000, -10000);
            this.uTabPageFachlicheInfos.Name = "uTabPageFachlicheInfos";
            this.uTabPageFachlicheInfos.Size = new Size(731, 410);
            // 
            // ueberblickFormulareFachlicheInfos
            // 
            this.ueberblickFormulareFachlicheInfos.Dock = DockStyle.Fill;
            this.ueberblickFormulareFachlicheInfos.Location = new Point(0, 0);
            this.ueberblickFormulareFachlicheInfos.Name = "ueberblickFormulareFachlicheInfos";
            this.ueberblickFormulareFachlicheInfos.Size = new Size(731, 410);
            this.ueberblickFormulareFachlicheInfos.TabIndex = 0;
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.btnEinfuegen);
            this.ultraTabPageControl1.Controls.Add(this.btnLoeschen);
            this.ultraTabPageControl1.Controls.Add(this.ueberblickFormulareEigeneFormulare);
            this.ultraTabPageControl1.Location = new Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new Size(731, 410);
            // 
            // btnEinfuegen
            // 
            this.btnEinfuegen.BackColor = SystemColors.Window;
            this.btnEinfuegen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnEinfuegen.ButtonStyle = UIElementButtonStyle.Flat;
            this.btnEinfuegen.ForeColor = Color.MidnightBlue;
            this.btnEinfuegen.Location = new Point(490, 382);
            this.btnEinfuegen.Name = "btnEinfuegen";
            this.btnEinfuegen.Size = new Size(115, 25);
            this.btnEinfuegen.TabIndex = 6;
            this.btnEinfuegen.Tag = "buttonDefault";
            this.btnEinfuegen.Text = "Einfügen";
            this.btnEinfuegen.Click += new EventHandler(this.btnEinfuegen_Click);
            // 
            // btnLoeschen
            // 
            this.btnLoeschen.BackColor = SystemColors.Window;
            this.btnLoeschen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnLoeschen.ButtonStyle = UIElementButtonStyle.Flat;
            this.btnLoeschen.ForeColor = Color.MidnightBlue;
            this.btnLoeschen.Location = new Point(611, 382);
            this.btnLoeschen.Name = "btnLoeschen";
            this.btnLoeschen.Size = new Size(115, 25);
            this.btnLoeschen.TabIndex = 7;
            this.btnLoeschen.Tag = "buttonDefault";
            this.btnLoeschen.Text = "Entfernen";
            this.btnLoeschen.Click += new EventHandler(this.btnLoeschen_Click);
            // 
            // ueberblickFormulareEigeneFormulare
            // 
            this.ueberblickFormulareEigeneFormulare.AllowDrop = true;
            this.ueberblickFormulareEigeneFormulare.Location = new Point(0, 0);
            this.ueberblickFormulareEigeneFormulare.Name = "ueberblickFormulareEigeneFormulare";
            this.ueberblickFormulareEigeneFormulare.Size = new Size(731, 376);
            this.ueberblickFormulareEigeneFormulare.TabIndex = 1;
            this.ueberblickFormulareEigeneFormulare.DragDrop += new DragEventHandler(this.ueberblickFormulareEigeneFormulare_DragDrop);
            this.ueberblickFormulareEigeneFormulare.DragEnter += new DragEventHandler(this.ueberblickFormulareEigeneFormulare_DragEnter);
            // 
            // uTabCtrlFormulare
            // 
            this.uTabCtrlFormulare.Controls.Add(this.ultraTabSharedControlsPage1);
            this.uTabCtrlFormulare.Controls.Add(this.uTabPageBeratungen);
            this.uTabCtrlFormulare.Controls.Add(this.uTabPageProtokolle);
            this.uTabCtrlFormulare.Controls.Add(this.uTabPageProduktinformationen);
            this.uTabCtrlFormulare.Controls.Add(this.uTabPageFachlicheInfos);
            this.uTabCtrlFormulare.Controls.Add(this.ultraTabPageControl1);
            this.uTabCtrlFormulare.Location = new Point(3, 38);
            this.uTabCtrlFormulare.Name = "uTabCtrlFormulare";
            this.uTabCtrlFormulare.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.uTabCtrlFormulare.Size = new Size(735, 436);
            this.uTabCtrlFormulare.TabIndex = 32;
            ultraTab1.Key = "uTabBeratungen";
            ultraTab1.TabPage = this.uTabPageBeratungen;
            ultraTab1.Text = "für Beratungen";
            ultraTab2.Key = "uTabProtokolle";
            ultraTab2.TabPage = this.uTabPageProtokolle;
            ultraTab2.Text = "für Protokolle";
            ultraTab3.Key = "uTabProduktinformationen";
            ultraTab3.TabPage = this.uTabPageProduktinformationen;
            ultraTab3.Text = "Produktinformationen";
            ultraTab4.Key = "uTabFachlicheInfos";
            ultraTab4.TabPage = this.uTabPageFachlicheInfos;
            ultraTab4.Text = "fachliche Infos";
            ultraTab5.Key = "uTabEigeneFormulare";
            ultraTab5.TabPage = this.ultraTabPageControl1;
            ultraTab5.Text = "Eigene Formulare";
            this.uTabCtrlFormulare.Tabs.AddRange(new UltraTab[] {
                ultraTab1,
                ultraTab2,
                ultraTab3,
                ultraTab4,
                ultraTab5});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new Size(731, 410);
            // 
            // Formulare
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(742, 511);
            this.Controls.Add(this.uTabCtrlFormulare);
            this.Name = "Formulare";
            this.Titel = "Formulare";
            this.Controls.SetChildIndex(this.uTabCtrlFormulare, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.uTabPageBeratungen.ResumeLayout(false);
            this.uTabPageProtokolle.ResumeLayout(false);
            this.uTabPageProduktinformationen.ResumeLayout(false);
            this.uTabPageFachlicheInfos.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            ((ISupportInitialize)(this.uTabCtrlFormulare)).EndInit();
            this.uTabCtrlFormulare.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
