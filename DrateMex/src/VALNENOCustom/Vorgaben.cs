/*
 * Provides the VALBEREL version of the employee-group list. It fills the grid from the scenario's
 * VALBEREL groups and opens BerechnungsvorgabenVALBEREL to create or edit a group. A row is
 * matched to its group by the value in the active row's first cell, which is passed to
 * findGroupVALBEREL. DataUpdated runs after every create, edit or delete so the grid shows the
 * current groups.
 */
using System;
using System.Windows.Forms;
using Tool_UI.VALNENO.ApplicationControls;       //für abgeleitete Klasse
using EvnoTo.VALNENO.Model;
using EvnoTo.VALNENO.Model.Szenariodaten;
using Infragistics.Win.UltraWinGrid;
using Common_UI.ApplicationFrames;
using Tool_Core.VALNENO.Model.Szenariodaten;

namespace DrateMex.VALNENOCustom
{
    /// <summary>
    /// Lists the employee groups of the VALBEREL scenario. Every cast assumes the customer's scenario is
    /// a VALNENOSzenarioVALBEREL.
    /// </summary>
    public class Vorgaben : Tool_UI.VALNENO.ApplicationControls.Vorgaben
    {
        public Vorgaben()
            : base()
        {
        }

        protected override void fillGrid()
        {
            // The rows come from getGridValues typed to MitarbeitergruppeVALBEREL, applied to the
            // scenario's group list, together with the base grid description.
            this.mainGrid1.setData(getGridDescription(), getGridValues<MitarbeitergruppeVALBEREL>(((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).getMitarbeitergruppen()));
        }

        protected override void btnNeu_Click(object sender, EventArgs e)
        {
            // A new, empty group is passed with false, while editing passes an existing group with
            // true.
            BerechnungsvorgabenVALBEREL dialog = new BerechnungsvorgabenVALBEREL(new MitarbeitergruppeVALBEREL(), false);
            dialog.ShowDialog();

            DataUpdated();
        }

        protected override int countMitarbeiter(Mitarbeitergruppe mitarbeitergruppe)
        {
            // The cast throws if the base passes a group that is not a MitarbeitergruppeVALBEREL.
            MitarbeitergruppeVALBEREL gruppeVALBEREL = (MitarbeitergruppeVALBEREL)mitarbeitergruppe;
            // The employee count shown for a group is the size of its VALBEREL employee list.
            return gruppeVALBEREL.getMitarbeiter().size();
        }

        protected override void btnLoeschen_Click(object sender, EventArgs e)
        {
            // The group is looked up before the confirmation prompt; the lookup returns null when
            // no group matches the row's first cell.
            Mitarbeitergruppe mitarbeitergruppe = ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).findGroupVALBEREL((string)mainGrid1.DisplayLayout.ActiveRow.Cells[0].Value);

            CustomMessageBox answer = new CustomMessageBox("Soll die ausgewählte Mitarbeitergruppe wirklich gelöscht werden?", "Löschen", true, "Ja", "Nein");
            DialogResult ergebnis = answer.ShowDialog();

            // The group is removed only when the user confirms with OK and the lookup found it,
            // but DataUpdated runs in every case.
            if (ergebnis == DialogResult.OK)
            {
                if (mitarbeitergruppe != null)
                {
                    ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).getMitarbeitergruppen().remove((MitarbeitergruppeVALBEREL)mitarbeitergruppe);
                }
            }

            DataUpdated();
        }

        /// <summary>
        /// Both the edit button and a double-click on a row go through mitarbeitgruppeBearbeiten,
        /// so the two actions behave the same.
        /// </summary>
        protected override void btnBearbeiten_Click(object sender, EventArgs e)
        {
            mitarbeitgruppeBearbeiten();
        }

        protected override void mainGrid1_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
        {

            mitarbeitgruppeBearbeiten();

        }

        private void mitarbeitgruppeBearbeiten()
        {
            Mitarbeitergruppe mitarbeitergruppe = ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).findGroupVALBEREL((string)mainGrid1.DisplayLayout.ActiveRow.Cells[0].Value);

            // If no group matches the active row, no dialog opens, but the grid is still
            // refreshed.
            if (mitarbeitergruppe != null)
            {
                BerechnungsvorgabenVALBEREL dialog = new BerechnungsvorgabenVALBEREL((MitarbeitergruppeVALBEREL)mitarbeitergruppe, true);
                dialog.ShowDialog();
            }

            DataUpdated();
        }

    }
}
