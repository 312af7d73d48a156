/*
 * Shows the client's old-age health and care contribution figures and recalculates them on every
 * data update. DataUpdated uses the updating flag to block re-entry, then fills the results, runs
 * validation and clears both flags. fillErgebnis recalculates the scenario and sets the status
 * label from two social-insurance answers of the person VIPA.VI. It then loads a five-row grid
 * that compares the compulsory and the voluntary figures.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using Infragistics.Excel;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Shared;
using Tool_Core.ALVOVIA.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Tool_UI.ALVOVIA.ApplicationControls
{
    /// <summary>
    /// Results page: the monthly health and care contributions in old age, compulsory (KVdR) and
    /// voluntary side by side, with the income they are levied on, and the status that applies to
    /// the client by the answers on the personal data page.
    /// </summary>
    public class Ergebnis : UIBasis
    {
        /// <summary>
        /// Re-entry guard. It is true while DataUpdated runs, so a nested call returns at once.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Cleared after each completed DataUpdated. Within this class only isFirstStart reads it.
        /// </summary>
        private bool firstStart;
        private System.ComponentModel.IContainer components;
        private Label lblStatus;
        private MainGrid gridErgebnis;

        public Ergebnis()
        {
            // Builds the label and grid first, so they exist before the style and key setup run on
            // this control.
            this.InitializeComponent();
            setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        public override void DataUpdated()
        {
            // Vermeiden der gegenseitigen Abhaengikeiten
            if (isUpdating()) { return; }

            this.setUpdating(true);

            // The grid is filled before checkValidation runs, so validation sees the refreshed
            // scenario.
            this.fillErgebnis();

            this.checkValidation();

            this.setFirstStart(false);
            this.setUpdating(false);
        }

        public override ValidationErgebnis validateControl()
        {
            ValidationErgebnis valSumm = new ValidationErgebnis();
            // No checks are made, so this page always reports itself as valid.
            valSumm.setIsValid(true);

            return valSumm;
        }

        private void fillErgebnis()
        {
            ALVOVIASzenario szenario = (ALVOVIASzenario)Kunde.getSzenario();
            // Recalculates the whole scenario before either output is read, so both grid columns
            // reflect the current inputs.
            szenario.berechneAlles();
            CalcOutput pflicht = szenario.getOutputGKVPVPflichtversichert();
            CalcOutput freiwillig = szenario.getOutputGKVPVFreiwilligVersichert();

            // Compulsory only when both answers are true. For example, a pension claim without a
            // fulfilled prior-insurance period shows "freiwillig versichert".
            bool istPflichtversichert = Kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente()
                && Kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            lblStatus.Text = "Versicherungsstatus im Alter: " + (istPflichtversichert ? "pflichtversichert" : "freiwillig versichert");

            IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
            // The text column is 260 wide and each value column 140 wide. "C2" shows the decimals
            // as currency with two places.
            columns.add(new GridColumnDescription("pro Monat", typeof(string), 260));
            columns.add(new GridColumnDescription("pflichtversichert", typeof(decimal), 140, "C2"));
            columns.add(new GridColumnDescription("freiwillig versichert", typeof(decimal), 140, "C2"));

            // Each row's array follows the column order: label, then the compulsory value, then
            // the voluntary value.
            IListJN<object[]> values = new ListJN<object[]>();
            values.add(new object[] { "beitragspflichtige Einnahmen", szenario.getSumBeitragspflichtigeEinnPflicht(), szenario.getSumBeitragspflichtigeEinnFreiwillig() });
            // The compulsory cell is fixed at 0m because the scenario provides this sum only for
            // the voluntary case.
            values.add(new object[] { "beitragsfreie Einnahmen", 0m, szenario.getSumBeitragsfreieEinnFreiwillig() });
            values.add(new object[] { "Gesamtbeitrag KV/PV", pflicht.getGesamtbeitrag(), freiwillig.getGesamtbeitrag() });
            values.add(new object[] { "Anteil Rentenversicherungsträger", pflicht.getAnteilRVTraeger(), freiwillig.getAnteilRVTraeger() });
            values.add(new object[] { "Eigenanteil", pflicht.getEigenanteil(), freiwillig.getEigenanteil() });
            gridErgebnis.setData(columns, values);
        }

        #region getter / setter

        public void setUpdating(bool value)
        {
            this.updating = value;
        }

        public bool isUpdating()
        {
            return this.updating;
        }

        public void setFirstStart(bool value)
        {
            this.firstStart = value;
        }

        public bool isFirstStart()
        {
            return this.firstStart;
        }

        #endregion // getter / setter

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Die verwendeten Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            // Disposes the designer container only on an explicit dispose, not when called from a
            // finalizer.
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
            this.components = new System.ComponentModel.Container();
            this.lblStatus = new Label();
            this.gridErgebnis = new MainGrid();
            this.lblStatus.Location = new Point(10, 10);
            this.lblStatus.Size = new Size(540, 22);
            this.gridErgebnis.Location = new Point(10, 40);
            this.gridErgebnis.Size = new Size(545, 160);
            this.Controls.Add(this.lblStatus);
            this.Controls.Add(this.gridErgebnis);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        }

        #endregion

    }
}
