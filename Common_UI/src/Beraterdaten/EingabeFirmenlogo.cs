/*
 * Lets the user pick a JPG or GIF logo, copies its bytes into the advisor data folder under a
 * fixed name, and shows it in a picture box. The insert button opens the file dialog, which frees
 * the displayed image; copyFirmenlogo then removes both possible target files and writes the new
 * one, and showFirmenlogo loads it. mFilePathFirmenlogo is the shared state: copyFirmenlogo and
 * the property setter fill it, showFirmenlogo and updateFirmenlogo read it, and the remove button
 * empties it.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.Util;
using EvraRia.IO;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Beraterdaten
{
    public class EingabeFirmenlogo : UIBasisControl
    {
        private static readonly ILog LOG = LogManager.getLogger(typeof(EingabeFirmenlogo));
        /// <summary>
        /// Folder prefix that is joined directly with the file name, so it must end with a
        /// separator; it stays null when no application context exists at construction.
        /// </summary>
        private readonly string mPathBeraterdaten;
        /// <summary>
        /// Full path of the stored logo; empty until a logo is copied or the property is set, and
        /// emptied again by the remove button.
        /// </summary>
        private string mFilePathFirmenlogo = string.Empty;

        private IContainer components;
        public UltraButton btnEinfuegen;
        public UltraButton btnLoeschen;
        protected UltraPictureBox pcbFirmenlogo;
        public UltraGroupBox grpFirmenlogo;

        public EingabeFirmenlogo()
        {
            InitializeComponent();

            // Without an application context, no configuration is read, so the path stays null and
            // the buttons keep their designer images and enabled states.
            if (AppContextProvider.getApplicationContext() != null)
            {
                mPathBeraterdaten = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getCommonPathBerater();

                btnEinfuegen.Appearance.Image = ResourceHelper.getResourceImage("Einfuegen.png");
                btnLoeschen.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
                // Whether each button can be used comes from the UI settings, not from whether a
                // logo exists.
                btnEinfuegen.Enabled = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterFirmenlogoBtnEinfuegen();
                btnLoeschen.Enabled = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterFirmenlogoBtnLoeschen();
            }

            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Gets or sets the file path firmenlogo.
        /// </summary>
        /// <value>The file path firmenlogo.</value>
        public string FilePathFirmenlogo
        {
            get { return mFilePathFirmenlogo; }
            // Only stores the path; the picture is loaded from it on Load or after an insert, so a
            // value set later is not shown until one of those happens.
            set { mFilePathFirmenlogo = value; }
        }

        /// <summary>
        /// File Open().
        /// </summary>
        private void fileOpen()
        {
            var openFileDialog = new OpenFileDialog();
            openFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
            openFileDialog.Filter = "JPG-Dateien (*.jpg)|*.jpg|GIF-Dateien (*.gif)|*.gif";

            // Cancelling leaves the displayed image and the stored files untouched; the click
            // handler then loads the current path again.
            if (openFileDialog.ShowDialog() != DialogResult.OK)
            {
                return;
            }

            // Image.FromFile keeps its file open while the image lives, so the shown logo must be
            // released before deleteFirmenlogo removes or replaces that file.
            freeImageBox();

            copyFirmenlogo(openFileDialog.FileName);
        }

        /// <summary>
        /// Einfügen des Firmenlogos.
        /// </summary>
        /// <param name="filenameSource">The filename source.</param>
        public void copyFirmenlogo(string filenameSource)
        {
            try
            {
                // The source is read completely before anything is deleted, so that a failed read
                // leaves the existing logo in place.
                var logoBytes = File.ReadAllBytes(filenameSource);

                // Both fixed names are removed, so a JPG does not remain beside a newly written
                // GIF or the other way round; afterwards at most one logo file exists.
                deleteFirmenlogo();

                // The target name follows the extension alone: "Logo.JPG" becomes firmenlogo.jpg,
                // and "logo.gif" or any other extension becomes firmenlogo.gif.
                if (isJPGFile(filenameSource))
                {
                    mFilePathFirmenlogo = mPathBeraterdaten + "firmenlogo.jpg";
                }
                else
                {
                    mFilePathFirmenlogo = mPathBeraterdaten + "firmenlogo.gif";
                }

                // An existing read-only target would make the overwriting write fail, so the
                // attribute is cleared both before and after.
                removeReadOnlyAttribute(mFilePathFirmenlogo);

                File.WriteAllBytes(mFilePathFirmenlogo, logoBytes);

                removeReadOnlyAttribute(mFilePathFirmenlogo);
            }
            catch (Exception ex)
            {
                // Every exception from reading, deleting or writing ends here with the same notice
                // and a log entry; nothing is rethrown to the caller.
                var ctb = new CustomMessageBox("Die Datei kann nicht erstellt werden, da sie gerade verwendet wird.", "Hinweis");
                ctb.ShowDialog();
                LOG.error(ex.Message);
            }
        }

        /// <summary>
        /// Removes the read only attribute.
        /// </summary>
        /// <param name="pathFile">The path file.</param>
        private void removeReadOnlyAttribute(string pathFile)
        {
            try
            {
                // File.GetAttributes throws for a file that does not exist; that case is only
                // logged, so the first call before writing does not stop copyFirmenlogo.
                var fileAttributes = File.GetAttributes(pathFile);
                // Clears only the ReadOnly bit and keeps the others; for example, ReadOnly|Archive
                // becomes Archive.
                fileAttributes = fileAttributes & ~FileAttributes.ReadOnly;
                File.SetAttributes(pathFile, fileAttributes);
            }
            catch (Exception ex)
            {
                LOG.error(ex.Message);
            }
        }

        /// <summary>
        /// Entfernt das Firmenlogo aus der ImageBox.
        /// </summary>
        private void removeFirmenlogoFromImageBox()
        {
            // Only the display and the path are cleared; the files on disk are left as they are.
            freeImageBox();
            mFilePathFirmenlogo = string.Empty;
        }

        /// <summary>
        /// Löschen des Firmenlogos aus dem Beraterumfeld.
        /// </summary>
        public void deleteFirmenlogo()
        {
            // Removes both fixed names regardless of mFilePathFirmenlogo and leaves that field
            // unchanged.
            FileUtilJN.deleteFile(mPathBeraterdaten + "firmenlogo.jpg");
            FileUtilJN.deleteFile(mPathBeraterdaten + "firmenlogo.gif");
        }

        /// <summary>
        /// Aktualisiert die ImageBox.
        /// </summary>
        /// <remarks>
        /// Gibt zunächst den Speicher der ImageBox frei.
        /// </remarks>
        public void updateFirmenlogo()
        {
            freeImageBox();

            // If the recorded path does not name an existing file, both fixed logo names are
            // removed as well; the image is not loaded again here.
            if (!FileUtilJN.existsFile(mFilePathFirmenlogo))
            {
                deleteFirmenlogo();
            }
        }

        /// <summary>
        /// Zeigt das Firmenlogo an.
        /// </summary>
        private void showFirmenlogo()
        {
            // A missing file, or an empty path, leaves the picture box as it is.
            if (File.Exists(mFilePathFirmenlogo))
            {
                pcbFirmenlogo.Image = Image.FromFile(mFilePathFirmenlogo);
            }
        }

        /// <summary>
        /// Zum Freigeben des Speichers der ImageBox.
        /// </summary>
        /// <remarks>
        /// Es wird auch nach dem Löschen des Firmenlogos benötigt.
        /// </remarks>
        private void freeImageBox()
        {
            if (pcbFirmenlogo.Image != null)
            {
                var image = pcbFirmenlogo.Image as Image;
                // The box is cleared before the old image is disposed, so the control never holds
                // a disposed image.
                pcbFirmenlogo.Image = null;
                if (image != null)
                {
                    image.Dispose();
                }
            }
        }

        /// <summary>
        /// Ist dies eine JPG Datei
        /// </summary>
        /// <param name="filename">The filename.</param>
        /// <returns>
        ///   <c>true</c> if JPG file; otherwise, <c>false</c>.
        /// </returns>
        private bool isJPGFile(string filename)
        {
            // The comparison ignores case, so "logo.Jpg" counts as JPG; every other extension,
            // including ".jpeg", does not.
            if (FileUtilJN.extractFileNameExtension(filename).ToUpper() == ".JPG")
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Handles the Click event of the btnEinfuegen control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        private void btnEinfuegen_Click(object sender, EventArgs e)
        {
            fileOpen();
            // Loads from mFilePathFirmenlogo, which holds the new file after a successful copy and
            // the previous path after a cancel or a failed read.
            showFirmenlogo();
        }

        /// <summary>
        /// Handles the Click event of the btnLoeschen control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        private void btnLoeschen_Click(object sender, EventArgs e)
        {
            removeFirmenlogoFromImageBox();
        }

        private void EingabeFirmenlogo_Load(object sender, EventArgs e)
        {
            showFirmenlogo();

            // The insert button receives the initial focus.
            this.ActiveControl = btnEinfuegen;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            var appearanceEinfuegen = new Infragistics.Win.Appearance();
            var appearanceLoeschen = new Infragistics.Win.Appearance();
            var appearanceFirmenlogo = new Infragistics.Win.Appearance();
            this.grpFirmenlogo = new UltraGroupBox();
            this.btnEinfuegen = new UltraButton();
            this.btnLoeschen = new UltraButton();
            this.pcbFirmenlogo = new UltraPictureBox();
            ((ISupportInitialize)this.grpFirmenlogo).BeginInit();
            this.grpFirmenlogo.SuspendLayout();
            this.SuspendLayout();

            // grpFirmenlogo
            this.grpFirmenlogo.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.grpFirmenlogo.Controls.Add(this.btnEinfuegen);
            this.grpFirmenlogo.Controls.Add(this.btnLoeschen);
            this.grpFirmenlogo.Controls.Add(this.pcbFirmenlogo);
            this.grpFirmenlogo.Location = new Point(3, 0);
            this.grpFirmenlogo.Name = "grpFirmenlogo";
            this.grpFirmenlogo.Size = new Size(603, 422);
            this.grpFirmenlogo.TabIndex = 1;
            this.grpFirmenlogo.Text = "Firmenlogo";

            // btnEinfuegen
            appearanceEinfuegen.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnEinfuegen.Appearance = appearanceEinfuegen;
            this.btnEinfuegen.BackColorInternal = SystemColors.Window;
            this.btnEinfuegen.ButtonStyle = UIElementButtonStyle.Button3D;
            this.btnEinfuegen.ForeColor = Color.MidnightBlue;
            this.btnEinfuegen.Location = new Point(15, 24);
            this.btnEinfuegen.Name = "btnEinfuegen";
            this.btnEinfuegen.Size = new Size(115, 25);
            this.btnEinfuegen.TabIndex = 2;
            this.btnEinfuegen.Tag = "buttonDefault";
            this.btnEinfuegen.Text = "Einfügen";
            this.btnEinfuegen.Click += new EventHandler(this.btnEinfuegen_Click);

            // btnLoeschen
            appearanceLoeschen.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnLoeschen.Appearance = appearanceLoeschen;
            this.btnLoeschen.BackColorInternal = SystemColors.Window;
            this.btnLoeschen.ButtonStyle = UIElementButtonStyle.Button3D;
            this.btnLoeschen.ForeColor = Color.MidnightBlue;
            this.btnLoeschen.Location = new Point(15, 57);
            this.btnLoeschen.Name = "btnLoeschen";
            this.btnLoeschen.Size = new Size(115, 25);
            this.btnLoeschen.TabIndex = 3;
            this.btnLoeschen.Tag = "buttonDefault";
            this.btnLoeschen.Text = "Entfernen";
            this.btnLoeschen.Click += new EventHandler(this.btnLoeschen_Click);

            // pcbFirmenlogo
            this.pcbFirmenlogo.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            appearanceFirmenlogo.BackColor = SystemColors.Window;
            appearanceFirmenlogo.BorderColor = Color.Black;
            appearanceFirmenlogo.BorderColor2 = Color.Black;
            appearanceFirmenlogo.BorderColor3DBase = SystemColors.Control;
            this.pcbFirmenlogo.Appearance = appearanceFirmenlogo;
            this.pcbFirmenlogo.BackColor = SystemColors.Window;
            this.pcbFirmenlogo.BorderShadowColor = Color.Black;
            this.pcbFirmenlogo.BorderShadowDepth = 4;
            this.pcbFirmenlogo.BorderStyle = UIElementBorderStyle.Inset;
            this.pcbFirmenlogo.DrawBorderShadow = true;
            this.pcbFirmenlogo.Location = new Point(136, 24);
            this.pcbFirmenlogo.Name = "pcbFirmenlogo";
            this.pcbFirmenlogo.Size = new Size(452, 384);
            this.pcbFirmenlogo.TabIndex = 0;
            this.pcbFirmenlogo.Tag = "ignore";
            this.pcbFirmenlogo.UseOsThemes = DefaultableBoolean.False;

            // EingabeFirmenlogo
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.grpFirmenlogo);
            this.Name = "EingabeFirmenlogo";
            this.Size = new Size(609, 425);
            this.Load += new EventHandler(this.EingabeFirmenlogo_Load);
            ((ISupportInitialize)this.grpFirmenlogo).EndInit();
            this.grpFirmenlogo.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
