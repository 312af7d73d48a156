/*
 * Binds one contract record to the form: setData stores the record, the host IControl and the
 * warning flag, then fillGUI copies every value into the editors. Each Validated or CheckedChanged
 * handler then writes one field back through its setter and calls control.DataUpdated, so the
 * record and host stay current field by field. The exclamation marks are recomputed only inside
 * fillGUI; the per-field handlers leave them as they are.
 */
using System;
using System.Windows.Forms;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model;
using Common_Core.Util;
using Common_Base.Application;
using EvraRia.Util;
using Common_UI.Application.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;

namespace DrateMex.TORRAREL.CustomControls
{
    public partial class VertragTORRAREL : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        /// <summary>
        /// The record being edited; fillGUI reads from it and every handler writes into it.
        /// </summary>
        private VertragsdatenTORRAREL vertragsdatenTORRAREL;
        /// <summary>
        /// Host notified through DataUpdated after each write-back, including the write-backs that
        /// fillGUI triggers through the radio buttons.
        /// </summary>
        IControl control;
        /// <summary>
        /// When false, every exclamation mark stays hidden whatever the field contents are.
        /// </summary>
        private bool showexclamationMark;

        public VertragTORRAREL()
        {
            InitializeComponent();
            Common_Base.Application.AppContextProvider.getApplicationContext();
        }

        /// <summary>
        /// Must be called before any field is edited. Every handler dereferences vertragsdatenTORRAREL
        /// and control, which stay null until this runs.
        /// </summary>
        public void setData(VertragsdatenTORRAREL vertragsdatenTORRAREL1, bool showPA, IControl control1, bool showexclamationMark1)
        {
            this.vertragsdatenTORRAREL = vertragsdatenTORRAREL1;
            control = control1;
            showexclamationMark = showexclamationMark1;

            // Without the partner option only two choices remain, so the first radio button gets
            // the shorter "ja" caption.
            rdbPA.Visible = showPA;

            if (showPA)
            {

                rdbVI.Text = "ja, für den Interessenten";

            }
            else
            {

                rdbVI.Text = "ja";

            }

            fillGUI();
        }


        public override void fillGUI()
        {
            txtTitel.Value = this.vertragsdatenTORRAREL.getTitel();
            txtVorname.Value = this.vertragsdatenTORRAREL.getVorname();
            txtName.Value = this.vertragsdatenTORRAREL.getName();
            // Dates come out of the record through getDateTime and are pushed into the editors'
            // Value, while the handlers read them back from Text.
            deGeburtsdatum.Value = this.vertragsdatenTORRAREL.getGeburtsdatum().getDateTime();
            txtFirma.Value = this.vertragsdatenTORRAREL.getFirma();
            txtStrasse.Value = this.vertragsdatenTORRAREL.getStrasse();
            txtPLZ.Value = this.vertragsdatenTORRAREL.getPLZ();
            txtOrt.Value = this.vertragsdatenTORRAREL.getOrt();
            txtVertragsnummer.Value = this.vertragsdatenTORRAREL.getVertragsnummer();
            deVertragsablaufdatum.Value = this.vertragsdatenTORRAREL.getVertragsablaufdatum().getDateTime();
            neAuszahlungssumme.Value = this.vertragsdatenTORRAREL.getAuszahlungssumme();
            deVertragsstandmitteilung.Value = this.vertragsdatenTORRAREL.getVertragsstandmitteilung().getDateTime();

            // Each mark means "field is empty" and is read from the editor text just assigned, so
            // it reflects the stored value, not later typing.
            exclamationMarkVorname.Visible = string.IsNullOrEmpty(txtVorname.Text) && this.showexclamationMark;
            exclamationMarkName.Visible = string.IsNullOrEmpty(txtName.Text) && this.showexclamationMark;
            exclamationMarkFirma.Visible = string.IsNullOrEmpty(txtFirma.Text) && this.showexclamationMark;
            exclamationMarkStrasse.Visible = string.IsNullOrEmpty(txtStrasse.Text) && this.showexclamationMark;
            // The postal code mark is stricter: a non-empty value that fails
            // ValidationTools.isGermanZipcode also raises it.
            exclamationMarkPlz.Visible = (string.IsNullOrEmpty(txtPLZ.Text) || !ValidationTools.isGermanZipcode(txtPLZ.Text)) && this.showexclamationMark;
            exclamationMarkOrt.Visible = string.IsNullOrEmpty(txtOrt.Text) && this.showexclamationMark;
            exclamationMarkVertragsnummer.Visible = string.IsNullOrEmpty(txtVertragsnummer.Text) && this.showexclamationMark;

            // This mark uses the stored amount, not the editor text, so an amount of 0 is flagged
            // just like a missing one.
            exclamationMarkAuszahlungssumme.Visible = this.vertragsdatenTORRAREL.getAuszahlungssumme() <= 0 && this.showexclamationMark;

            // Setting Checked here raises CheckedChanged whenever the state actually changes, so
            // filling the form can call setZuordung and then DataUpdated. A Zuordnung other than
            // V, P or null leaves the radio buttons untouched.
            if (this.vertragsdatenTORRAREL.getZuordnung() == VIPA.V)
            {
                rdbVI.Checked = true;
                rdbPA.Checked = false;
                rdbNein.Checked = false;
            }
            else if (this.vertragsdatenTORRAREL.getZuordnung() == VIPA.P)
            {
                rdbVI.Checked = false;
                rdbPA.Checked = true;
                rdbNein.Checked = false;
            }
            else if (this.vertragsdatenTORRAREL.getZuordnung() == null)
            {
                rdbVI.Checked = false;
                rdbPA.Checked = false;
                rdbNein.Checked = true;
            }

        }



