/*
 * Creates one PDF report per employee of a group on a background worker while a dialog shows
 * progress, and can merge those PDFs into one file. The constructor stores the print options, and
 * OnLoad sets the progress bar's maximum to the number of employees to process before it starts
 * the worker. DoWork loads a Word template into a single text control, generates and saves each
 * employee's report, and collects the saved paths in reports. ProgressChanged advances the bar,
 * and RunWorkerCompleted shows any error, deletes the single files when a merged PDF was
 * requested, and closes the dialog.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Print.Util;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.IO;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.Util;
using Infragistics.Excel;
using Infragistics.Win.Misc;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Print.VALNENO.Print;
using TXTextControl;

namespace Tool_UI.VALNENO.ApplicationFrames
{
    public class DruckenMitProgress : UIDetailmasken
    {
        private readonly IMitarbeiterGruppe mitarbeitergruppe;
        private readonly bool printAngebot;
        private readonly bool isAuswahlMitarbeiter;
        private readonly bool isGesamtPDF;
        private readonly string filePath;
        private readonly Workbook workbook = null;
        private readonly bool exportInExcel = false;
        private readonly bool protokoll = false;
        private readonly bool printReport = false;
        private IContainer components;
        private UltraLabel label2;
        private BackgroundWorker backgroundWorker1;
        private ProgressBar progressBar1;
        /// <summary>
        /// Paths of the PDFs that DoWork saved, in employee order. They are the input to the merge
        /// and are deleted on completion when isGesamtPDF is set.
        /// </summary>
        private readonly IListJN<String> reports = new ListJN<string>();

        public DruckenMitProgress()
        {
            InitializeComponent();

            progressBar1.Minimum = 1;
            // OnLoad overwrites this Maximum with the real employee count before the worker
            // starts.
            progressBar1.Maximum = 100;
        }

        public DruckenMitProgress(IMitarbeiterGruppe mitarbeitergruppe1, bool isPrintAngebot1, bool isAuswahlMitarbeiter1, bool isGesamtPDF1, string filePath1
            , Workbook workbook1, bool exportInExcel1, bool protokoll1, bool printReport1)
            : this()
        {
            // The options are stored only when an application context exists. OnLoad checks the
            // same condition, so without a context the dialog neither reads them nor starts the
            // worker.
            if (AppContextProvider.getApplicationContext() != null)
            {
                mitarbeitergruppe = mitarbeitergruppe1;
                printAngebot = isPrintAngebot1;
                this.isAuswahlMitarbeiter = isAuswahlMitarbeiter1;
                this.isGesamtPDF = isGesamtPDF1;
                this.filePath = filePath1;
                this.workbook = workbook1;
                this.exportInExcel = exportInExcel1;
                this.protokoll = protokoll1;
                this.printReport = printReport1;

                registerKeyEventHandler(this);

                setVisualStyle();
            }
        }
        protected override void OnLoad(EventArgs e)
        {
            if (AppContextProvider.getApplicationContext() != null)
            {
                base.OnLoad(e);
                if (isAuswahlMitarbeiter)
                {
                    // The cast works only if getMitarbeiter returns a List<Mitarbeiter>. With 5
                    // employees of which 2 are selected, Maximum becomes 2.
                    List<Mitarbeiter> mitarbeiter = (List<Mitarbeiter>)mitarbeitergruppe.getMitarbeiter();
                    List<Mitarbeiter> selectedMit = mitarbeiter.FindAll(delegate(Mitarbeiter m) { return m.isSelected(); });
                    progressBar1.Maximum = selectedMit.Count;
                }
                else
                {
                    progressBar1.Maximum = mitarbeitergruppe.getMitarbeiter().size();
                }
                label2.Text = "Mitarbeiter " + progressBar1.Value + " von " + progressBar1.Maximum + " fertig.";

                // The worker starts after Maximum is set, so the ProgressChanged increments count
                // against the right total.
                backgroundWorker1.RunWorkerAsync();
            }
        }
        private void backgroundWorker1_DoWork(object sender, DoWorkEventArgs e)
        {
            // One text control serves every employee. Each report writes into it and is saved
            // before the next report replaces its content.
            TXTextControl.TextControl control = new TXTextControl.TextControl();
            control.ViewMode = ViewMode.PageView;
            control.CreateControl();

            // The proposal template is the default, and printAngebot switches to the offer
            // template in the same directory.
            String templateName = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonVALNENOVorschlag.doc";
            if (printAngebot)
            {
                templateName = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonVALNENOAngebot.doc";
            }
            try
            {
                LoadSettings loadSettings = new LoadSettings();
                control.Load(templateName, StreamType.MSWord, loadSettings);
            }
            catch (Exception)
            {
                // If loading fails, the control's text becomes the error message and report
                // generation still runs on it.
                control.Text = String.Format("Reportvorlage \"{0}\" nicht vorhanden oder gesperrt. Bitte Verzeichnis überprüfen", templateName);
            }

            String absFilename = "Vorschlag_";
            if (printAngebot)
            {
                absFilename = "Angebot_";
            }
            // i is a 1-based counter of the employees actually processed, and it is passed to each
            // report.
            int i = 0;
            foreach (Mitarbeiter mitarbeiter in mitarbeitergruppe.getMitarbeiter())
            {
                if (!isAuswahlMitarbeiter || mitarbeiter.isSelected())
                {
                    i++;
                    TXTextGenReport report = new TXTextGenReport(mitarbeitergruppe.getGuid(), mitarbeiter.getGuid(), printAngebot, protokoll, exportInExcel, workbook, i);
                    report.setTxControl(control);
                    report.starteTextgenerierung(AppContextProvider.getApplicationContext().getBerechnungsdatum(), true, true, true);
                    // The file name follows the pattern
                    // Prefix_Vorname_Name_Geburtsdatum_Personalnummer_vom_Berechnungsdatum.pdf.
                    // Characters that are invalid in file names, which can include date
                    // separators, are then replaced.
                    string filename = absFilename + mitarbeiter.getVorname().Trim() + "_"
                        + mitarbeiter.getName().Trim() + "_"
                        + mitarbeiter.Geburtsdatum.toShortDateString() + "_"
                        + mitarbeiter.getPersonalnummer().Trim() + "_vom_"
                        + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString()
                        + ".pdf";
                    filename = StringUtilJN.replaceInvalidCharacters(filename);
                    String path = Path.Combine(filePath, filename);
                    if (isGesamtPDF)
                    {
                        // For a merged PDF, each part gets a random name in filePath, so employees
                        // with identical fields do not overwrite each other's file.
                        filename = System.IO.Path.GetRandomFileName();
                        path = Path.Combine(filePath, filename);
                        path = Path.ChangeExtension(path, "pdf");
                    }
                    try
                    {
                        // If printReport is false, nothing is saved, reports stays empty and no
                        // merge happens.
                        if (printReport)
                        {
                            control.Save(path, StreamType.AdobePDF);
                            this.reports.add(path);
                        }
                    }
                    catch (IOException)
                    {
                        MessageBox.Show("Dokument konnte nicht erstellt bzw. geladen werden.\nEvtl. ist es bereits geöffnet", ConfigManager.getInstance().getApplicationSettings().getApplicationName()
                            , MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    }
                    // The percentage value is ignored, because ProgressChanged always adds exactly
                    // one step per employee.
                    backgroundWorker1.ReportProgress(1);
                }
            }

            if(isGesamtPDF && reports.size() > 0 && printReport)
            {
                // The merged file goes to the system temp folder and is named after the group's
                // description. A null description becomes empty.
                String gesamtName = Path.Combine(Path.GetTempPath(), absFilename + StringUtilJN.replaceInvalidCharacters((mitarbeitergruppe.getBezeichnung() ?? String.Empty).Trim()) + "_vom_"
                        + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString()
                        + ".pdf");
                PDFUtils.mergePDF(reports, gesamtName);
            }
        }
        private void backgroundWorker1_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            // This handler runs on the UI thread, so updating the bar and the label here is
            // allowed.
            progressBar1.Increment(1);
            label2.Text = "Mitarbeiter " + progressBar1.Value + " von " + progressBar1.Maximum + " fertig.";
        }
        private void backgroundWorker1_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Errors from DoWork surface only here, as e.Error, after the loop has stopped.
            if (e.Error != null)
            {
                MessageBox.Show(e.Error.Message, ConfigManager.getInstance().getApplicationSettings().getApplicationName()
                    , MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            // The paths recorded in reports are deleted here only for a merged PDF; with
            // isGesamtPDF false the named single PDFs are the output and stay.
            if (isGesamtPDF)
            {
                foreach (string report in reports)
                {
                    FileUtilJN.deleteFile(report);
                }
            }
            // Closing here ends the dialog whether the worker succeeded or failed.
            this.Close();
        }
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // This only sets the worker's CancellationPending flag.
            backgroundWorker1.CancelAsync();
        }

        /// <summary>
        /// Disposes the designer components container before the base class disposes the form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout code. btnOk is hidden, so the cancel button is the only action. The
        /// worker is set up to report progress and to support cancellation, and its three events
        /// are wired to the handlers above.
        /// </summary>
        private void InitializeComponent()
        {
            this.label2 = new UltraLabel();
            this.backgroundWorker1 = new BackgroundWorker();
            this.progressBar1 = new ProgressBar();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new Size(475, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new Size(86, 13);
            this.lblTitel.Text = "Analyse erstellen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new Point(177, 171);
            this.btnAbbrechen.Click += new EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new Point(132, 171);
            this.btnOk.Visible = false;
            // 
            // label2
            // 
            this.label2.Location = new Point(12, 53);
            this.label2.Margin = new Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new Size(436, 22);
            this.label2.TabIndex = 33;
            this.label2.Text = "Mitarbeitergruppen-Bezeichnung";
            // 
            // backgroundWorker1
            // 
            this.backgroundWorker1.WorkerReportsProgress = true;
            this.backgroundWorker1.WorkerSupportsCancellation = true;
            this.backgroundWorker1.DoWork += new DoWorkEventHandler(this.backgroundWorker1_DoWork);
            this.backgroundWorker1.ProgressChanged += new ProgressChangedEventHandler(this.backgroundWorker1_ProgressChanged);
            this.backgroundWorker1.RunWorkerCompleted += new RunWorkerCompletedEventHandler(this.backgroundWorker1_RunWorkerCompleted);
            // 
            // progressBar1
            // 
            this.progressBar1.Location = new Point(12, 89);
            this.progressBar1.Name = "progressBar1";
            this.progressBar1.Size = new Size(436, 23);
            this.progressBar1.TabIndex = 34;
            // 
            // DruckenMitProgress
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(475, 208);
            this.Controls.Add(this.progressBar1);
            this.Controls.Add(this.label2);
            this.Name = "DruckenMitProgress";
            this.Titel = "Analyse erstellen";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.progressBar1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
