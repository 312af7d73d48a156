/*
 * Extends the base risk-question screen with a desired-pension question and a cover-end-age
 * choice. The constructor hides the base panels this screen does not use, shows either the
 * questions or the blocking notice, and moves the two added panels into the flow panel.
 * DataUpdated repeats the blocking check, picks the notice text, reads the desired pension from
 * the ROPT scenario and rebuilds the age list from program limits and birth year. Pension edits
 * are clamped in neRente_Validated and stored back in the scenario; age choices reach the base
 * data through the combo's ValueChanged handler. Kunde.getSzenario() is cast to ROPTSzenario, so
 * the scenario must be of that type.
 */
using EvnoTo.BIO.Types.Enum;
using EvnoTo.ROPT.Model.Szenariodaten;
using Common_Base_Calc.Types.Enums;
using Common_UI.ButtonControls;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.ROPT.ApplicationControls
{
    /// <summary>
    /// Risk question screen extended by desired pension and cover end age; replaces the questions
    /// with a notice when advice is blocked.
    /// </summary>
    public class RisikofragenROPT : DrateMex.BIO.ApplicationControls.Risikofragen
    {
        #region Properties

        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraLabel label10;
        /// <summary>
        /// Row for the desired pension question: label11, infoButton1 and the currency input
        /// neRente.
        /// </summary>
        public Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel label11;
        protected InfoButton infoButton1;
        public Common_UI.Components.Input.CurrencyInput neRente;
        /// <summary>
        /// Row for the cover end age: label12, the combo and infoRentenbeginn.
        /// </summary>
        public Infragistics.Win.Misc.UltraPanel pnlRentenbeginn;
        private Infragistics.Win.Misc.UltraLabel label12;
        protected Common_UI.ButtonControls.InfoButton infoRentenbeginn;
        /// <summary>
        /// Drop-down list of whole ages filled in DataUpdated; its Value is read back as an Int32.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;

        #endregion

        #region Constructors

        /// <summary>
        /// The added controls are built by InitializeComponent first, because the rest of the
        /// constructor sets their visibility and moves them.
        /// </summary>
        public RisikofragenROPT()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            pnlMotorCyclist.Visible = false;
            pnlImmobilieAbbezahlt.Visible = false;
            panel1.Visible = false;
            panel3.Visible = false;
            panel5.Visible = false;
            panel6.Visible = false;

            //Button zum Zurücksetzen ausblenden
            btnAngabenZuruecksetzen.Visible = false;

            // Same student/age rule as the personal-data screen; groupBox2 holds the blocking
            // notice instead of the questions.
            Berufsgruppe? berufsgruppe = Kunde.getInteressent().getBerufsgruppe();
            // This check runs once, when the screen is built; DataUpdated repeats it so that a
            // later change of occupation group or age switches the view again.
            if (berufsgruppe == Berufsgruppe.StudentAus30_47a || Kunde.getInteressent().getAlter() <= 5)
            {
                groupBox1.Visible = false;
                groupBox2.Visible = true;
            }
            else
            {
                groupBox1.Visible = true;
                groupBox2.Visible = false;
            }

            // Both panels are moved into the flow panel so they line up after the risk questions.
            flpRisikofragen.ClientArea.Controls.Add(panel2);
            flpRisikofragen.ClientArea.Controls.Add(pnlRentenbeginn);
        }

        #endregion

        #region Events

        /// <summary>
        /// Base data is refreshed first, then this screen's visibility, notice, pension value and
        /// age list are set from the current model.
        /// </summary>
        public override void DataUpdated()
        {
            base.DataUpdated();
            Berufsgruppe? berufsgruppe = Kunde.getInteressent().getBerufsgruppe();
            if (berufsgruppe == Berufsgruppe.StudentAus30_47a || Kunde.getInteressent().getAlter() <= 5)
            {
                groupBox1.Visible = false;
                groupBox2.Visible = true;
                // In the blocked case label10 in groupBox2 carries the message, so the base notice
                // label is hidden.
                lblHinweis.Visible = false;
            }
            else
            {
                groupBox1.Visible = true;
                groupBox2.Visible = false;

                // The two Rot checks can both apply; the index 2 check runs later, so its text
                // replaces the index 3 text. For example, with both entries Rot the label shows
                // the basic-abilities insurance text.
                if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) == Ampel.Rot)
                {
                    lblHinweis.Visible = true;
                    lblHinweis.Text = "Aufgrund Ihrer Berufsauswahl oder Ihres Alters ist die Umsetzung des Berufsunfähigkeitsschutzes nicht möglich, eine weitere Beratung kann daher nicht durchgeführt werden.";
                }
                if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) == Ampel.Rot)
                {
                    lblHinweis.Visible = true;
                    lblHinweis.Text = "Aufgrund Ihrer Berufsauswahl ist die Umsetzung der Grundfähigkeitsversicherung nicht möglich, eine weitere Beratung kann daher nicht durchgeführt werden.";
                }
                // Checked last, so the occupation prompt overrides either ineligibility text when
                // questions are unanswered.
                if (!getSzenario().getPunkteverteilung().getRisikofragen().alleFragenBeantwortet())
                {
                    lblHinweis.Visible = true;
                    lblHinweis.Text = "Bitte geben Sie Ihre Berufsbezeichung an, damit eine Beratung durchgeführt werden kann.";
                }


                // The value was stored by neRente_Validated, so a clamped entry reappears here as
                // clamped.
                neRente.Value = ((ROPTSzenario)Kunde.getSzenario()).getWunschRente();

                // fill RentenbeginnAlter
                int rentenBeginnAlterMin = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
                int rentenBeginnAlterMax = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
                // Rebuilt on every update since the birth date and program can change; if the
                // minimum exceeds the maximum the list is empty.
                cbRentenbeginn.Items.Clear();
                // Both bounds are inclusive, so 55 to 67 gives 13 entries.
                for (int i = rentenBeginnAlterMin; i <= rentenBeginnAlterMax; i++)
                {
                    cbRentenbeginn.Items.Add(i);
                }
                // The selection comes from the calculated base-data outputs for VIPA.V, not from
                // the input field that the combo handler writes to.
                cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V);
            }
        }

        /// <summary>
        /// The answered-questions flag is only the starting value. Each later rule can only set it
        /// to false, so the order of the checks does not change the result.
        /// </summary>
        public override Common_UI.ApplicationImplementation.Base.ValidationErgebnis validateControl()
        {
            Common_UI.ApplicationImplementation.Base.ValidationErgebnis ergebnis = new Common_UI.ApplicationImplementation.Base.ValidationErgebnis();
            // Valid only when all questions are answered and no blocking rule applies; no message
            // is set because the on-screen notice explains it.
            ergebnis.setIsValid(getSzenario().getPunkteverteilung().getRisikofragen().alleFragenBeantwortet());
            Berufsgruppe? berufsgruppe = Kunde.getInteressent().getBerufsgruppe();
            // This uses the same occupation-group and age rule as the constructor and DataUpdated,
            // so a screen showing the notice never validates.
            if (berufsgruppe == Berufsgruppe.StudentAus30_47a || Kunde.getInteressent().getAlter() <= 5)
            {
                ergebnis.setIsValid(false);
            }
            if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) == Ampel.Rot)
            {
                ergebnis.setIsValid(false);
            }
            if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) == Ampel.Rot)
            {
                ergebnis.setIsValid(false);
            }
            ergebnis.setErrorMessage(string.Empty);
            return ergebnis;
        }

        /// <summary>
        /// Runs after neRente passes validation, so each committed edit is bounded, possibly
        /// announced in a message box, and stored.
        /// </summary>
        private void neRente_Validated(object sender, EventArgs e)
        {
            //das hat eigentlich nicht mit den Risikofragen zu tun!!!
            decimal gfvMax = new decimal(0);
            // Both sums start at zero and add up the bounds of each product marked for
            // implementation. With both products marked, the bounds of both are added.
            decimal gfvMin = new decimal(0);
            // Bounds add up the min and max benefits of only the products to be implemented.
            if (getSzenario().getGFV().isUmsetzen())
            {
                gfvMin += getSzenario().getGFV().getMinLeistung();
                gfvMax += getSzenario().getGFV().getMaxLeistung();
            }
            if (getSzenario().getBUS().isUmsetzen())
            {
                gfvMin += getSzenario().getBUS().getMinLeistung();
                gfvMax += getSzenario().getBUS().getMaxLeistung();
            }
            // With neither product selected, both products' bounds are summed instead.
            if (!getSzenario().getGFV().isUmsetzen() && !getSzenario().getBUS().isUmsetzen())
            {
                // The sums are assigned here rather than added to; they are still zero at this
                // point, so the result is the same.
                gfvMin = getSzenario().getBUS().getMinLeistung() + getSzenario().getGFV().getMinLeistung();
                gfvMax = getSzenario().getBUS().getMaxLeistung() + getSzenario().getGFV().getMaxLeistung();
            }
            decimal wunschrente = neRente.Value;
            // Out-of-range entries are clamped to the nearest bound after a notice; e.g. bounds
            // 500–3000 turn 200 into 500.
            if (wunschrente < gfvMin)
            {
                new Common_UI.ApplicationFrames.CustomMessageBox("Der eingegebene Betrag unterschreitet die Summe der Mindestleistungen.", "Hinweis").ShowDialog();
                wunschrente = gfvMin;
            }
            // If the minimum exceeds the maximum, both notices are shown and the value ends at the
            // maximum. For example, bounds 800 and 600 turn 200 into 800 and then into 600.
            if (wunschrente > gfvMax)
            {
                new Common_UI.ApplicationFrames.CustomMessageBox("Der eingegebene Betrag überschreitet die Summe der höchstmöglichen Rentenleistungen.", "Hinweis").ShowDialog();
                wunschrente = gfvMax;
            }
            // The control is updated as well so that it shows the clamped amount, not the amount
            // typed.
            neRente.Value = wunschrente;
            ((ROPTSzenario)Kunde.getSzenario()).setWunschRente(wunschrente);
        }

        /// <summary>
        /// Opens the info text for the desired pension question under its key and title.
        /// </summary>
        private void infoButton1_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoROGewuenschteRente", "Gewünschte Rente bei Verlust der Arbeitskraft", "Gewünschte Rente bei Verlust der Arbeitskraft");
        }

        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Fires on ValueChanged, including when DataUpdated sets the value, so the model
            // receives the program's current age too.
            if (cbRentenbeginn.Value == null)
            {
                return;
            }
            // The cast holds because DataUpdated fills the list only with int values.
            Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((Int32)cbRentenbeginn.Value);
        }

        private void infoRentenbeginn_Click(object sender, EventArgs e)
        {
            // Opens the info text for the retirement-age choice.
            openInfoBox("InfoBioRenteneintrittsalter", "Renteneintrittsalter", "Renteneintrittsalter");
        }

        #endregion

        /// <summary>
        /// Creates the added controls inside BeginInit/EndInit and Suspend/ResumeLayout brackets,
        /// and moves some base controls. Each SetChildIndex call moves its control to index 0, so
        /// the last one, pnlRentenbeginn, ends up first in the control order.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            label10 = new Infragistics.Win.Misc.UltraLabel();
            panel2 = new Infragistics.Win.Misc.UltraPanel();
            label11 = new Infragistics.Win.Misc.UltraLabel();
            infoButton1 = new Common_UI.ButtonControls.InfoButton();
            neRente = new Common_UI.Components.Input.CurrencyInput();
            pnlRentenbeginn = new Infragistics.Win.Misc.UltraPanel();
            infoRentenbeginn = new Common_UI.ButtonControls.InfoButton();
            cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            label12 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(neKoerpergroesse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(neGewicht)).BeginInit();
            groupBox2.SuspendLayout();
            panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(neRente)).BeginInit();
            pnlRentenbeginn.SuspendLayout();
            SuspendLayout();
            // 
            // groupBox1
            // 
            groupBox1.Size = new Size(799, 249);
            // 
            // btnAngabenZuruecksetzen
            // 
            this.btnAngabenZuruecksetzen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            btnAngabenZuruecksetzen.Location = new Point(19, 406);
            // 
            // lblHinweis
            // 
            lblHinweis.Location = new Point(19, 273);
            lblHinweis.Text = "Bitte geben Sie Ihre Berufsbezeichung an, damit eine Beratung durchgeführt werden kann.";
            // 
            // groupBox2
            // 
            groupBox2.Controls.Add(label10);
            groupBox2.Location = new Point(12, 12);
            groupBox2.Name = "groupBox2";
            groupBox2.Size = new Size(799, 100);
            groupBox2.TabIndex = 50;
            groupBox2.TabStop = false;
            groupBox2.Text = "Hinweis";
            // 
            // label10
            // 
            label10.Location = new Point(8, 25);
            label10.Name = "label10";
            label10.Size = new Size(781, 50);
            label10.TabIndex = 0;
            label10.Text = "Eine weitere Beratung ist aufgrund Ihrer Berufsgruppe bzw. Ihres Alters nicht möglich.";
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            panel2.ClientArea.Controls.Add(label11);
            panel2.ClientArea.Controls.Add(infoButton1);
            panel2.ClientArea.Controls.Add(neRente);
            panel2.Location = new Point(19, 465);
            panel2.Name = "panel2";
            panel2.Size = new Size(785, 22);
            panel2.TabIndex = 51;
            // 
            // label11
            // 
            label11.Location = new Point(0, 0);
            label11.Name = "label11";
            label11.Size = new Size(485, 22);
            label11.TabIndex = 40;
            label11.Text = "Wie hoch soll die gewünschte monatliche Rente bei Verlust der Arbeitskraft sein?";
            // 
            // infoButton1
            // 
            infoButton1.BackColor = Color.Red;
            infoButton1.ForeColor = Color.Red;
            infoButton1.Location = new Point(759, 0);
            infoButton1.Margin = new Padding(0);
            infoButton1.Name = "infoButton1";
            infoButton1.Size = new Size(22, 22);
            infoButton1.TabIndex = 3;
            infoButton1.TabStop = false;
            infoButton1.Tag = "infoButton";
            infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // neRente
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRente.Appearance = appearance1;
            this.neRente.AutoSize = false;
            this.neRente.Location = new System.Drawing.Point(491, 0);
            this.neRente.Name = "neRente";
            this.neRente.PromptChar = ' ';
            this.neRente.Size = new System.Drawing.Size(95, 22);
            this.neRente.TabIndex = 6;
            this.neRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRente.Validated += new System.EventHandler(this.neRente_Validated);
            // 
            // pnlRentenbeginn
            // 
            // 
            // pnlRentenbeginn.ClientArea
            // 
            pnlRentenbeginn.ClientArea.Controls.Add(infoRentenbeginn);
            pnlRentenbeginn.ClientArea.Controls.Add(cbRentenbeginn);
            pnlRentenbeginn.ClientArea.Controls.Add(label12);
            pnlRentenbeginn.Location = new Point(20, 493);
            pnlRentenbeginn.Name = "pnlRentenbeginn";
            pnlRentenbeginn.Size = new Size(785, 23);
            pnlRentenbeginn.TabIndex = 52;
            // 
            // infoRentenbeginn
            // 
            infoRentenbeginn.BackColor = Color.Red;
            infoRentenbeginn.ForeColor = Color.Red;
            infoRentenbeginn.Location = new Point(759, 0);
            infoRentenbeginn.Margin = new Padding(0);
            infoRentenbeginn.Name = "infoRentenbeginn";
            infoRentenbeginn.Size = new Size(22, 22);
            infoRentenbeginn.TabIndex = 401;
            infoRentenbeginn.TabStop = false;
            infoRentenbeginn.Tag = "infoButton";
            infoRentenbeginn.Click += new System.EventHandler(this.infoRentenbeginn_Click);
            // 
            // cbRentenbeginn
            // 
            cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            cbRentenbeginn.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            cbRentenbeginn.Location = new Point(491, 0);
            cbRentenbeginn.Name = "cbRentenbeginn";
            cbRentenbeginn.Size = new Size(95, 21);
            cbRentenbeginn.TabIndex = 400;
            cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // label12
            // 
            label12.Location = new Point(0, 0);
            label12.Name = "label12";
            label12.Size = new Size(441, 22);
            label12.TabIndex = 40;
            label12.Text = "Bis zu welchem Alter möchten Sie die Absicherung?";
            // 
            // RisikofragenROPT
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            Controls.Add(pnlRentenbeginn);
            Controls.Add(panel2);
            Controls.Add(groupBox2);
            Name = "RisikofragenROPT";
            Controls.SetChildIndex(groupBox1, 0);
            Controls.SetChildIndex(btnAngabenZuruecksetzen, 0);
            Controls.SetChildIndex(lblHinweis, 0);
            Controls.SetChildIndex(groupBox2, 0);
            Controls.SetChildIndex(panel2, 0);
            Controls.SetChildIndex(pnlRentenbeginn, 0);
            ((System.ComponentModel.ISupportInitialize)(neKoerpergroesse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neGewicht)).EndInit();
            groupBox2.ResumeLayout(false);
            panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRente)).EndInit();
            pnlRentenbeginn.ResumeLayout(false);
            ResumeLayout(false);

        }
    }
}