        private void txtTitel_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setTitel(txtTitel.Text);
            control.DataUpdated();
        }

        private void txtVorname_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setVorname(txtVorname.Text);
            control.DataUpdated();
        }

        private void txtName_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setName(txtName.Text);
            control.DataUpdated();
        }

        private void deGeburtsdatum_Validated(object sender, EventArgs e)
        {
            // The editor's Text is parsed rather than its Value; what reaches the record for
            // unparseable text depends on DateTimeJN.tryParse.
            vertragsdatenTORRAREL.setGeburtsdatum(DateTimeJN.tryParse(deGeburtsdatum.Text));
            control.DataUpdated();
        }

        private void txtVertragsnummer_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setVertragsnummer(txtVertragsnummer.Text);
            control.DataUpdated();
        }

        private void deVertragsablaufdatum_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setVertragsablaufdatum(DateTimeJN.tryParse(deVertragsablaufdatum.Text));
            control.DataUpdated();
        }

        private void txtFirma_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setFirma(txtFirma.Text);
            control.DataUpdated();
        }

        private void txtStrasse_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setStrasse(txtStrasse.Text);
            control.DataUpdated();
        }

        private void txtPLZ_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setPLZ(txtPLZ.Text);
            control.DataUpdated();
        }

        private void txtOrt_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setOrt(txtOrt.Text);
            control.DataUpdated();
        }

        private void deVertragsstandmitteilung_Validated(object sender, EventArgs e)
        {
            vertragsdatenTORRAREL.setVertragsstandmitteilung(DateTimeJN.tryParse(deVertragsstandmitteilung.Text));
            control.DataUpdated();
        }

        private void neAuszahlungssumme_Validated(object sender, EventArgs e)
        {
            // A negative amount is never stored. For example, entering -5 shows the dialog, and
            // fillGUI then puts the previously stored amount back into the editor.
            if (neAuszahlungssumme.Value < 0.0m)
            {
                CustomMessageBox cm = new CustomMessageBox("Der Beitrag muss größer oder gleich 0 sein.", "Hinweis");

                cm.ShowDialog(this);
                // Re-filling also resets every other editor from the record and recomputes all
                // marks.
                fillGUI();
            }
            else
            {
                vertragsdatenTORRAREL.setAuszahlungssumme(this.neAuszahlungssumme.Value);
            }
            // Called on both branches, so the host is notified even when the entry was rejected.
            control.DataUpdated();
        }

        private void rdbVI_CheckedChanged(object sender, System.EventArgs e)
        {
            setZuordung();
        }

        private void rdbPA_CheckedChanged(object sender, System.EventArgs e)
        {
            setZuordung();
        }

        private void rdbNein_CheckedChanged(object sender, System.EventArgs e)
        {
            setZuordung();
        }

        /// <summary>
        /// Maps the radio state to the record: V for rdbVI, P for rdbPA, null for rdbNein. The
        /// checks run in sequence, so if two were ever checked together, the later one would win.
        /// With none checked, nothing is written, yet DataUpdated is still called.
        /// </summary>
        private void setZuordung()
        {
            if (rdbVI.Checked)
            {
                vertragsdatenTORRAREL.setZuordnung(VIPA.V);
            }

            if (rdbPA.Checked)
            {
                vertragsdatenTORRAREL.setZuordnung(VIPA.P);
            }

            if (rdbNein.Checked)
            {
                vertragsdatenTORRAREL.setZuordnung(null);
            }
            control.DataUpdated();
        }

        private void btnInfoWiederanlage_Click(object sender, EventArgs e)
        {
            // The first argument is the key for the info text; the two identical strings that
            // follow go to openInfoBox unchanged.
            this.openInfoBox("InfoTORRARELWiederanlage", "Wiederanlage der Auszahlung",
                "Wiederanlage der Auszahlung");
        }
    }
}
