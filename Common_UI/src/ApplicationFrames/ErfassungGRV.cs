/*
 * Shows a dialog for editing the first statutory pension entry of the person chosen by the given
 * assignment, and undoes the edits if the dialog is cancelled. The constructor records the
 * original values, then fillGUI hands the pension object to the embedded control and sets the
 * assignment row and group title. The radio buttons can move the pension between the interested
 * party and the partner, and each move refills the form. OK leaves every change on the shared
 * model. A close whose DialogResult is Cancel writes the recorded values back in FormClosing.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Edits the statutory pension of one person. The constructor snapshots every value the
    /// embedded control can change, so a cancelled dialog can write them back.
    /// </summary>
    public class ErfassungGRV : UIDetailmasken
    {
        private readonly int alterGewuenschterRenteneintrittGRV_old;
        private readonly int anzahlSchulHochschuljahreUeber17_old;
        private readonly GesetzlicheRente gesetzlicheRente;
        private readonly decimal mBekannteGesetzlicheAltersrente_old;
        private readonly decimal mBekannteGesetzlicheRegelaltersrente_old;
        private readonly decimal mBekannteGesetzlicheRentenhoeheHalbwaisenrente_old;
        private readonly decimal mBekannteGesetzlicheRentenhoeheWitwenrente_old;
        private readonly decimal mBekannteGesetzlicheVolleErwerbsminderungsrente_old;
        private readonly bool showVIPA;
        private readonly decimal mSteigerungGesetzlicheRente_old;
        private readonly bool mVorgabeAlterRentenbeginn_old;
        private readonly VorgabeGesetzlicheRente mVorgabeGesetzlicheRente_old;
        /// <summary>
        /// Nullable, like the assignment the constructor is given. FormClosing restores it before
        /// anything else, because the person lookups during restore depend on it.
        /// </summary>
        private readonly VIPA? mVipa_old;

        /// <summary>
        /// Raised while fillGUI runs, so that the CheckedChanged handler ignores events caused by
        /// code setting Checked.
        /// </summary>
        private bool updating;

        private IContainer components;
        protected UCGesetzlicheRente gesetzlicheRente1;
        private UltraPanel flowLayoutPanel1;
        private UltraPanel pnlZuordnung;
        private RadioButton rdbInteressent;
        private RadioButton rdbEhepartner;
        private UltraLabel label1;
        private UltraGroupBox gbVIPA;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// vipa selects both the person and that person's pension. showVIPA1 decides whether the
        /// user may change the assignment.
        /// </summary>
        public ErfassungGRV(VIPA? vipa, bool showVIPA1)
        {
            // Must run first: the constructor and fillGUI use the controls it creates.
            InitializeComponent();

            registerKeyEventHandler(this);
            setVisualStyle();

            showVIPA = showVIPA1;
            // Only the first statutory pension entry of the given person is edited.
            gesetzlicheRente = (GesetzlicheRente) Kunde.getVersorgungssituation()
                .getVersorgungsweg(VersorgungswegType.GESETZLICHE_RENTE, vipa).get(0);
            // School years and the pension increase are stored on the person, not on the pension
            // object, so they are captured and restored separately.
            anzahlSchulHochschuljahreUeber17_old =
                Kunde.getPerson(vipa).getGrunddaten().getAnzahlSchulHochschuljahreUeber17();
            mBekannteGesetzlicheAltersrente_old = gesetzlicheRente.getBekannteGesetzlicheAltersrente();
            mBekannteGesetzlicheVolleErwerbsminderungsrente_old =
                gesetzlicheRente.getBekannteGesetzlicheVolleErwerbsminderungsrente();
            mBekannteGesetzlicheRentenhoeheWitwenrente_old =
                gesetzlicheRente.getBekannteGesetzlicheRentenhoeheWitwenrente();
            mBekannteGesetzlicheRentenhoeheHalbwaisenrente_old =
                gesetzlicheRente.getBekannteGesetzlicheRentenhoeheHalbwaisenrente();
            mBekannteGesetzlicheRegelaltersrente_old = gesetzlicheRente.getBekannteGesetzlicheRegelaltersrente();
            mSteigerungGesetzlicheRente_old = Kunde.getPerson(vipa).getSozialversicherungsdaten().getSteigerungGesetzlicheRente();
            mVorgabeAlterRentenbeginn_old = gesetzlicheRente.isVorgabeAlterRentenbeginn();
            mVorgabeGesetzlicheRente_old = gesetzlicheRente.getVorgabeGesetzlicheRente();
            alterGewuenschterRenteneintrittGRV_old = gesetzlicheRente.getAlterGewuenschterRenteneintrittGRV();
            mVipa_old = gesetzlicheRente.getVipa();

            // The panel is removed from the flow panel, not just hidden, so the flow layout no
            // longer places it.
            if (!showVIPA)
            {
                flowLayoutPanel1.ClientArea.Controls.Remove(pnlZuordnung);
            }

            // Runs after the snapshot is taken, so the recorded values are the ones that existed
            // before the dialog opened.
            fillGUI();
        }

        private void fillGUI()
        {
            // Setting Checked below raises CheckedChanged, which calls this method again. The flag
            // stops that re-entry and keeps the handler from writing the assignment back while the
            // form is being filled.
            if (updating)
            {
                return;
            }
            updating = true;

            if (showVIPA)
            {
                // The designer creates this panel hidden, so it has to be shown explicitly.
                pnlZuordnung.Visible = true;
                rdbInteressent.Checked = gesetzlicheRente.getVipa() == VIPA.INTERESSENT;
                // Any assignment other than INTERESSENT shows as partner, so exactly one button is
                // checked.
                rdbEhepartner.Checked = gesetzlicheRente.getVipa() != VIPA.INTERESSENT;
            }
            else
            {
                pnlZuordnung.Visible = false;
            }

            // The group title follows the current assignment even when the radio row has been
            // removed.
            if (gesetzlicheRente.getVipa() == VIPA.INTERESSENT)
            {
                gbVIPA.Text = "Interessent";
            }
            else
            {
                gbVIPA.Text = "Partner";
            }

            // Hands the pension to the embedded control after the assignment controls are set, so
            // the control shows the current assignment's data.
            gesetzlicheRente1.setData(gesetzlicheRente);

            updating = false;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // An OK result makes FormClosing skip the restore, so the edits stay in the model.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // A Cancel result is what makes FormClosing restore the snapshot.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Wired only to the Interessent button. Both buttons share one container, so checking
        /// Partner unchecks Interessent, and that raises this event. For example, a pension
        /// assigned to INTERESSENT whose user clicks Partner reaches the second branch, is set to
        /// EHEPARTNER, and the refill then titles the group "Partner".
        /// </summary>
        private void rdbInteressent_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // Acts only when exactly one button is checked. A passing state where both or neither
            // are checked leaves the assignment unchanged and only refreshes the form.
            if (rdbInteressent.Checked && !rdbEhepartner.Checked)
            {
                gesetzlicheRente.setVipa(VIPA.INTERESSENT);
            }
            else if (!rdbInteressent.Checked && rdbEhepartner.Checked)
            {
                gesetzlicheRente.setVipa(VIPA.EHEPARTNER);
            }
            // Refreshes the group title and the embedded control after any change of assignment.
            fillGUI();
        }

        private void GesetzlicheRente_FormClosing(object sender, FormClosingEventArgs e)
        {
            // This covers any close that leaves DialogResult at Cancel, not only the cancel
            // button. The assignment is restored first, so the person is looked up by the original
            // assignment.
            if (DialogResult == DialogResult.Cancel)
            {
                gesetzlicheRente.setVipa(mVipa_old);
                Kunde.getPerson(gesetzlicheRente.getVipa())
                    .getGrunddaten()
                    .setAnzahlSchulHochschuljahreUeber17(anzahlSchulHochschuljahreUeber17_old);
                Kunde.getPerson(gesetzlicheRente.getVipa())
                    .getSozialversicherungsdaten()
                    .setSteigerungGesetzlicheRente(mSteigerungGesetzlicheRente_old);

                // Restores the values the constructor read from the pension itself. The argument
                // order must match the order setValues expects.
                gesetzlicheRente.setValues(mBekannteGesetzlicheAltersrente_old,
                    mBekannteGesetzlicheVolleErwerbsminderungsrente_old, mBekannteGesetzlicheRentenhoeheWitwenrente_old,
                    mBekannteGesetzlicheRentenhoeheHalbwaisenrente_old, mBekannteGesetzlicheRegelaltersrente_old,
                    mVorgabeAlterRentenbeginn_old, mVorgabeGesetzlicheRente_old,
                    alterGewuenschterRenteneintrittGRV_old);
            }
        }

        /// <summary>
        /// Disposes the designer container, which owns the flow layout manager, before the base
        /// form.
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
        /// Builds and lays out the controls and wires the click, CheckedChanged and FormClosing
        /// handlers. The Suspend/Begin calls at the top are paired with the Resume/End calls at the
        /// bottom.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            gesetzlicheRente1 = new UCGesetzlicheRente();
            flowLayoutPanel1 = new UltraPanel();
            pnlZuordnung = new UltraPanel();
            label1 = new UltraLabel();
            rdbEhepartner = new RadioButton();
            rdbInteressent = new RadioButton();
            gbVIPA = new UltraGroupBox();
            ultraFlowLayoutManager1 = new UltraFlowLayoutManager(components);
            pnlHeader.ClientArea.SuspendLayout();
            pnlHeader.SuspendLayout();
            flowLayoutPanel1.ClientArea.SuspendLayout();
            flowLayoutPanel1.SuspendLayout();
            pnlZuordnung.ClientArea.SuspendLayout();
            pnlZuordnung.SuspendLayout();
            ((ISupportInitialize) gbVIPA).BeginInit();
            gbVIPA.SuspendLayout();
            ((ISupportInitialize) ultraFlowLayoutManager1).BeginInit();
            SuspendLayout();

            pnlHeader.Size = new Size(570, 32);

            lblTitel.Size = new Size(94, 13);
            lblTitel.Text = "Gesetzliche Rente";

            btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            btnAbbrechen.Location = new Point(311, 473);
            btnAbbrechen.Click += btnAbbrechen_Click;

            btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            btnOk.Location = new Point(181, 473);
            btnOk.Click += btnOk_Click;

            gesetzlicheRente1.Location = new Point(6, 19);
            gesetzlicheRente1.Name = "gesetzlicheRente1";
            gesetzlicheRente1.Size = new Size(543, 374);
            gesetzlicheRente1.Style = null;
            gesetzlicheRente1.TabIndex = 4;

            flowLayoutPanel1.ClientArea.Controls.Add(pnlZuordnung);
            flowLayoutPanel1.ClientArea.Controls.Add(gbVIPA);
            flowLayoutPanel1.Location = new Point(3, 38);
            flowLayoutPanel1.Name = "flowLayoutPanel1";
            flowLayoutPanel1.Size = new Size(564, 431);
            flowLayoutPanel1.TabIndex = 6;

            pnlZuordnung.BackColorInternal = SystemColors.Control;
            pnlZuordnung.ClientArea.Controls.Add(label1);
            pnlZuordnung.ClientArea.Controls.Add(rdbEhepartner);
            pnlZuordnung.ClientArea.Controls.Add(rdbInteressent);
            pnlZuordnung.Location = new Point(30, 5);
            pnlZuordnung.Name = "pnlZuordnung";
            pnlZuordnung.Size = new Size(504, 22);
            pnlZuordnung.TabIndex = 0;
            pnlZuordnung.Visible = false;

            label1.Location = new Point(6, 0);
            label1.Name = "label1";
            label1.Size = new Size(141, 22);
            label1.TabIndex = 2;
            label1.Text = "Zuordnung:";

            rdbEhepartner.Location = new Point(367, 0);
            rdbEhepartner.Name = "rdbEhepartner";
            rdbEhepartner.Size = new Size(135, 22);
            rdbEhepartner.TabIndex = 1;
            rdbEhepartner.TabStop = true;
            rdbEhepartner.Text = "Partner";

            rdbInteressent.Location = new Point(196, 0);
            rdbInteressent.Name = "rdbInteressent";
            rdbInteressent.Size = new Size(124, 22);
            rdbInteressent.TabIndex = 0;
            rdbInteressent.TabStop = true;
            rdbInteressent.Text = "Interessent";
            rdbInteressent.CheckedChanged += rdbInteressent_CheckedChanged;

            gbVIPA.Controls.Add(gesetzlicheRente1);
            gbVIPA.Location = new Point(5, 32);
            gbVIPA.Name = "gbVIPA";
            gbVIPA.Size = new Size(555, 396);
            gbVIPA.TabIndex = 32;
            gbVIPA.Text = "groupBox1";

            ultraFlowLayoutManager1.ContainerControl = flowLayoutPanel1.ClientArea;

            AutoScaleMode = AutoScaleMode.None;
            ClientSize = new Size(570, 505);
            Controls.Add(flowLayoutPanel1);
            Name = "ErfassungGRV";
            Titel = "Gesetzliche Rente";
            FormClosing += GesetzlicheRente_FormClosing;
            Controls.SetChildIndex(flowLayoutPanel1, 0);
            Controls.SetChildIndex(pnlHeader, 0);
            Controls.SetChildIndex(btnAbbrechen, 0);
            Controls.SetChildIndex(btnOk, 0);
            pnlHeader.ClientArea.ResumeLayout(false);
            pnlHeader.ClientArea.PerformLayout();
            pnlHeader.ResumeLayout(false);
            flowLayoutPanel1.ClientArea.ResumeLayout(false);
            flowLayoutPanel1.ResumeLayout(false);
            pnlZuordnung.ClientArea.ResumeLayout(false);
            pnlZuordnung.ResumeLayout(false);
            ((ISupportInitialize) gbVIPA).EndInit();
            gbVIPA.ResumeLayout(false);
            ((ISupportInitialize) ultraFlowLayoutManager1).EndInit();
            ResumeLayout(false);
        }
    }
}
