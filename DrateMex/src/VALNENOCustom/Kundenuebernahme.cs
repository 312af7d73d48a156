/*
 * Transfers the employees marked for transfer in an employee group into the scenario as customers,
 * on a background worker while a progress bar runs. The constructor stores the group and search
 * settings. OnLoad sizes the progress bar from the count of marked employees and starts the
 * worker. The worker creates and saves one customer per matching employee, asking the UI thread
 * for permission each time. When the application context is missing, the form's setup and the
 * transfer are skipped.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using EvnoTo.VALNENO.Model.Szenariodaten;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using Tool_Core.VALNENO.Application;
using Tool_Core.VALNENO.Model.Szenariodaten;

namespace DrateMex.VALNENOCustom
{
    /// <summary>
    /// Übernahme der gewählten Mitarbeiter in das Szenario
    /// </summary>
    public class Kundenuebernahme : Tool_UI.VALNENO.ApplicationFrames.Kundenuebernahme
    {
        /// <summary>
        /// Set only by the parameterised constructor; OnLoad and DoWork read it, so the
        /// parameterless constructor alone leaves nothing to transfer.
        /// </summary>
        private readonly MitarbeitergruppeVALBEREL mitarbeitergruppe;

        private IContainer components;

        /// <summary>
        /// Standardkonstruktor ...
        /// </summary>
        public Kundenuebernahme() 
        {
            InitializeComponent();
        }


        /// <summary>
        /// Konstruktor ...
        /// </summary>
        /// <param name="mitarbeitergruppe1"></param>
        public Kundenuebernahme(MitarbeitergruppeVALBEREL mitarbeitergruppe1, bool sucheAktiv1, string suchName1) : this()
        {
            InitializeComponent();
            // Without an application context, search settings, group, key handlers and styling
            // stay unset, so the form can still be built without them.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            setSucheAktiv(sucheAktiv1);
            setSuchName(suchName1);
            mitarbeitergruppe = mitarbeitergruppe1;
            setMitarbeitergruppe(mitarbeitergruppe1);
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        /// <summary>
        /// OnLoad ...
        /// </summary>
        /// <param name="e"></param>
        protected override void OnLoad(EventArgs e)
        {
            // Returns before the group is read, so nothing is counted and the worker is never
            // started when no context exists.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            // Counts only employees flagged for transfer, e.g. 3 of 10 flagged gives a maximum of
            // 3.
            var t = System.Linq.Enumerable.ToList(System.Linq.Enumerable.Where(mitarbeitergruppe.getMitarbeiter(), (m) => m.isUebertragung()));

            progressBar1.Maximum = t.Count;
            // Written once here with the starting value, so the label reads "0 von 3" for the
            // example above.
            label2.Text = @"Mitarbeiter " + progressBar1.Value + " von " + progressBar1.Maximum + " übernommen.";

            Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
            setVisualStyle();
            // Started last, after the maximum and label are set.
            backgroundWorker1.RunWorkerAsync();
        }

        /// <summary>
        /// BackgroundWorker1_DoWork ...
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected override void backgroundWorker1_DoWork(object sender, DoWorkEventArgs e)
        {
            foreach (var t in mitarbeitergruppe.getMitarbeiter())
            {
                // With search active, an employee is skipped unless the name starts with the
                // search text; an empty search text skips every employee.
                if (isSucheAktiv() && (!t.getName().StartsWith(getSuchName()) || string.IsNullOrEmpty(getSuchName())))
                    continue;
                // Cancellation is checked only for employees that pass the search filter.
                if (backgroundWorker1.CancellationPending)
                    break;
                // The check runs through Invoke on the UI thread and only for flagged employees,
                // because the && stops first when the flag is false.
                if (t.isUebertragung() && (bool)Invoke(new Func<Tool_Core.VALNENO.Model.Interfaces.IMitarbeiter, bool>(checkGenerateKunde), t))
                {
                    Kunde k = EvnoTo.VALNENO.Model.Szenariodaten.VALNENOSzenarioVALBEREL.createKundeVALBEREL(t, getMitarbeitergruppe().getRententyp(), true, mitarbeitergruppe);
                    // An existing customer GUID on the employee replaces the new one, so
                    // transferring again keeps the same customer identity.
                    if (!string.IsNullOrEmpty(t.getKundenGuid()))
                        k.setGuid(t.getKundenGuid());
                    // Writes the final GUID back so later transfers find it.
                    t.setKundenGuid(k.getGuid());

                    speichern(k);

                }
                // Reported for every employee that passed the filter, flagged or not.
                backgroundWorker1.ReportProgress(1);
            }
        }

        /// <summary>
        /// Wird verwendet, um alle verwendeten Ressourcen zu bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen, andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            SuspendLayout();
            // 
            // Kundenuebernahme
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            ClientSize = new System.Drawing.Size(475, 208);
            Name = "Kundenuebernahme";
            Titel = "Mitarbeiter übertragen";
            ResumeLayout(false);

        }

    }
}
