/*
 * Edits one other provision expense in a single row: label, amount, payment frequency and a
 * read-only yearly total. The constructor that takes the expense fills the frequency list and the
 * fields from it. Later changes to amount or frequency are written straight into that expense
 * object, and the total is then read back through getBeitragProJahr.
 */
using System;
using Common_Base.Application;
using Common_Core.Basisklassen.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.Collection;
using Tool_Core.WELDEBEX.Model.SzenarioDaten;

namespace Tool_UI.WELDEBEX.CustomControls.Einkommen
{
    public partial class ErfassungSonstigerVorsorgaufwand : UIBasisControl
    {
        SonstigerVorsorgeaufwand sonstigerVorsorgeaufwand;

        /// <summary>
        /// Leaves the expense unset, although both value-change handlers write to it.
        /// </summary>
        public ErfassungSonstigerVorsorgaufwand()
        {
            //Initialisierung der Controls
            InitializeComponent();
        }

        public ErfassungSonstigerVorsorgaufwand(SonstigerVorsorgeaufwand sva)
        {
            this.sonstigerVorsorgeaufwand = sva;
            InitializeComponent();

            // Each key is the number of payments per year for its label, for example 4 for
            // quarterly. Through ValueMember it becomes the combo's value.
            ListJN<KeyValuePairJN<int, String>> combo = new ListJN<KeyValuePairJN<int, string>>();
            combo.add(new KeyValuePairJN<int, string>(1, "pro Jahr"));
            combo.add(new KeyValuePairJN<int, string>(2, "pro Halbjahr"));
            combo.add(new KeyValuePairJN<int, string>(4, "pro Quartal"));
            combo.add(new KeyValuePairJN<int, string>(12, "pro Monat"));
            cbBeitragZahlungsweise.DataSource = combo;

            this.cbBeitragZahlungsweise.Value = sva.getZahlungsweise();
            this.naBeitraegeEingabe.Value = sva.getBetrag();
            this.naBeitragSum.Value = sva.getBeitragProJahr();

            // Replaces the designer's placeholder label with the expense's own text.
            this.label2.Text = sva.getText();
            
        }

        private void naBeitraegeEingabe_ValueChanged(object sender, EventArgs e)
        {
            this.sonstigerVorsorgeaufwand.setBetrag(this.naBeitraegeEingabe.Value);
            // The total is computed by the expense, so the displayed sum always follows its rules.
            this.naBeitragSum.Value = this.sonstigerVorsorgeaufwand.getBeitragProJahr();
        }

        private void cbBeitragZahlungsweise_ValueChanged(object sender, EventArgs e)
        {
            // Value must hold one of the int keys; an empty selection would fail the unboxing
            // cast.
            this.sonstigerVorsorgeaufwand.setZahlungsweise((int)this.cbBeitragZahlungsweise.Value);
            this.naBeitragSum.Value = this.sonstigerVorsorgeaufwand.getBeitragProJahr();
        }

    }
}
