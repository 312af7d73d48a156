/*
 * Lists the employees of one employee group for individual consultation. A combo box offers all
 * groups of the current scenario, and fillDataTable builds the grid rows from the selected group,
 * with an optional filter by surname prefix. Clicking a row's "Einzelberatung" cell opens a modal
 * dialog for that employee, and editing the "Uebertragung" checkbox writes the flag back to the
 * employee. Every handler resolves the selected group through getMitarbeiterGruppeVALBEREL and
 * finds the employee by the hidden GUID column.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

using Common_Base.Application;

using Common_UI.ApplicationImplementation.Base;

using Infragistics.Win.UltraWinGrid;

using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Interfaces;
using EvnoTo.VALNENO.Model.Szenariodaten;

namespace DrateMex.VALNENOCustom
{
    public class Einzelberatung : Tool_UI.VALNENO.ApplicationControls.Einzelberatung
    {
        /// <summary>
        /// Set while the consultation dialog is open, so that further cell clicks are ignored until
        /// it has closed and the table has been rebuilt.
        /// </summary>
        private bool suspendGridClickEvent;
        private System.ComponentModel.IContainer components;

        #region Konstruktor

        /// <summary>
        /// Standardkonstruktor
        /// </summary>
        public Einzelberatung()
        {
            this.InitializeComponent();
            //Erstelle VisualStyles Ein
            this.setVisualStyle();

            AppContextProvider.getApplicationContext();


        }
        #endregion

        #region Methoden
        /// <summary>
        /// Load
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Groups without a designation are listed with a single space as their display text.
            foreach (MitarbeitergruppeVALBEREL mg in ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).getMitarbeitergruppen())
            {
                if (string.IsNullOrEmpty(mg.getBezeichnung()))
                {
                    cbMitarbeitergruppe.Items.Add(mg, " ");
                }
                else
                {
                    cbMitarbeitergruppe.Items.Add(mg, mg.getBezeichnung());
                }

                // Selects the first group; when the scenario has no groups the loop body never
                // runs and nothing is selected.
                cbMitarbeitergruppe.SelectedIndex = 0;                
            }
        }

        protected override void fillDataTable(DataTable dataTable)
        {
            MitarbeitergruppeVALBEREL gruppe = getMitarbeiterGruppeVALBEREL();
            // With no resolvable group the table stays empty.
            if (gruppe == null) return;
            foreach (MitarbeiterVALBEREL m in gruppe.getMitarbeiter())
            {
                if (rdbMitarbeiterSuche.Checked)
                {
                    // With search active, only surnames that start with the entered text are kept,
                    // compared case-sensitively. For example, "Mü" keeps "Müller" and drops
                    // "Maier", and an empty search text removes every row.
                    if (!(m.getName().StartsWith(txtMitarbeitername.Text) &&
                          !string.IsNullOrEmpty(txtMitarbeitername.Text)))
                    {
                        continue;
                    }
                }

                DataRow dataRow = dataTable.NewRow();
                dataRow["Anrede"] = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(m.getAnrede()).getText();
                dataRow["Vorname"] = m.getVorname();
                dataRow["Name"] = m.getName();
                dataRow["Geburtsdatum"] = m.getGeburtsdatum().getDateTime();
                // The fixed text is what the user clicks; mainGrid1_ClickCell reacts to this
                // column key.
                dataRow["Einzelberatung"] = "Öffnen";
                dataRow["Uebertragung"] = m.isUebertragung();
                // The GUID column is how the cell handlers find the employee behind a row.
                dataRow["GUID"] = m.getGuid();
                dataTable.Rows.Add(dataRow);
            }
        }



        private MitarbeitergruppeVALBEREL getMitarbeiterGruppeVALBEREL()
        {
            var mitarbeitergruppeGuid = string.Empty;
            var gewaehlteGruppe = this.cbMitarbeitergruppe.Value as IMitarbeiterGruppe;
            if (gewaehlteGruppe != null)
            {
                mitarbeitergruppeGuid = gewaehlteGruppe.getGuid();
            }

            // When the combo value is not a group, an empty GUID is passed, and the result is
            // whatever findGroupVALBEREL returns for it.
            return ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).findGroupVALBEREL(mitarbeitergruppeGuid);
        }

        /// <summary>
        /// CheckBox Bezahlt_Uebertragung
        /// </summary>
        protected override void mainGrid1_CellChange(object sender, CellEventArgs e)
        {
            if (e.Cell.Column.Key == "Uebertragung")
            { 
                var sMitarbeiterGuid = (string) e.Cell.Row.Cells["GUID"].Value;
                var mitarbeiter = ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).findMitarbeiterVALBEREL(getMitarbeiterGruppeVALBEREL(), sMitarbeiterGuid);
                // The cell text is parsed with bool.Parse, so it must read "True" or "False" in
                // any casing; any other text throws.
                mitarbeiter.setUebertragung(bool.Parse(e.Cell.Text));
            }
        }

        protected override void mainGrid1_ClickCell(object sender, ClickCellEventArgs e)
        {
            if (this.suspendGridClickEvent)
            {
                return;
            }
            if (e.Cell.Column.Key =="Einzelberatung")
            {
                this.suspendGridClickEvent = true;
                var sMitarbeiterGuid = (string) e.Cell.Row.Cells["GUID"].Value;
                var mitarbeiter = ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).findMitarbeiterVALBEREL(getMitarbeiterGruppeVALBEREL(), sMitarbeiterGuid);
                var mitarbeitergruppe = getMitarbeiterGruppeVALBEREL();
                Rententyp rententyp = mitarbeitergruppe.getRententyp();
                EinzelberatungDialogVALBEREL dialog = new EinzelberatungDialogVALBEREL(mitarbeiter, rententyp, mitarbeitergruppe);
                // The dialog is modal; afterwards the table is rebuilt and the data is marked as
                // changed, even when nothing was edited.
                dialog.ShowDialog();
                this.createDataTable();
                this.baseController.SetDataChanged(true);
                this.suspendGridClickEvent = false;
            }
        }

        protected override void btnUebernahme_Click(object sender, EventArgs e)
        {
            var mitarbeitergruppe = getMitarbeiterGruppeVALBEREL();
            // The takeover dialog opens only when the base check accepts the group, and it
            // receives the current search settings along with the group.
            var b = base.checkMitarbeitergruppeExists(mitarbeitergruppe);

            if (b)
            {
                var dialog = new Kundenuebernahme(mitarbeitergruppe, this.rdbMitarbeiterSuche.Checked, this.txtMitarbeitername.Text);
                dialog.ShowDialog();
            }
        }


        #endregion

        #region visual methodes

        /// <summary>
        /// Dispose
        /// </summary>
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
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.Name = "Einzelberatung";
            this.ResumeLayout(false);
        }
        #endregion

    }
}
