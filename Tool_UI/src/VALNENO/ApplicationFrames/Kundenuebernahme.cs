/*
 * Transfers the flagged employees of a group into stored customer records on a background thread,
 * with a progress bar and cancel button. OnLoad counts employees with isUebertragung, sizes the
 * progress bar to that count and starts the worker. DoWork walks all employees, optionally
 * filtered by a name prefix. For each flagged one it asks on the UI thread, through
 * checkGenerateKunde, whether to create or overwrite, builds a Kunde, keeps or assigns its GUID
 * and persists it in speichern. ProgressChanged and RunWorkerCompleted update the label and close
 * the dialog on the UI thread, and Abbrechen only requests cancellation.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;

using Common_Base.Application;
using Common_Base.Config;

using Common_Core.Model.Kundendaten;

using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;

using EvraRia.IO;

using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Interfaces;



namespace Tool_UI.VALNENO.ApplicationFrames
{
    public class Kundenuebernahme : UIDetailmasken
    {
        /// <summary>
        /// When true, only employees whose name starts with suchName are processed. With an empty
        /// suchName, no employee passes.
        /// </summary>
        private bool sucheAktiv;
        private string suchName;
        private IMitarbeiterGruppe mitarbeitergruppe;
        private System.ComponentModel.IContainer components;
        protected Infragistics.Win.Misc.UltraLabel label2;
        protected System.ComponentModel.BackgroundWorker backgroundWorker1;
        protected System.Windows.Forms.ProgressBar progressBar1;

        public Kundenuebernahme()
        {
            InitializeComponent();
            // Maximum is replaced in OnLoad by the number of flagged employees.
            this.progressBar1.Minimum = 1;
            this.progressBar1.Maximum = 100;
        }

        public Kundenuebernahme(IMitarbeiterGruppe mitarbeitergruppe1, bool sucheAktiv1, string suchName1)
            : this()
        {
            // Without an application context the filter settings and group stay unset, and OnLoad
            // returns before using them.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            setSucheAktiv(sucheAktiv1);
            setSuchName(suchName1);
            setMitarbeitergruppe(mitarbeitergruppe1);

            registerKeyEventHandler(this);
            setVisualStyle();
        }

        public void setSucheAktiv(bool value)
        {
            this.sucheAktiv = value;
        }
        public bool isSucheAktiv()
        {
            return this.sucheAktiv;
        }
        public void setSuchName(string value)
        {
            this.suchName = value;
        }
        public string getSuchName()
        {
            return this.suchName;
        }
        public void setMitarbeitergruppe(IMitarbeiterGruppe value)
        {
            this.mitarbeitergruppe = value;
        }
        public IMitarbeiterGruppe getMitarbeitergruppe()
        {
            return this.mitarbeitergruppe;
        }

        protected override void OnLoad(EventArgs e)
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            base.OnLoad(e);

            // The cast requires getMitarbeiter to return a List<Mitarbeiter>; any other type
            // throws InvalidCastException here.
            List<Mitarbeiter> uebernahmeMA = ((List<Mitarbeiter>)getMitarbeitergruppe().getMitarbeiter()).FindAll(delegate(Mitarbeiter m) { return m.isUebertragung(); });
            this.progressBar1.Maximum = uebernahmeMA.Count;
            this.label2.Text = string.Format("Mitarbeiter {0} von {1} übernommen.", this.progressBar1.Value, this.progressBar1.Maximum);

            // The worker starts only after the label and bar are initialised, so the first
            // ProgressChanged updates a prepared display.
            this.backgroundWorker1.RunWorkerAsync();
        }

        /// <summary>
        /// Runs off the UI thread, so control access and dialogs go through Invoke or
        /// ReportProgress. An exception thrown here ends the loop and reaches RunWorkerCompleted as
        /// e.Error.
        /// </summary>
        protected virtual void backgroundWorker1_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            foreach (Mitarbeiter mitarbeiter in this.getMitarbeitergruppe().getMitarbeiter())
            {
                // The name filter applies only when search is active; otherwise every employee
                // enters this block.
                if ( this.isSucheAktiv() == false || (mitarbeiter.getName().StartsWith(this.getSuchName()) && !String.IsNullOrEmpty(this.getSuchName())))
                {
                    // Cancellation is checked between employees only, so an employee already being
                    // saved finishes before the loop stops.
                    if (backgroundWorker1.CancellationPending)
                    {
                        break;
                    }

                    // Invoke runs checkGenerateKunde on the UI thread, because it may show a modal
                    // message box, and blocks the worker until the user answers. Because of &&,
                    // unflagged employees never trigger the prompt.
                    if (mitarbeiter.isUebertragung() && (bool)this.Invoke(new Func<IMitarbeiter, bool>(this.checkGenerateKunde), mitarbeiter))
                    {
                        Kunde k = Tool_Core.VALNENO.Model.Szenariodaten.VALNENOSzenario.createKunde(mitarbeiter, this.getMitarbeitergruppe().getRententyp(), true);
                        // Reusing the stored GUID makes the new Kunde replace the existing record.
                        // Otherwise the fresh GUID is written back to the employee, so later runs
                        // find it.
                        if (!String.IsNullOrEmpty(mitarbeiter.getKundenGuid()))
                            k.setGuid(mitarbeiter.getKundenGuid());
                        mitarbeiter.setKundenGuid(k.getGuid());
                        this.speichern(k);                        
                    }
                    // Reported once for every employee that passed the name filter, whether or not
                    // a Kunde was created.
                    backgroundWorker1.ReportProgress(1);
                }
            }
        }

        /// <summary>
        /// Saves the Kunde, then, if it has a scenario, records its scenario information in two
        /// places. First, the customer index entry for the current program: added when its list is
        /// empty, replaced otherwise, then saved. Second, the Kunde's scenario management, updated
        /// the same way, followed by the scenario itself.
        /// </summary>
        protected void speichern(Kunde k)
        {
            Kundenverwaltung km = Kundenverwaltung.getInstance();

            km.speichereKunde(k);

            if (k.getSzenario() != null)
            {
                KundenInformationen ki = Kunden.getInstance(false).findeKunden(k.getGuid());
                KundenProgramme kp = ki.getKundenProgrammDaten(k.getAktuellesProgramm().getProgrammIdentifier());
                kp.setAktuellesProgrammIdentifier(k.getAktuellesProgramm().getProgrammIdentifier());
                if (kp.getSListe().size() == 0)
                {
                    kp.addSzenarioInformation(k.getSzenarioInformationen());
                }
                else
                {
                    kp.replaceSzenarioInformation(k.getSzenarioInformationen());
                }

                // Removing kp before adding it keeps exactly one entry for it in the list. The
                // remove is skipped when the list is empty.
                if (ki.getKPListe().size() != 0)
                {
                    ki.getKPListe().remove(kp);
                }
                ki.getKPListe().add(kp);

                Kunden.getInstance(false).saveKunden();

                SzenarienVerwaltung sv = km.ladeSzenarienVerwaltung(k);
                if (sv.getSListe().size() == 0)
                {
                    sv.addSzenarioInformation(k.getSzenarioInformationen());
                }
                else
                {
                    sv.replaceSzenarioInformation(k.getSzenarioInformationen());
                }
                km.speicherSzenarienVerwaltung(k, sv);

                km.speichereSzenario(k, k.getSzenario());
            }

        }

        /// <summary>
        /// Returns true when the employee has no GUID, or when no folder named after that GUID
        /// exists under the Kundendaten path. If the folder exists, it returns true only when the
        /// user confirms overwriting with "Ja".
        /// </summary>
        protected bool checkGenerateKunde(IMitarbeiter mitarbeiter)
        {
            if (String.IsNullOrEmpty(mitarbeiter.getKundenGuid()) == true)
            {
                return true;
            }

            string filename = Path.Combine(ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten(), mitarbeiter.getKundenGuid());
            if (FileUtilJN.existsFolder(filename) == true)
            {
                CustomMessageBox mbox = new CustomMessageBox(mitarbeiter.getName() + ", " + mitarbeiter.getVorname() + ", " + mitarbeiter.getGeburtsdatum().toShortDateString()  + " ist bereits vorhanden!\n\nWollen Sie die vorhandenen Daten überschreiben?", "Hinweis", true, "Ja", "Nein");
                DialogResult result = mbox.ShowDialog();
                if (result != System.Windows.Forms.DialogResult.OK)
                {
                    return false;
                }
            }
            
            return true;
        }

        #region EventHandler

        /// <summary>
        /// The percentage passed to ReportProgress is ignored; each report advances the bar by
        /// exactly one step.
        /// </summary>
        private void backgroundWorker1_ProgressChanged(object sender, System.ComponentModel.ProgressChangedEventArgs e)
        {
            this.progressBar1.Increment(1);
            this.label2.Text = string.Format("Mitarbeiter {0} von {1} übernommen.", this.progressBar1.Value, this.progressBar1.Maximum);
        }
        /// <summary>
        /// Raised after normal completion, cancellation or an exception in DoWork. An error is
        /// shown first, and the dialog closes in every case.
        /// </summary>
        private void backgroundWorker1_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            if (e.Error != null)
            {
                MessageBox.Show(this, e.Error.Message, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            Close();
        }
        /// <summary>
        /// CancelAsync only sets CancellationPending. The dialog closes later through
        /// RunWorkerCompleted, once DoWork notices the flag and leaves its loop.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            backgroundWorker1.CancelAsync();
        }

        #endregion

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

        #region Windows Form Designer generated code

        /// <summary>
        /// This method is required for Windows Forms designer support.
        /// Do not change the method contents inside the source code editor. The Forms designer might
        /// not be able to load this method if it was changed manually.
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
            this.lblTitel.Size = new System.Drawing.Size(86, 13);
            this.lblTitel.Text = "Analyse erstellen";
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
            // Kundenuebernahme
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(475, 208);
            this.Controls.Add(this.progressBar1);
            this.Controls.Add(this.label2);
            this.Name = "Kundenuebernahme";
            this.Titel = "Mitarbeiter übertragen";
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
