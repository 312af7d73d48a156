/*
 * Shows a progress dialog that copies or moves the folders of every checked top-level customer
 * node in a TreeView. On import it moves data from an import path into the configured common
 * customer-data directory; on export it moves each customer's own data folder out to an export
 * path. The constructor fixes the direction, copy-or-move and the status text format, and OnLoad
 * then runs DoExImport synchronously on the UI thread. Before touching an existing target,
 * DoExImport asks CheckIfExists, whose answers are kept in mCheckFolder and mCancel and decide
 * whether later customers are asked again or the loop stops.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base;
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using EvraRia;
using EvraRia.IO;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_Base_Calc.Types.Enums;
using System.IO;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
    public class CopyProgress : UIDetailmasken
    {
        private readonly TreeView mView;
        private readonly string mImExportPath = string.Empty;
        private readonly bool mMoveKunde;
        /// <summary>
        /// Set by CheckIfExists when the user picks Cancel; DoExImport checks it after each
        /// customer and then closes with DialogResult.Cancel.
        /// </summary>
        private bool mCancel;
        /// <summary>
        /// Once the user answers Yes to an overwrite prompt, this becomes false and the remaining
        /// customers' existing folders are replaced without asking; DoExImport resets it to true at
        /// its start.
        /// </summary>
        private bool mCheckFolder = true;
        /// <summary>
        /// One placeholder, filled with name, first name and short birth date; the constructor
        /// swaps in the copy or move wording.
        /// </summary>
        private readonly string mLabel = "{0}";
        private readonly KundenImExportType mKundenImExportType;
        private System.ComponentModel.IContainer components;
        private ProgressBar progressBar1;
        private UltraLabel label1;

        private static readonly ILog LOG = LogManager.getLogger(typeof(CopyProgress));

        public CopyProgress(TreeView view, bool moveKunde, KundenImExportType kundenImExportType, string imExportPath)
        {
            InitializeComponent();

            mView = view;
            mMoveKunde = moveKunde;
            mImExportPath = imExportPath;
            mKundenImExportType = kundenImExportType;

            // Any other enum value keeps the designer title "Hinweis".
            switch (kundenImExportType)
            {
                case KundenImExportType.Import:
                    lblTitel.Text = "Kundendatenimport";
                    break;
                case KundenImExportType.Export:
                    lblTitel.Text = "Kundendatenexport";
                    break;
            }

            label1.Text = "Initialisierung...";

            if (moveKunde)
                mLabel = "{0} wird verschoben";
            else
                mLabel = "{0} wird kopiert";
        }

        /// <summary>
        /// The whole transfer runs here, and DoExImport sets DialogResult and closes the form
        /// itself, so no user action ends the dialog.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);

            DoExImport();
        }

        /// <summary>
        /// btnOk and btnAbbrechen are created hidden in InitializeComponent.
        /// </summary>
        protected void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        protected void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void DoExImport()
        {
            try
            {
                KundenInformationen kunde;

                // Checked nodes are counted first so the bar's Maximum equals the customers to
                // process: 3 checked of 5 nodes gives Maximum 3, reached after three Increment(1)
                // calls.
                int cCheckedKunden = 0;
                mCancel = false;
                mCheckFolder = true;

                // Status: Anzahl der ausgewählten Kunden ermitteln
                foreach (TreeNode treeNode in mView.Nodes)
                {
                    if (treeNode.Checked)
                        cCheckedKunden++;
                }

                progressBar1.Maximum = cCheckedKunden;
                progressBar1.Visible = true;

                // Schleife über alle markierten Kunden
                foreach (TreeNode treeNode in mView.Nodes)
                {
                    // Wurde der Kunde angehakt?
                    if (treeNode.Checked)
                    {
                        // Every checked node's Tag must hold a KundenInformationen; otherwise the
                        // cast throws and the catch below handles it.
                        kunde = (KundenInformationen)treeNode.Tag;

                        label1.Text = string.Format(mLabel, kunde.getName() + ", " + kunde.getVorname() + ", " + kunde.getGeburtsdatum().toShortDateString());

                        switch (mKundenImExportType)
                        {
                            case KundenImExportType.Import:
                                // The existence check uses the GUID-named folder under the common
                                // path, while delete and copy use the folder name of the
                                // customer's data path; both build paths by plain concatenation
                                // with mImExportPath, so it must end with a separator.
                                if (CheckIfExists(kunde, Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten(), kunde.getKundenGuid() + FileUtilJN.SEPARATOR)))
                                {
                                    FileUtilJN.deleteFolder(Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten(), FileUtilJN.getFolderName(kunde.getKundendatenPath()) + FileUtilJN.SEPARATOR));

                                    // For a move, the source is deleted only after copyFolders has
                                    // returned.
                                    if (mMoveKunde)
                                    {
                                        FileUtilJN.copyFolders(mImExportPath + FileUtilJN.getFolderName(kunde.getKundendatenPath()) + FileUtilJN.SEPARATOR, Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten(), FileUtilJN.getFolderName(kunde.getKundendatenPath()) + FileUtilJN.SEPARATOR));
                                        FileUtilJN.deleteFolder(mImExportPath + FileUtilJN.getFolderName(kunde.getKundendatenPath()) + FileUtilJN.SEPARATOR);
                                    }
                                    else
                                        FileUtilJN.copyFolders(mImExportPath + FileUtilJN.getFolderName(kunde.getKundendatenPath()) + FileUtilJN.SEPARATOR, Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten(), FileUtilJN.getFolderName(kunde.getKundendatenPath()) + FileUtilJN.SEPARATOR));
                                }

                                // After Cancel, the current customer is skipped and later ones are
                                // not processed; customers already transferred stay transferred.
                                if (mCancel)
                                {
                                    DialogResult = DialogResult.Cancel;
                                    this.Close();
                                    return;
                                }
                                break;
                            case KundenImExportType.Export:
                                // A false result means the user chose No or Cancel, so nothing is
                                // deleted or copied for this customer.
                                if (CheckIfExists(kunde, mImExportPath + kunde.getKundenGuid() + FileUtilJN.SEPARATOR))
                                {
                                    FileUtilJN.deleteFolder(mImExportPath + kunde.getKundenGuid() + FileUtilJN.SEPARATOR);

                                    if (mMoveKunde)
                                    {
                                        FileUtilJN.copyFolders(kunde.getKundendatenPath(), mImExportPath + FileUtilJN.getFolderName(kunde.getKundendatenPath()) + FileUtilJN.SEPARATOR);
                                        // A move removes the customer's own data folder from its
                                        // original location.
                                        FileUtilJN.deleteFolder(kunde.getKundendatenPath());
                                    }
                                    else
                                        FileUtilJN.copyFolders(kunde.getKundendatenPath(), mImExportPath + FileUtilJN.getFolderName(kunde.getKundendatenPath()) + FileUtilJN.SEPARATOR);
                                }

                                if (mCancel)
                                {
                                    DialogResult = DialogResult.Cancel;
                                    this.Close();
                                    return;
                                }
                                break;
                        }

                        // The refresh and DoEvents let the label and bar repaint during this
                        // synchronous loop.
                        progressBar1.Increment(1);

                        this.Refresh();
                        System.Windows.Forms.Application.DoEvents();
                    }
                }
            }
            catch (Exception e)
            {
                // Any exception stops the remaining customers; after the message the method still
                // closes with DialogResult.OK.
                LOG.error("Fehler beim Ex-/ Import", e);
                new CustomMessageBox("Während des " + lblTitel.Text + " ist ein Fehler aufgetreten", string.Empty).ShowDialog(this);
            }

            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Returns true to proceed. There is no prompt when mCheckFolder is false or the folder is
        /// absent. No skips only this customer, Yes also stops further prompts, Cancel skips and
        /// sets mCancel, and any other result proceeds.
        /// </summary>
        private bool CheckIfExists(KundenInformationen k, string datapath)
        {
            //Wenn der Benutzer bereits sein OK gegeben hat muss nicht mehr gepruft werden
            bool copy = true;

            if (mCheckFolder &&
                FileUtilJN.existsFolder(datapath))
            {
                CopyMessageBox l = new CopyMessageBox(k.getName() + ", " + k.getVorname() + ", " + k.getGeburtsdatum().toShortDateString() + " ist bereits vorhanden!\n\nWollen Sie die vorhandenen Daten überschreiben?");

                DialogResult eDialog = l.ShowDialog(this);

                if (eDialog == DialogResult.No)
                    copy = false;

                if (eDialog == DialogResult.Yes)
                    mCheckFolder = false;

                if (eDialog == DialogResult.Cancel)
                {
                    mCancel = true;
                    copy = false;
                }
            }

            // Lets the form repaint after the prompt closes, before the long copy starts.
            System.Windows.Forms.Application.DoEvents();

            return copy;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The progress bar starts hidden and is shown by DoExImport; the label and title texts set
        /// here are replaced in the constructor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CopyProgress));
            this.progressBar1 = new System.Windows.Forms.ProgressBar();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(426, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(64, 18);
            this.lblTitel.Text = "Hinweis";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(107, 144);
            this.btnAbbrechen.Size = new System.Drawing.Size(80, 25);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(164, 143);
            this.btnOk.Size = new System.Drawing.Size(98, 25);
            this.btnOk.Visible = false;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // progressBar1
            // 
            this.progressBar1.BackColor = System.Drawing.SystemColors.Control;
            this.progressBar1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(74)))), ((int)(((byte)(117)))), ((int)(((byte)(156)))));
            this.progressBar1.Location = new System.Drawing.Point(26, 79);
            this.progressBar1.Name = "progressBar1";
            this.progressBar1.Size = new System.Drawing.Size(388, 23);
            this.progressBar1.Step = 1;
            this.progressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
            this.progressBar1.TabIndex = 32;
            this.progressBar1.Tag = "ignore";
            this.progressBar1.Visible = false;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(23, 61);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(134, 15);
            this.label1.TabIndex = 33;
            this.label1.Text = "Dateien werden kopiert";
            // 
            // CopyProgress
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(426, 173);
            this.ControlBox = false;
            this.Controls.Add(this.progressBar1);
            this.Controls.Add(this.label1);
            this.Name = "CopyProgress";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Titel = "Hinweis";
            this.TopMost = true;
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.progressBar1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
