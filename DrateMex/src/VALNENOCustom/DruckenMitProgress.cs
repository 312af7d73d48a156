/*
 * Generates one or more PDF documents per employee of an employee group on a BackgroundWorker
 * thread while this dialog shows progress. The parameter constructor stores the print options,
 * OnLoad sizes the progress bar to the number of employees to process and starts the worker, and
 * DoWork picks one of two paths from isPrintVALBEREL. printVALBEREL builds offer parameters per
 * employee and hands them to a calculation service, while printOBVARA fills one shared TX Text
 * Control from a Word template and saves two PDFs per employee. Each processed employee reports a
 * progress step of 1. The reports list is filled by printOBVARA and read again by the completion
 * handler, which deletes those files in combined mode before closing the dialog.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.VALNENO.Model.Szenariodaten;
using EvnoTo.VALNENO.Service;
using DrateMex.VALNENOCustom.Print;
using DrateMex.Print;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Printing;
using BriroBex.Common;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.IO;
using EvraRia.Util;
using Common_Print;
using Common_Print.TextGenerators;
using Common_Print.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using TXTextControl;
using Control = System.Windows.Forms.Control;
using MessageBox = System.Windows.Forms.MessageBox;
using Path = System.IO.Path;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Service;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.BAVGR2.Types;

namespace DrateMex.VALNENOCustom
{
    /// <summary>
    /// Modal progress dialog; the Ok button is hidden in InitializeComponent, so the dialog closes
    /// itself once the worker completes.
    /// </summary>
    public class DruckenMitProgress : UIDetailmasken
    {

        #region Fields 

        /// <summary>
        /// Lädt wenn gesetzter Report in PDF und löscht die orginal ab
        /// </summary>
        private readonly EvraRia.Collection.Interfaces.IListJN<String> reports = new EvraRia.Collection.ListJN<String>();
        //eingabe boolean           
        private  readonly MitarbeitergruppeVALBEREL mitarbeitergruppe;
        /// <summary>
        /// These flags are assigned only by the parameter constructor; when no application context
        /// exists they keep their defaults (false or null), because that constructor returns before
        /// assigning them.
        /// </summary>
        private  readonly bool printAngebot;
        private  readonly bool isAuswahlMitarbeiter;
        private  readonly bool isGesamtPDF;
        private  readonly string filePath;
        private  readonly bool isPrintVALBEREL;
        private  readonly bool vermittlerangaben;
        private readonly Infragistics.Excel.Workbook workbook;
        private  readonly bool exportInExcel;
        private  readonly bool protokoll;
        private  readonly bool printReport;
        #endregion

        #region Constructor


        public DruckenMitProgress()
        {
            InitializeComponent();
            // Raising Minimum to 1 also raises Value to 1, so the label counts from 1 and shows
            // the employee currently being processed rather than the number already finished.
            progressBar1.Minimum = 1;
            progressBar1.Maximum = 100;
        }
        public DruckenMitProgress(MitarbeitergruppeVALBEREL mitarbeitergruppeValberel, bool isPrintAngebot1, bool isAuswahlMitarbeiter1, bool isGesamtPDF1, string filePath1
            , bool printVALBEREL1, bool vermittlerangaben1, Infragistics.Excel.Workbook workbook1, bool exportInExcel1, bool protokoll1, bool printReport1)
            : this()
        {
            // Without an application context the fields stay unset and no key handler or style is
            // registered; OnLoad has the same guard, so the worker is never started in that case.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            mitarbeitergruppe = mitarbeitergruppeValberel;
            printAngebot = isPrintAngebot1;
            this.isAuswahlMitarbeiter = isAuswahlMitarbeiter1;
            this.isGesamtPDF = isGesamtPDF1;
            this.filePath = filePath1;
            this.isPrintVALBEREL = printVALBEREL1;
            this.vermittlerangaben = vermittlerangaben1;
            this.workbook = workbook1;
            this.exportInExcel = exportInExcel1;
            this.protokoll = protokoll1;
            this.printReport = printReport1;
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        #endregion

        #region methodes
        /// <summary>
        /// Lädt die gemessage ProcessProgressbar
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            base.OnLoad(e);
            // Maximum must match the skip rule in both print loops (unselected employees are
            // skipped only when isAuswahlMitarbeiter is set), so that each processed employee
            // advances the bar by exactly one step.
            if (this.isAuswahlMitarbeiter)
            {
                List<MitarbeiterVALBEREL> mitarbeiter = ((ListJN<MitarbeiterVALBEREL>)mitarbeitergruppe.getMitarbeiter()).FindAll(m => m.isSelected());
                this.progressBar1.Maximum = mitarbeiter.Count;
            }
            else
            {
                this.progressBar1.Maximum = mitarbeitergruppe.getMitarbeiter().size();
            }
            this.label2.Text = "Mitarbeiter " + progressBar1.Value + " von " + progressBar1.Maximum + " in Bearbeitung.";

           // DoWork runs on a thread-pool thread; ProgressChanged and RunWorkerCompleted are
           // raised back on the UI thread, which is why only those handlers touch the label and
           // the progress bar.
           backgroundWorker1.RunWorkerAsync();
        }
        private void backgroundWorker1_DoWork(object sender, DoWorkEventArgs e)
        {
            // Chooses between the calculation-service path and the text-template path; both loop
            // over the same employees and report one step per employee.
            if (!isPrintVALBEREL)
            {
                printOBVARA();
            }
            else
            {
                printVALBEREL();
            }
        }
        private void printVALBEREL()
        {
            foreach (MitarbeiterVALBEREL mitarbeiter in mitarbeitergruppe.getMitarbeiter())
            {
                // The selection filter comes before the cancellation check, and cancellation is
                // only seen between employees, so a calculation that is already running always
                // finishes.
                if (isAuswahlMitarbeiter && !mitarbeiter.isSelected())
                {
                    continue;
                }
                if (backgroundWorker1.CancellationPending)
                {
                    break;
                }
                PrintoutType printType;
                // In combined mode the printout type asks for an accumulated PDF; otherwise each
                // employee gets the default printout.
                if (isGesamtPDF)
                {
                    printType = PrintoutType.AccumulatedPDF;
                }
                else
                {
                    printType = PrintoutType.Default;
                }
                OfferParameter offerParams = new OfferParameter();
                // For the name "Muster ", first name "Eva" and personnel number "42 " this yields
                // "Angebot_Muster_Eva_<birth date>_42_vom_<calculation date>.pdf"; the parts are
                // trimmed, and characters that are invalid in file names are replaced on the next
                // line.
                var fileName = "Angebot_" + mitarbeiter.getName().Trim() + "_" + mitarbeiter.getVorname().Trim() + "_" + mitarbeiter.Geburtsdatum.toShortDateString() + "_" + mitarbeiter.getPersonalnummer().Trim() + "_vom_"
                    + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString() + ".pdf";
                fileName = StringUtilJN.replaceInvalidCharacters(fileName);
                offerParams.getPrintOptions().OutputFileName = fileName;
                offerParams.getPrintOptions().OutputPath = this.filePath;
                // A new address is filled field by field from the employee's address; an employee
                // without an address gets an empty Adresse instead of null.
                Common_Core.Model.Personendaten.Adresse adresse = new Common_Core.Model.Personendaten.Adresse();
                if (mitarbeiter.getAdresse() != null)
                {
                    adresse.setPlz(mitarbeiter.getAdresse().getPlz());
                    adresse.setStrasse(mitarbeiter.getAdresse().getStrasse());
                    adresse.setHausnummer(mitarbeiter.getAdresse().getHausnummer());
                    adresse.setOrt(mitarbeiter.getAdresse().getOrt());
                }
                // Only the age, sex, smoker flag, names, birth date, address and nationality come
                // from the employee; every other argument is a fixed value that is the same for
                // all employees.
                SyraNor.Quotes.QuariNia.Contacts.Client client = BriroBex.Common.CLHelper.generateClient(
                    false,Tool_Core.VALNENO.Service.ErmittleBAV.getAlterExakt(mitarbeiter),
                    mitarbeiter.getGeschlecht(),
                    mitarbeiter.isSmoker(), false, string.Empty, mitarbeiter.getVorname(), mitarbeiter.getName(),
                    mitarbeiter.getGeburtsdatum(), adresse, null, string.Empty, -1, -1, false, Berufsgruppe.FESTANGESTELLTE,
                    mitarbeiter.getNationalitaet(),
                    string.Empty, Contact_Enums.DeskworkAllocation.LargelyDeskbased, Contact_Enums.EducationLevels.Apprenticeship, 67);
                // The owner client stands for the company: its title is "Firma" and its surname is
                // the interested party's name.
                SyraNor.Quotes.QuariNia.Contacts.Client ownerclient = new Client();
                ownerclient.Title = "Firma";
                ownerclient.Surname = Kunde.getInteressent().getName();
                offerParams.setOwnerclient(ownerclient);

                offerParams.setClient(client);
                offerParams.setBroker(BriroBex.Common.CLHelper.generateBroker(false));
                offerParams.getPrintOptions().PrintoutType = printType;
                offerParams.getPrintOptions().PrintBroker = this.vermittlerangaben;
                VALNENOServiceVALBEREL valnenoService = new VALNENOServiceVALBEREL();
                // This method writes no file itself; the output name, path, printout type and
                // broker flag reach the service only through offerParams.
                valnenoService.Calculate(mitarbeiter, this.mitarbeitergruppe.getRententyp(), mitarbeitergruppe.getBerechnungssystemGNB(),
                    mitarbeitergruppe.getWertentwicklungGNB(), true, offerParams, true, 0m);
                // The argument is used by ProgressChanged as an increment of one step, not as a
                // percentage.
                backgroundWorker1.ReportProgress(1);
            }
        }
        private void printOBVARA()
        {
            // One control is created on the worker thread and reused for every employee; each
            // report generator writes into it, and its content is saved before the next generator
            // runs.
            TXTextControl.TextControl txControl = new TXTextControl.TextControl();
            txControl.ViewMode = TXTextControl.ViewMode.PageView;
            txControl.CreateControl(); //Um TXTextControl ohne Samlerform laden zu können

            string reportTemplate = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() +
                                    "ReportvorlageCommonVALNENOVorschlag.doc";

            // The offer template replaces the proposal template when printAngebot is set.
            if (printAngebot)
            {
                reportTemplate = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() +
                                 "ReportvorlageCommonVALNENOAngebot.doc";
            }

            // A failed template load does not stop the run: the control's text becomes a message
            // naming the template path, and the loop still proceeds with that content.
            try
            {
                TXTextControl.LoadSettings ls = new TXTextControl.LoadSettings();
                txControl.Load(reportTemplate, TXTextControl.StreamType.MSWord, ls);
            }
            catch (Exception)
            {
                txControl.Text = string.Format("Reportvorlage \"{0}\" nicht vorhanden oder gesperrt. Bitte Verzeichnis " +
                                               "überprüfen", reportTemplate);
            }
            // The file prefix is "Vorschlag_" by default and "Analyse_" when printAngebot is set;
            // the merged file at the end uses the same prefix.
            string fileName = "Vorschlag_";
            if (printAngebot)
            {
                fileName = "Analyse_";
            }
            // The 1-based sequence number of processed employees is passed to each generator;
            // skipped employees do not increase it.
            int count = 0;
            foreach (MitarbeiterVALBEREL mitarbeiter in mitarbeitergruppe.getMitarbeiter())
            {
                if (isAuswahlMitarbeiter && !mitarbeiter.isSelected())
                {
                    continue;
                }
                if (backgroundWorker1.CancellationPending)
                {
                    break;
                }
                count += 1;
                TXTextGenReportVALBEREL reportgen = new TXTextGenReportVALBEREL(mitarbeitergruppe.getGuid(), mitarbeiter.getGuid(),
                    printAngebot, protokoll, exportInExcel, workbook, count);
                reportgen.setTxControl(txControl);
                reportgen.starteTextgenerierung(AppContextProvider.getApplicationContext().getBerechnungsdatum(), true, true, true);
                string fileNameFinal = fileName + mitarbeiter.getName().Trim() + "_" + mitarbeiter.getVorname().Trim() + "_" + mitarbeiter.Geburtsdatum.toShortDateString() + "_" + mitarbeiter.getPersonalnummer().Trim() + "_vom_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString() + ".pdf";
                fileNameFinal = StringUtilJN.replaceInvalidCharacters(fileNameFinal);
                var destinationPath = Path.Combine(filePath, fileNameFinal);
                // In combined mode the single PDF goes to the system temp folder instead, so that
                // it can be merged and then deleted by the completion handler.
                if (isGesamtPDF)
                {
                    destinationPath = Path.Combine(Path.GetTempPath(), fileNameFinal);
                    destinationPath = Path.ChangeExtension(destinationPath, ".pdf");
                }
                try
                {
                    // The path is added to reports only after Save succeeds, so a failed save
                    // never reaches the merge or the delete step.
                    if (printReport)
                    {
                        txControl.Save(destinationPath, TXTextControl.StreamType.AdobePDF);
                        reports.add(destinationPath);
                    }
                }
                catch (System.IO.IOException)
                {
                    // An IOException shows an error and the loop continues with the
                    // salary-conversion document and the next employees.
                    MessageBox.Show("Dokument konnte nicht erstellt bzw. geladen werden.\nEvtl. ist es bereits geöffnet",
                        ConfigManager.getInstance().getApplicationSettings().getApplicationName(),
                        MessageBoxButtons.OK, MessageBoxIcon.Error);

                }

                //
                //Gehaltsumwandlung auch drucken
                //
                var kunde = VALNENOSzenarioVALBEREL.createKundeVALBEREL(mitarbeiter, mitarbeitergruppe.getRententyp(), true, mitarbeitergruppe);
                // Second document per employee: a salary-conversion report built from a customer
                // object that is created for this employee and rendered into the same control.
                var gnr2000Report = new TXTextGenReportBAVGR(VIPA.Undef, ReportArtBAVGR2.Undef);
                gnr2000Report.setKunde(kunde);
                gnr2000Report.setTxControl(txControl);
                // With printAngebot set, the generator is given the employee's default offer
                // before text generation starts.
                if (printAngebot)
                {
                    //history report if chosen Vorgabeangebot
                    gnr2000Report.printOnlyOneVorschlag(mitarbeiter.getVorgabeAngebot());
                }
                gnr2000Report.starteTextgenerierung(AppContextProvider.getApplicationContext().getBerechnungsdatum(), true, true, true);
                // The "_gehalt" suffix keeps this file apart from the first file of the same
                // employee, which otherwise has an identical name.
                fileNameFinal = fileName + mitarbeiter.getName().Trim() + "_" + mitarbeiter.getVorname().Trim() + "_" + mitarbeiter.Geburtsdatum.toShortDateString() + "_" + mitarbeiter.getPersonalnummer().Trim() + "_vom_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString() + "_gehalt.pdf";
                fileNameFinal = StringUtilJN.replaceInvalidCharacters(fileNameFinal);
                destinationPath = Path.Combine(filePath, fileNameFinal);
                if (isGesamtPDF)
                {
                    destinationPath = Path.Combine(Path.GetTempPath(), fileNameFinal);
                    destinationPath = Path.ChangeExtension(destinationPath, ".pdf");
                }
                try
                {
                    if (printReport)
                    {
                        txControl.Save(destinationPath, TXTextControl.StreamType.AdobePDF);
                        reports.add(destinationPath);
                    }
                }
                catch (System.IO.IOException)
                {
                    MessageBox.Show("Dokument konnte nicht erstellt bzw. geladen werden.\nEvtl. ist es bereits geöffnet",
                        ConfigManager.getInstance().getApplicationSettings().getApplicationName(),
                        MessageBoxButtons.OK, MessageBoxIcon.Error);

                }

                // Deregisters the events of this employee's customer object before the loop
                // creates the next one.
                VALNENOSzenario.deregisterEvents(kunde);
                // One step per employee, no matter how many of the two saves succeeded.
                backgroundWorker1.ReportProgress(1);
            }
            
            // Merging needs combined mode, printing enabled and at least one saved file. The
            // result is, for example, "Analyse_<group name>_vom_<calculation date>.pdf" in
            // filePath, and a null group name is treated as empty.
            if (isGesamtPDF && reports.size() > 0 && printReport)
            {
                var mergedPath = Path.Combine(filePath, fileName + StringUtilJN.replaceInvalidCharacters((mitarbeitergruppe.getBezeichnung() ?? string.Empty).Trim()) + "_vom_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString() + ".pdf");
                PDFUtils.mergePDF(reports, mergedPath);
            }
        }


        private void backgroundWorker1_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            // Increment clamps Value at Maximum, so the bar cannot run past the number of
            // employees.
            progressBar1.Increment(e.ProgressPercentage);
            this.label2.Text = "Mitarbeiter " + progressBar1.Value + " von " + progressBar1.Maximum + " in Bearbeitung.";

        }

        /// <summary>
        /// Runs after normal end, after cancellation and after an exception thrown by DoWork; in
        /// each case the error, if any, is shown first and then the dialog closes.
        /// </summary>
        private void backgroundWorker1_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            if (e.Error != null)
            {
                MessageBox.Show(e.Error.Message,
                    ConfigManager.getInstance().getApplicationSettings().getApplicationName(),
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            // The temp files are deleted whenever combined printing was requested, even after an
            // error or a cancellation, when no merge took place.
            if (isGesamtPDF && printReport)
            {
                foreach (String report in reports)
                {
                    FileUtilJN.deleteFile(report);
                }
            }
            this.Close();
        }
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Only sets CancellationPending; the print loops check it at the start of the next
            // employee, and RunWorkerCompleted still runs and closes the dialog.
            backgroundWorker1.CancelAsync();
        }
        #endregion

        #region visual methodes
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region Component Designer generated code

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;


        /// <summary>
        /// Infragistics Control
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel label2;
        /// <summary>
        /// Threads
        /// </summary>
        private System.ComponentModel.BackgroundWorker backgroundWorker1;
        /// <summary>
        /// Progressbar
        /// </summary>
        private System.Windows.Forms.ProgressBar progressBar1;

/// <summary>
/// Required method for Designer support - do not modify 
/// the contents of this method with the code editor.
/// </summary>
private void InitializeComponent()
{
this.label2 = new Infragistics.Win.Misc.UltraLabel();
this.backgroundWorker1 = new System.ComponentModel.BackgroundWorker();
this.progressBar1 = new System.Windows.Forms.ProgressBar();
this.pnlHeader.SuspendLayout();
this.SuspendLayout();
// 
// pnlHeader
// 
this.pnlHeader.Size = new System.Drawing.Size(475, 32);
// 
// lblTitel
// 
this.lblTitel.Size = new System.Drawing.Size(119, 13);
this.lblTitel.Text = "Berechnungen erstellen";
// 
// btnAbbrechen
// 
this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
this.btnAbbrechen.Location = new System.Drawing.Point(177, 171);
this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
// 
// btnOk
// 
this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
this.btnOk.Location = new System.Drawing.Point(132, 171);
this.btnOk.Visible = false;
// 
// label2
// 
this.label2.Location = new System.Drawing.Point(12, 53);
this.label2.Margin = new System.Windows.Forms.Padding(0);
this.label2.Name = "label2";
this.label2.Size = new System.Drawing.Size(436, 22);
this.label2.TabIndex = 33;
this.label2.Text = "Mitarbeitergruppen-Bezeichnung";
// 
// backgroundWorker1
// 
this.backgroundWorker1.WorkerReportsProgress = true;
this.backgroundWorker1.WorkerSupportsCancellation = true;
this.backgroundWorker1.DoWork += new System.ComponentModel.DoWorkEventHandler(this.backgroundWorker1_DoWork);
this.backgroundWorker1.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(this.backgroundWorker1_ProgressChanged);
this.backgroundWorker1.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.backgroundWorker1_RunWorkerCompleted);
// 
// progressBar1
// 
this.progressBar1.Location = new System.Drawing.Point(12, 89);
this.progressBar1.Name = "progressBar1";
this.progressBar1.Size = new System.Drawing.Size(436, 23);
this.progressBar1.TabIndex = 34;
// 
// DruckenMitProgress
// 
this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
this.ClientSize = new System.Drawing.Size(475, 208);
this.Controls.Add(this.progressBar1);
this.Controls.Add(this.label2);
this.Name = "DruckenMitProgress";
this.Titel = "Berechnungen erstellen";
this.Controls.SetChildIndex(this.pnlHeader, 0);
this.Controls.SetChildIndex(this.btnAbbrechen, 0);
this.Controls.SetChildIndex(this.btnOk, 0);
this.Controls.SetChildIndex(this.label2, 0);
this.Controls.SetChildIndex(this.progressBar1, 0);
this.pnlHeader.ResumeLayout(false);
this.pnlHeader.PerformLayout();
this.ResumeLayout(false);

}
        #endregion

      

    }



   

}
