/*
 * Edits one Vertrag object in a dialog: its number, name, tariff, provider, whether it was taken
 * up (Ja/Nein), and three catalogues of reason checkboxes with free-text extras. The constructor
 * builds the controls, copies the contract into them with fillVertragData, replaces captions with
 * fillTextValues, then calls fillGUI. fillGUI derives enabled, visible and caption state from the
 * controls alone. The four CheckedChanged handlers re-run fillGUI, so the form reacts while the
 * user edits. The field mVertrag is the only state the load and save steps share: btnOk_Click
 * copies every control back into it and sets DialogResult.OK, while Cancel only sets DialogResult.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;

namespace Common_UI.Auswertung
{
    /// <summary>
    /// Erfassungsmaske zu Empfehlung zu einem Vertrag speichern können
    /// </summary>
    public class ErfassungVertrag : UIDetailmasken
    {
        /// <summary>
        /// The contract being edited. fillVertragData reads it and btnOk_Click writes it; fillGUI
        /// never touches it. It starts null and is assigned in the constructor before the first
        /// read.
        /// </summary>
        private Vertrag mVertrag = null;

        #region GUI-Elemente
        /// <summary>
        /// Common parent of every input control on the form, so it is the container that groups
        /// rdbJa and rdbNein into one radio set.
        /// </summary>
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtBezeichnung;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtTarif;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtAnbieter;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtVertragsnummer;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        /// <summary>
        /// Holds ten checkboxes in two columns of five, at x 19 and x 329, spaced 19 pixels apart
        /// (y 22, 41, 60, 79, 98). txtAnbieterauswahl sits below the tenth checkbox at y 120.
        /// </summary>
        private Infragistics.Win.Misc.UltraGroupBox grpAnbieterauswahl;
        /// <summary>
        /// Contains pnlJa and pnlNein, both at (6, 20) with size 527 x 131. fillGUI shows one of
        /// them and rewrites this group's caption to match.
        /// </summary>
        private Infragistics.Win.Misc.UltraGroupBox grpJaNein;
        private System.Windows.Forms.RadioButton rdbNein;
        private System.Windows.Forms.RadioButton rdbJa;
        /// <summary>
        /// The only checkbox in its group with a handler. Its state decides whether
        /// txtAnbieterauswahl is shown.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl10;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl9;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl8;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl7;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl6;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl5;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl4;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl3;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnbieterauswahl1;
        /// <summary>
        /// Stored in Vertrag.TextAnbieterauswahl10. It is hidden, not cleared, when
        /// chkAnbieterauswahl10 is unticked.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtAnbieterauswahl;
        /// <summary>
        /// Rows are 34 pixels apart, so the eleventh row ends at y 343 + 34 = 377, far beyond the
        /// panel's 131-pixel height. AutoScroll is what keeps the lower reasons reachable.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlJa;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage1;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage5;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage4;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage3;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage8;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage7;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage6;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage11;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage10;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkJa_Frage9;
        /// <summary>
        /// Shares the last row of pnlJa with chkJa_Frage11 and is only editable while that checkbox
        /// is ticked.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtWeitererGrundJaFrage;
        /// <summary>
        /// Seven rows of 34 pixels end at y 207 + 34 = 241, which is still taller than the
        /// 131-pixel panel, so this panel scrolls as well.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlNein;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNein_Frage7;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNein_Frage6;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNein_Frage5;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNein_Frage4;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNein_Frage3;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNein_Frage2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNein_Frage1;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtWeitererGrundNeinFrage;
         #endregion

         #region Konstruktor
         /// <summary>
         /// Konstruktor Erfassungsmaske für Empfehlung zu einem Vertrag
         /// </summary>
        public ErfassungVertrag(Vertrag vertrag)
            : base()
        {
            // Controls must exist before anything below touches them.
            InitializeComponent();

            // Registers the dialog's own key handling on this control tree.
            this.registerKeyEventHandler(this);

            // The constructor needs a non-null contract, because fillVertragData reads it without
            // a check. The Vertrag setter, by contrast, skips the refresh on null.
            mVertrag = vertrag;
            // Setting the radio buttons and checkboxes here already fires their CheckedChanged
            // handlers, so fillGUI may run several times during loading. That is harmless because
            // fillGUI only reads control state.
            fillVertragData();
            // Replaces the designer's placeholder captions with the texts from VertragsFragen.
            // Only captions change here, so the checked states loaded just above are kept.
            fillTextValues();

            // Runs explicitly because a CheckedChanged event fires only when a value actually
            // changes. A loaded value equal to the designer default would otherwise leave the
            // enabled and visible states unapplied.
            fillGUI();
        }
       #endregion

        #region Properties
        /// <summary>
        /// The getter returns the same instance the dialog edits, so changes are visible to the
        /// caller only after OK.
        /// </summary>
        public Vertrag Vertrag
        {
            get
            {
                return mVertrag;
            }
            set
            {
                // The value is stored before the null check, so a null assignment still replaces
                // the field.
                this.mVertrag = value;

                // A null assignment leaves the controls showing the previous contract's data, and
                // btnOk would then fail on the null field.
                if (this.mVertrag != null)
                {
                    // Data must be loaded before fillGUI, because fillGUI computes state from the
                    // controls. Run the other way round, the previous contract's states would be
                    // used.
                    this.fillVertragData();
                    // fillTextValues is not repeated here, because the captions do not depend on
                    // the contract.
                    this.fillGUI();
                }
            }
        }
        #endregion      

        #region Methoden
        #region GUI-Methoden
        /// <summary>
        /// Derives enabled, visible and caption state purely from the current checkbox and radio
        /// values, so it can be called any number of times. It is virtual so derived masks can add
        /// rules of their own.
        /// </summary>
        protected virtual void fillGUI()
        {
            // The free-text fields are only disabled, not cleared, so their text survives
            // unticking and is still saved.
            txtWeitererGrundJaFrage.Enabled = chkJa_Frage11.Checked;
            // Example: ticking chkNein_Frage7 raises its CheckedChanged event, which calls
            // fillGUI, and this line then enables the text box.
            txtWeitererGrundNeinFrage.Enabled = chkNein_Frage7.Checked;
            // Uses Visible rather than Enabled, so the box disappears completely instead of
            // turning grey.
            txtAnbieterauswahl.Visible = chkAnbieterauswahl10.Checked;

            // rdbJa and rdbNein share groupBox1 and are therefore mutually exclusive, so checking
            // one is the same as rdbJa.Checked being false.
            if (rdbJa.Checked)
                grpJaNein.Text = "Gründe für die Empfehlung";
            else
                grpJaNein.Text = "Gründe gegen die Umsetzung";

            // Both panels share the same location and size inside grpJaNein, so exactly one reason
            // catalogue is visible at a time.
            this.pnlJa.Visible = rdbJa.Checked;
            // Reads rdbNein rather than negating rdbJa. This relies on fillVertragData having
            // checked exactly one of the two buttons, because the designer checks neither.
            this.pnlNein.Visible = rdbNein.Checked;

            // The provider-choice reasons only apply when the contract was taken up. When disabled
            // they keep their values, and those values are still written back on OK.
            grpAnbieterauswahl.Enabled = rdbJa.Checked;
        }

        /// <summary>
        /// Füllt die Beschriftungen der Fragen
        /// </summary>
        private void fillTextValues()
        {
            //Anbietervergleich
            chkAnbieterauswahl1.Text = VertragsFragen.getTextAnbieterauswahl1();
            // Controls, VertragsFragen getters and Vertrag properties are paired only by their
            // number here, in fillVertragData and in btnOk_Click. Adding or renumbering a question
            // means keeping all three places in step.
            chkAnbieterauswahl2.Text = VertragsFragen.getTextAnbieterauswahl2();
            chkAnbieterauswahl3.Text = VertragsFragen.getTextAnbieterauswahl3();
            chkAnbieterauswahl4.Text = VertragsFragen.getTextAnbieterauswahl4();
            chkAnbieterauswahl5.Text = VertragsFragen.getTextAnbieterauswahl5();
            chkAnbieterauswahl6.Text = VertragsFragen.getTextAnbieterauswahl6();
            chkAnbieterauswahl7.Text = VertragsFragen.getTextAnbieterauswahl7();
            chkAnbieterauswahl8.Text = VertragsFragen.getTextAnbieterauswahl8();
            chkAnbieterauswahl9.Text = VertragsFragen.getTextAnbieterauswahl9();
            chkAnbieterauswahl10.Text = VertragsFragen.getTextAnbieterauswahl10();
            //Fragenkatalog "Ja-Empfehlung"
            chkJa_Frage1.Text = VertragsFragen.getTextJaFrage1();
            // Replaces the long designer sentences in pnlJa. If a caption's wrapped text needs
            // more than 34 pixels, it would overlap the next row.
            chkJa_Frage2.Text = VertragsFragen.getTextJaFrage2();
            chkJa_Frage3.Text = VertragsFragen.getTextJaFrage3();
            chkJa_Frage4.Text = VertragsFragen.getTextJaFrage4();
            chkJa_Frage5.Text = VertragsFragen.getTextJaFrage5();
            chkJa_Frage6.Text = VertragsFragen.getTextJaFrage6();
            chkJa_Frage7.Text = VertragsFragen.getTextJaFrage7();
            chkJa_Frage8.Text = VertragsFragen.getTextJaFrage8();
            chkJa_Frage9.Text = VertragsFragen.getTextJaFrage9();
            chkJa_Frage10.Text = VertragsFragen.getTextJaFrage10();
            chkJa_Frage11.Text = VertragsFragen.getTextJaFrage11();
            //Fragenkatalog "Nein-Empfehlung"
            chkNein_Frage1.Text = VertragsFragen.getTextNeinFrage1();
            // The Nein captions come from their own getters, separate from the Ja catalogue, even
            // where the topics look alike.
            chkNein_Frage2.Text = VertragsFragen.getTextNeinFrage2();
            chkNein_Frage3.Text = VertragsFragen.getTextNeinFrage3();
            chkNein_Frage4.Text = VertragsFragen.getTextNeinFrage4();
            chkNein_Frage5.Text = VertragsFragen.getTextNeinFrage5();
            chkNein_Frage6.Text = VertragsFragen.getTextNeinFrage6();
            chkNein_Frage7.Text = VertragsFragen.getTextNeinFrage7();
        }
        
        /// <summary>
        /// Füllen der Daten des Vertrags
        /// </summary>
        private void fillVertragData()
        {
            // Both buttons are set so that neither is left checked by the designer default when
            // Umgesetzt is false.
            this.rdbJa.Checked = mVertrag.Umgesetzt;
            this.rdbNein.Checked = !mVertrag.Umgesetzt;

            // The number goes through getNummer and is written back through setNummer, not a plain
            // property.
            txtVertragsnummer.Text = mVertrag.getNummer();
            // Text fields are copied as stored. The value is not trimmed or checked here or in
            // btnOk_Click.
            txtBezeichnung.Text = mVertrag.Bezeichnung;
            txtTarif.Text = mVertrag.Tarif;
            txtAnbieter.Text = mVertrag.Anbieter;

            // The Ja reasons are loaded whatever Umgesetzt says, so a Nein contract keeps its
            // stored Ja reasons in the hidden panel. Setting chkJa_Frage11 here also fires its
            // handler.
            this.chkJa_Frage1.Checked = mVertrag.JaFrage1;
            this.chkJa_Frage2.Checked = mVertrag.JaFrage2;
            this.chkJa_Frage3.Checked = mVertrag.JaFrage3;
            this.chkJa_Frage4.Checked = mVertrag.JaFrage4;
            this.chkJa_Frage5.Checked = mVertrag.JaFrage5;
            this.chkJa_Frage6.Checked = mVertrag.JaFrage6;
            this.chkJa_Frage7.Checked = mVertrag.JaFrage7;
            this.chkJa_Frage8.Checked = mVertrag.JaFrage8;
            this.chkJa_Frage9.Checked = mVertrag.JaFrage9;
            this.chkJa_Frage10.Checked = mVertrag.JaFrage10;
            this.chkJa_Frage11.Checked = mVertrag.JaFrage11;

            // Setting chkNein_Frage7 may fire its handler, which calls fillGUI before the free
            // texts below are loaded. fillGUI does not read the texts, so this causes no harm.
            this.chkNein_Frage1.Checked = mVertrag.NeinFrage1;
            this.chkNein_Frage2.Checked = mVertrag.NeinFrage2;
            this.chkNein_Frage3.Checked = mVertrag.NeinFrage3;
            this.chkNein_Frage4.Checked = mVertrag.NeinFrage4;
            this.chkNein_Frage5.Checked = mVertrag.NeinFrage5;
            this.chkNein_Frage6.Checked = mVertrag.NeinFrage6;
            this.chkNein_Frage7.Checked = mVertrag.NeinFrage7;
            
            // The free text is loaded even when its checkbox is false. fillGUI then disables the
            // box, but the text stays in it.
            txtWeitererGrundJaFrage.Text = mVertrag.TextWeitererGrundJaFrage;
            txtWeitererGrundNeinFrage.Text = mVertrag.TextWeitererGrundNeinFrage;

            // Setting chkAnbieterauswahl10 may fire its handler, which toggles
            // txtAnbieterauswahl's visibility before that box gets its text.
            this.chkAnbieterauswahl1.Checked = mVertrag.Anbieterauswahl1;
            this.chkAnbieterauswahl2.Checked = mVertrag.Anbieterauswahl2;
            this.chkAnbieterauswahl3.Checked = mVertrag.Anbieterauswahl3;
            this.chkAnbieterauswahl4.Checked = mVertrag.Anbieterauswahl4;
            this.chkAnbieterauswahl5.Checked = mVertrag.Anbieterauswahl5;
            this.chkAnbieterauswahl6.Checked = mVertrag.Anbieterauswahl6;
            this.chkAnbieterauswahl7.Checked = mVertrag.Anbieterauswahl7;
            this.chkAnbieterauswahl8.Checked = mVertrag.Anbieterauswahl8;
            this.chkAnbieterauswahl9.Checked = mVertrag.Anbieterauswahl9;
            this.chkAnbieterauswahl10.Checked = mVertrag.Anbieterauswahl10;

            // Paired with checkbox 10 only. The other nine provider reasons have no text field.
            txtAnbieterauswahl.Text = mVertrag.TextAnbieterauswahl10;
        }

        #region Events
        /// <summary>
        /// Writes every control back into the shared contract object, including the reasons in the
        /// hidden panel and the disabled group, so both catalogues persist regardless of Umgesetzt.
        /// Nothing is written before this point, so Cancel leaves the contract unchanged.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Each assignment reads only a control, so the order of lines in this handler does not
            // affect which values are written.
            mVertrag.NeinFrage1 = chkNein_Frage1.Checked;
            mVertrag.NeinFrage2 = chkNein_Frage2.Checked;
            mVertrag.NeinFrage3 = chkNein_Frage3.Checked;
            mVertrag.NeinFrage4 = chkNein_Frage4.Checked;
            mVertrag.NeinFrage5 = chkNein_Frage5.Checked;
            mVertrag.NeinFrage6 = chkNein_Frage6.Checked;
            mVertrag.NeinFrage7 = chkNein_Frage7.Checked;
            
            // Only rdbJa is read, because the two radio buttons are exclusive.
            mVertrag.Umgesetzt = rdbJa.Checked;
            
            // The Ja reasons are saved even when Nein is selected, matching the way
            // fillVertragData loaded them.
            mVertrag.JaFrage1 = chkJa_Frage1.Checked;
            mVertrag.JaFrage2 = chkJa_Frage2.Checked;
            mVertrag.JaFrage3 = chkJa_Frage3.Checked;
            mVertrag.JaFrage4 = chkJa_Frage4.Checked;
            mVertrag.JaFrage5 = chkJa_Frage5.Checked;
            mVertrag.JaFrage6 = chkJa_Frage6.Checked;
            mVertrag.JaFrage7 = chkJa_Frage7.Checked;
            mVertrag.JaFrage8 = chkJa_Frage8.Checked;
            mVertrag.JaFrage9 = chkJa_Frage9.Checked;
            mVertrag.JaFrage10 = chkJa_Frage10.Checked;
            mVertrag.JaFrage11 = chkJa_Frage11.Checked;

            // Written even though grpAnbieterauswahl is disabled under Nein, so the provider
            // reasons kept from an earlier Ja survive a switch to Nein.
            mVertrag.Anbieterauswahl1 = chkAnbieterauswahl1.Checked;
            mVertrag.Anbieterauswahl2 = chkAnbieterauswahl2.Checked;
            mVertrag.Anbieterauswahl3 = chkAnbieterauswahl3.Checked;
            mVertrag.Anbieterauswahl4 = chkAnbieterauswahl4.Checked;
            mVertrag.Anbieterauswahl5 = chkAnbieterauswahl5.Checked;
            mVertrag.Anbieterauswahl6 = chkAnbieterauswahl6.Checked;
            mVertrag.Anbieterauswahl7 = chkAnbieterauswahl7.Checked;
            mVertrag.Anbieterauswahl8 = chkAnbieterauswahl8.Checked;
            mVertrag.Anbieterauswahl9 = chkAnbieterauswahl9.Checked;
            mVertrag.Anbieterauswahl10 = chkAnbieterauswahl10.Checked;

            // Counterpart of getNummer in fillVertragData. The text box content is passed on
            // unchanged.
            mVertrag.setNummer(txtVertragsnummer.Text);
            mVertrag.Bezeichnung = txtBezeichnung.Text;
            mVertrag.Tarif = txtTarif.Text;
            mVertrag.Anbieter = txtAnbieter.Text;
            
            // Example: a user types a reason and then unticks chkJa_Frage11. The box is disabled,
            // but the typed text is still saved here.
            mVertrag.TextWeitererGrundJaFrage = txtWeitererGrundJaFrage.Text;
            mVertrag.TextWeitererGrundNeinFrage = txtWeitererGrundNeinFrage.Text;

            // Saved even while the box is hidden because chkAnbieterauswahl10 is unticked.
            mVertrag.TextAnbieterauswahl10 = txtAnbieterauswahl.Text;

            // Setting DialogResult closes the form when it is shown modally and tells the caller
            // to accept the changes.
            this.DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// Uses the same DialogResult mechanism as btnOk_Click. Because nothing is written back,
        /// edits made in the controls are discarded with the form.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
        }

        /// <summary>
        /// Like the other three handlers, it recomputes the whole form through fillGUI instead of
        /// updating one control. Any rule added to fillGUI is therefore applied on every toggle.
        /// </summary>
        private void chkNein_Frage7_CheckedChanged(object sender, EventArgs e)
        {
            fillGUI();
        }

        /// <summary>
        /// There is no handler on rdbNein. Checking Nein unchecks rdbJa, which raises this event,
        /// so one handler covers both buttons.
        /// </summary>
        private void rdbJa_CheckedChanged(object sender, EventArgs e)
        {
            // Also runs when Nein is checked, because rdbJa loses its check at the same moment.
            fillGUI();
        }

        /// <summary>
        /// Keeps txtWeitererGrundJaFrage's Enabled state in step with this checkbox.
        /// </summary>
        private void chkJa_Frage11_CheckedChanged(object sender, EventArgs e)
        {
            fillGUI();
        }

        /// <summary>
        /// Keeps txtAnbieterauswahl's visibility in step with this checkbox.
        /// </summary>
        private void chkAnbieterauswahl10_CheckedChanged(object sender, EventArgs e)
        {
            fillGUI();
        }
        #endregion
        #endregion
        #endregion
        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.grpAnbieterauswahl = new Infragistics.Win.Misc.UltraGroupBox();
			this.txtAnbieterauswahl = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.chkAnbieterauswahl10 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl9 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl8 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl7 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl6 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl5 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl4 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl3 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl2 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkAnbieterauswahl1 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.grpJaNein = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlNein = new Infragistics.Win.Misc.UltraPanel();
			this.txtWeitererGrundNeinFrage = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.chkNein_Frage7 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkNein_Frage6 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkNein_Frage5 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkNein_Frage4 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkNein_Frage3 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkNein_Frage2 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkNein_Frage1 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.pnlJa = new Infragistics.Win.Misc.UltraPanel();
			this.txtWeitererGrundJaFrage = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.chkJa_Frage11 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage10 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage9 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage8 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage7 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage6 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage5 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage4 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage3 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage2 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkJa_Frage1 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.rdbNein = new System.Windows.Forms.RadioButton();
			this.rdbJa = new System.Windows.Forms.RadioButton();
			this.txtBezeichnung = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txtTarif = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txtAnbieter = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txtVertragsnummer = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlHeader.SuspendLayout();
			this.groupBox1.SuspendLayout();
			this.grpAnbieterauswahl.SuspendLayout();
			this.grpJaNein.SuspendLayout();
			this.pnlNein.SuspendLayout();
			this.pnlJa.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(590, 32);
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(103, 13);
			this.lblTitel.Text = "Empfohlener Vertrag";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnAbbrechen.Location = new System.Drawing.Point(310, 558);
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
			this.btnOk.Location = new System.Drawing.Point(195, 558);
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.grpAnbieterauswahl);
			this.groupBox1.Controls.Add(this.grpJaNein);
			this.groupBox1.Controls.Add(this.rdbNein);
			this.groupBox1.Controls.Add(this.rdbJa);
			this.groupBox1.Controls.Add(this.txtBezeichnung);
			this.groupBox1.Controls.Add(this.txtTarif);
			this.groupBox1.Controls.Add(this.txtAnbieter);
			this.groupBox1.Controls.Add(this.txtVertragsnummer);
			this.groupBox1.Controls.Add(this.label5);
			this.groupBox1.Controls.Add(this.label4);
			this.groupBox1.Controls.Add(this.label3);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Location = new System.Drawing.Point(8, 38);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(570, 513);
			this.groupBox1.TabIndex = 32;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Empfohlener Vertrag";
			// 
			// grpAnbieterauswahl
			// 
			this.grpAnbieterauswahl.Controls.Add(this.txtAnbieterauswahl);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl10);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl9);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl8);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl7);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl6);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl5);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl4);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl3);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl2);
			this.grpAnbieterauswahl.Controls.Add(this.chkAnbieterauswahl1);
			this.grpAnbieterauswahl.Location = new System.Drawing.Point(16, 356);
			this.grpAnbieterauswahl.Name = "grpAnbieterauswahl";
			this.grpAnbieterauswahl.Size = new System.Drawing.Size(539, 150);
			this.grpAnbieterauswahl.TabIndex = 12;
			this.grpAnbieterauswahl.TabStop = false;
			this.grpAnbieterauswahl.Text = "Gründe für Anbieterauswahl";
			// 
			// txtAnbieterauswahl
			// 
			this.txtAnbieterauswahl.Location = new System.Drawing.Point(332, 120);
			this.txtAnbieterauswahl.Name = "txtAnbieterauswahl";
			this.txtAnbieterauswahl.Size = new System.Drawing.Size(187, 20);
			this.txtAnbieterauswahl.TabIndex = 16;
			// 
			// chkAnbieterauswahl10
			// 
			this.chkAnbieterauswahl10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl10.Location = new System.Drawing.Point(329, 98);
			this.chkAnbieterauswahl10.Name = "chkAnbieterauswahl10";
			this.chkAnbieterauswahl10.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl10.TabIndex = 16;
			this.chkAnbieterauswahl10.TabStop = false;
			this.chkAnbieterauswahl10.Text = "Sonstiges";
			this.chkAnbieterauswahl10.CheckedChanged += new System.EventHandler(this.chkAnbieterauswahl10_CheckedChanged);
			// 
			// chkAnbieterauswahl9
			// 
			this.chkAnbieterauswahl9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl9.Location = new System.Drawing.Point(329, 79);
			this.chkAnbieterauswahl9.Name = "chkAnbieterauswahl9";
			this.chkAnbieterauswahl9.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl9.TabIndex = 15;
			this.chkAnbieterauswahl9.TabStop = false;
			this.chkAnbieterauswahl9.Text = "Service";
			// 
			// chkAnbieterauswahl8
			// 
			this.chkAnbieterauswahl8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl8.Location = new System.Drawing.Point(329, 60);
			this.chkAnbieterauswahl8.Name = "chkAnbieterauswahl8";
			this.chkAnbieterauswahl8.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl8.TabIndex = 14;
			this.chkAnbieterauswahl8.TabStop = false;
			this.chkAnbieterauswahl8.Text = "Kalkulation";
			// 
			// chkAnbieterauswahl7
			// 
			this.chkAnbieterauswahl7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl7.Location = new System.Drawing.Point(329, 41);
			this.chkAnbieterauswahl7.Name = "chkAnbieterauswahl7";
			this.chkAnbieterauswahl7.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl7.TabIndex = 13;
			this.chkAnbieterauswahl7.TabStop = false;
			this.chkAnbieterauswahl7.Text = "Preis";
			// 
			// chkAnbieterauswahl6
			// 
			this.chkAnbieterauswahl6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl6.Location = new System.Drawing.Point(329, 22);
			this.chkAnbieterauswahl6.Name = "chkAnbieterauswahl6";
			this.chkAnbieterauswahl6.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl6.TabIndex = 12;
			this.chkAnbieterauswahl6.TabStop = false;
			this.chkAnbieterauswahl6.Text = "Insolvenzsicherungsfonds";
			// 
			// chkAnbieterauswahl5
			// 
			this.chkAnbieterauswahl5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl5.Location = new System.Drawing.Point(19, 98);
			this.chkAnbieterauswahl5.Name = "chkAnbieterauswahl5";
			this.chkAnbieterauswahl5.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl5.TabIndex = 11;
			this.chkAnbieterauswahl5.TabStop = false;
			this.chkAnbieterauswahl5.Text = "Tarifmerkmale";
			// 
			// chkAnbieterauswahl4
			// 
			this.chkAnbieterauswahl4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl4.Location = new System.Drawing.Point(19, 79);
			this.chkAnbieterauswahl4.Name = "chkAnbieterauswahl4";
			this.chkAnbieterauswahl4.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl4.TabIndex = 10;
			this.chkAnbieterauswahl4.TabStop = false;
			this.chkAnbieterauswahl4.Text = "Antragsgestaltung";
			// 
			// chkAnbieterauswahl3
			// 
			this.chkAnbieterauswahl3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl3.Location = new System.Drawing.Point(19, 60);
			this.chkAnbieterauswahl3.Name = "chkAnbieterauswahl3";
			this.chkAnbieterauswahl3.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl3.TabIndex = 9;
			this.chkAnbieterauswahl3.TabStop = false;
			this.chkAnbieterauswahl3.Text = "Rentabilität / Anlagerisiko";
			// 
			// chkAnbieterauswahl2
			// 
			this.chkAnbieterauswahl2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl2.Location = new System.Drawing.Point(19, 41);
			this.chkAnbieterauswahl2.Name = "chkAnbieterauswahl2";
			this.chkAnbieterauswahl2.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl2.TabIndex = 8;
			this.chkAnbieterauswahl2.TabStop = false;
			this.chkAnbieterauswahl2.Text = "Bedingungen";
			// 
			// chkAnbieterauswahl1
			// 
			this.chkAnbieterauswahl1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkAnbieterauswahl1.Location = new System.Drawing.Point(19, 22);
			this.chkAnbieterauswahl1.Name = "chkAnbieterauswahl1";
			this.chkAnbieterauswahl1.Size = new System.Drawing.Size(190, 19);
			this.chkAnbieterauswahl1.TabIndex = 7;
			this.chkAnbieterauswahl1.TabStop = false;
			this.chkAnbieterauswahl1.Text = "Finanzstärke";
			// 
			// grpJaNein
			// 
			this.grpJaNein.Controls.Add(this.pnlNein);
			this.grpJaNein.Controls.Add(this.pnlJa);
			this.grpJaNein.Location = new System.Drawing.Point(16, 193);
			this.grpJaNein.Name = "grpJaNein";
			this.grpJaNein.Size = new System.Drawing.Size(539, 157);
			this.grpJaNein.TabIndex = 11;
			this.grpJaNein.TabStop = false;
			this.grpJaNein.Text = "Gründe für die Empfehlung";
			// 
			// pnlNein
			// 
			this.pnlNein.AutoScroll = true;
			// 
			// pnlNein.ClientArea
			// 
			this.pnlNein.ClientArea.Controls.Add(this.txtWeitererGrundNeinFrage);
			this.pnlNein.ClientArea.Controls.Add(this.chkNein_Frage7);
			this.pnlNein.ClientArea.Controls.Add(this.chkNein_Frage6);
			this.pnlNein.ClientArea.Controls.Add(this.chkNein_Frage5);
			this.pnlNein.ClientArea.Controls.Add(this.chkNein_Frage4);
			this.pnlNein.ClientArea.Controls.Add(this.chkNein_Frage3);
			this.pnlNein.ClientArea.Controls.Add(this.chkNein_Frage2);
			this.pnlNein.ClientArea.Controls.Add(this.chkNein_Frage1);
			this.pnlNein.Location = new System.Drawing.Point(6, 20);
			this.pnlNein.Name = "pnlNein";
			this.pnlNein.Size = new System.Drawing.Size(527, 131);
			this.pnlNein.TabIndex = 1;
			// 
			// txtWeitererGrundNeinFrage
			// 
			this.txtWeitererGrundNeinFrage.Location = new System.Drawing.Point(132, 213);
			this.txtWeitererGrundNeinFrage.Name = "txtWeitererGrundNeinFrage";
			this.txtWeitererGrundNeinFrage.Size = new System.Drawing.Size(351, 20);
			this.txtWeitererGrundNeinFrage.TabIndex = 19;
			this.txtWeitererGrundNeinFrage.TabStop = false;
			// 
			// chkNein_Frage7
			// 
			this.chkNein_Frage7.Location = new System.Drawing.Point(3, 207);
			this.chkNein_Frage7.Name = "chkNein_Frage7";
			this.chkNein_Frage7.Size = new System.Drawing.Size(123, 34);
			this.chkNein_Frage7.TabIndex = 18;
			this.chkNein_Frage7.TabStop = false;
			this.chkNein_Frage7.Text = "Weiterer Grund";
			this.chkNein_Frage7.CheckedChanged += new System.EventHandler(this.chkNein_Frage7_CheckedChanged);
			// 
			// chkNein_Frage6
			// 
			this.chkNein_Frage6.Location = new System.Drawing.Point(3, 173);
			this.chkNein_Frage6.Name = "chkNein_Frage6";
			this.chkNein_Frage6.Size = new System.Drawing.Size(499, 34);
			this.chkNein_Frage6.TabIndex = 17;
			this.chkNein_Frage6.TabStop = false;
			this.chkNein_Frage6.Text = "Der Kunde möchte zunächst weitere Informationen einholen.";
			// 
			// chkNein_Frage5
			// 
			this.chkNein_Frage5.Location = new System.Drawing.Point(3, 139);
			this.chkNein_Frage5.Name = "chkNein_Frage5";
			this.chkNein_Frage5.Size = new System.Drawing.Size(499, 34);
			this.chkNein_Frage5.TabIndex = 16;
			this.chkNein_Frage5.TabStop = false;
			this.chkNein_Frage5.Text = "Der Kunde möchte zunächst den Rat anderer Versicherungsunternehmen bzw. anderer V" +
				"ermittler einholen.";
			// 
			// chkNein_Frage4
			// 
			this.chkNein_Frage4.Location = new System.Drawing.Point(3, 105);
			this.chkNein_Frage4.Name = "chkNein_Frage4";
			this.chkNein_Frage4.Size = new System.Drawing.Size(499, 34);
			this.chkNein_Frage4.TabIndex = 15;
			this.chkNein_Frage4.TabStop = false;
			this.chkNein_Frage4.Text = "Der Kunde möchte Bedenkzeit haben.";
			// 
			// chkNein_Frage3
			// 
			this.chkNein_Frage3.Location = new System.Drawing.Point(3, 71);
			this.chkNein_Frage3.Name = "chkNein_Frage3";
			this.chkNein_Frage3.Size = new System.Drawing.Size(499, 34);
			this.chkNein_Frage3.TabIndex = 14;
			this.chkNein_Frage3.TabStop = false;
			this.chkNein_Frage3.Text = "Die angebotene Versicherung deckt nicht seinen Bedarf.";
			// 
			// chkNein_Frage2
			// 
			this.chkNein_Frage2.Location = new System.Drawing.Point(3, 37);
			this.chkNein_Frage2.Name = "chkNein_Frage2";
			this.chkNein_Frage2.Size = new System.Drawing.Size(499, 34);
			this.chkNein_Frage2.TabIndex = 13;
			this.chkNein_Frage2.TabStop = false;
			this.chkNein_Frage2.Text = "Die angebotene Versicherung entspricht nicht seinen Wünschen und Vorstellungen.";
			// 
			// chkNein_Frage1
			// 
			this.chkNein_Frage1.Location = new System.Drawing.Point(3, 3);
			this.chkNein_Frage1.Name = "chkNein_Frage1";
			this.chkNein_Frage1.Size = new System.Drawing.Size(499, 34);
			this.chkNein_Frage1.TabIndex = 12;
			this.chkNein_Frage1.TabStop = false;
			this.chkNein_Frage1.Text = "Die angebotene Versicherung ist ihm zu teuer.";
			// 
			// pnlJa
			// 
			this.pnlJa.AutoScroll = true;
			// 
			// pnlJa.ClientArea
			// 
			this.pnlJa.ClientArea.Controls.Add(this.txtWeitererGrundJaFrage);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage11);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage10);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage9);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage8);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage7);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage6);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage5);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage4);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage3);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage2);
			this.pnlJa.ClientArea.Controls.Add(this.chkJa_Frage1);
			this.pnlJa.Location = new System.Drawing.Point(6, 20);
			this.pnlJa.Name = "pnlJa";
			this.pnlJa.Size = new System.Drawing.Size(527, 131);
			this.pnlJa.TabIndex = 0;
			// 
			// txtWeitererGrundJaFrage
			// 
			this.txtWeitererGrundJaFrage.Location = new System.Drawing.Point(132, 350);
			this.txtWeitererGrundJaFrage.Name = "txtWeitererGrundJaFrage";
			this.txtWeitererGrundJaFrage.Size = new System.Drawing.Size(351, 20);
			this.txtWeitererGrundJaFrage.TabIndex = 39;
			this.txtWeitererGrundJaFrage.TabStop = false;
			// 
			// chkJa_Frage11
			// 
			this.chkJa_Frage11.Location = new System.Drawing.Point(3, 343);
			this.chkJa_Frage11.Name = "chkJa_Frage11";
			this.chkJa_Frage11.Size = new System.Drawing.Size(123, 34);
			this.chkJa_Frage11.TabIndex = 38;
			this.chkJa_Frage11.TabStop = false;
			this.chkJa_Frage11.Text = "Weiterer Grund";
			this.chkJa_Frage11.CheckedChanged += new System.EventHandler(this.chkJa_Frage11_CheckedChanged);
			// 
			// chkJa_Frage10
			// 
			this.chkJa_Frage10.Location = new System.Drawing.Point(3, 309);
			this.chkJa_Frage10.Name = "chkJa_Frage10";
			this.chkJa_Frage10.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage10.TabIndex = 37;
			this.chkJa_Frage10.TabStop = false;
			this.chkJa_Frage10.Text = "Die Tarifmerkmale sind mit dem Kunden abgestimmt und entsprechen vollständig/ weit" +
				"gehend seinem Bedarf.";
			// 
			// chkJa_Frage9
			// 
			this.chkJa_Frage9.Location = new System.Drawing.Point(3, 275);
			this.chkJa_Frage9.Name = "chkJa_Frage9";
			this.chkJa_Frage9.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage9.TabIndex = 36;
			this.chkJa_Frage9.TabStop = false;
			this.chkJa_Frage9.Text = "Die Bedingungen für das angebotene Produkt entsprechen seinen Vorstellungen.";
			// 
			// chkJa_Frage8
			// 
			this.chkJa_Frage8.Location = new System.Drawing.Point(3, 241);
			this.chkJa_Frage8.Name = "chkJa_Frage8";
			this.chkJa_Frage8.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage8.TabIndex = 34;
			this.chkJa_Frage8.TabStop = false;
			this.chkJa_Frage8.Text = "Der Kunde wünscht ausschließlich diesen Versicherer.";
			// 
			// chkJa_Frage7
			// 
			this.chkJa_Frage7.Location = new System.Drawing.Point(3, 207);
			this.chkJa_Frage7.Name = "chkJa_Frage7";
			this.chkJa_Frage7.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage7.TabIndex = 28;
			this.chkJa_Frage7.TabStop = false;
			this.chkJa_Frage7.Text = "Das Versicherungsunternehmen kann nach den Erfahrungen des Vermittlers eine hohe S" +
				"ervicequalität bieten.";
			// 
			// chkJa_Frage6
			// 
			this.chkJa_Frage6.Location = new System.Drawing.Point(3, 173);
			this.chkJa_Frage6.Name = "chkJa_Frage6";
			this.chkJa_Frage6.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage6.TabIndex = 26;
			this.chkJa_Frage6.TabStop = false;
			this.chkJa_Frage6.Text = "Das Versicherungsunternehmen weist zum Zeitpunkt der Risikoanalyse und Produktaus" +
				"wahl eine ausreichende Marktgröße auf.";
			// 
			// chkJa_Frage5
			// 
			this.chkJa_Frage5.Location = new System.Drawing.Point(3, 139);
			this.chkJa_Frage5.Name = "chkJa_Frage5";
			this.chkJa_Frage5.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage5.TabIndex = 24;
			this.chkJa_Frage5.TabStop = false;
			this.chkJa_Frage5.Text = "Das Versicherungsunternehmen verfügt zum Zeitpunkt der Risikoanalyse und Produktau" +
				"swahl über eine entsprechende finanzielle Stärke.";
			// 
			// chkJa_Frage4
			// 
			this.chkJa_Frage4.Location = new System.Drawing.Point(3, 105);
			this.chkJa_Frage4.Name = "chkJa_Frage4";
			this.chkJa_Frage4.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage4.TabIndex = 22;
			this.chkJa_Frage4.TabStop = false;
			this.chkJa_Frage4.Text = "Der Kunde wünscht ausschließlich dieses Produkt.";
			// 
			// chkJa_Frage3
			// 
			this.chkJa_Frage3.Location = new System.Drawing.Point(3, 71);
			this.chkJa_Frage3.Name = "chkJa_Frage3";
			this.chkJa_Frage3.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage3.TabIndex = 20;
			this.chkJa_Frage3.TabStop = false;
			this.chkJa_Frage3.Text = "Das Produkt wird dem festgestellten Bedarf des Kunden in besonderem Maß gerecht.";
			// 
			// chkJa_Frage2
			// 
			this.chkJa_Frage2.Location = new System.Drawing.Point(3, 37);
			this.chkJa_Frage2.Name = "chkJa_Frage2";
			this.chkJa_Frage2.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage2.TabIndex = 14;
			this.chkJa_Frage2.TabStop = false;
			this.chkJa_Frage2.Text = "Das Produkt weist ein ausgewogenes Preis-/ Leistungsverhältnis auf.";
			// 
			// chkJa_Frage1
			// 
			this.chkJa_Frage1.Location = new System.Drawing.Point(3, 3);
			this.chkJa_Frage1.Name = "chkJa_Frage1";
			this.chkJa_Frage1.Size = new System.Drawing.Size(499, 34);
			this.chkJa_Frage1.TabIndex = 11;
			this.chkJa_Frage1.TabStop = false;
			this.chkJa_Frage1.Text = "Der angebotene Vertrag deckt die in der Risikoanalyse festgestellten Risiken ab.";
			// 
			// rdbNein
			// 
			this.rdbNein.AutoSize = true;
			this.rdbNein.Location = new System.Drawing.Point(265, 168);
			this.rdbNein.Name = "rdbNein";
			this.rdbNein.Size = new System.Drawing.Size(47, 17);
			this.rdbNein.TabIndex = 6;
			this.rdbNein.TabStop = true;
			this.rdbNein.Text = "Nein";
			// 
			// rdbJa
			// 
			this.rdbJa.AutoSize = true;
			this.rdbJa.Location = new System.Drawing.Point(216, 168);
			this.rdbJa.Name = "rdbJa";
			this.rdbJa.Size = new System.Drawing.Size(36, 17);
			this.rdbJa.TabIndex = 5;
			this.rdbJa.TabStop = true;
			this.rdbJa.Text = "Ja";
			this.rdbJa.CheckedChanged += new System.EventHandler(this.rdbJa_CheckedChanged);
			// 
			// txtBezeichnung
			// 
			this.txtBezeichnung.Location = new System.Drawing.Point(216, 71);
			this.txtBezeichnung.Name = "txtBezeichnung";
			this.txtBezeichnung.Size = new System.Drawing.Size(160, 20);
			this.txtBezeichnung.TabIndex = 2;
			// 
			// txtTarif
			// 
			this.txtTarif.Location = new System.Drawing.Point(216, 125);
			this.txtTarif.Name = "txtTarif";
			this.txtTarif.Size = new System.Drawing.Size(160, 20);
			this.txtTarif.TabIndex = 4;
			// 
			// txtAnbieter
			// 
			this.txtAnbieter.Location = new System.Drawing.Point(216, 98);
			this.txtAnbieter.Name = "txtAnbieter";
			this.txtAnbieter.Size = new System.Drawing.Size(160, 20);
			this.txtAnbieter.TabIndex = 3;
			// 
			// txtVertragsnummer
			// 
			this.txtVertragsnummer.Location = new System.Drawing.Point(216, 30);
			this.txtVertragsnummer.Name = "txtVertragsnummer";
			this.txtVertragsnummer.Size = new System.Drawing.Size(100, 20);
			this.txtVertragsnummer.TabIndex = 1;
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(13, 168);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(172, 19);
			this.label5.TabIndex = 4;
			this.label5.Text = "Der Vertrag wurde umgesetzt";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(13, 98);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(172, 21);
			this.label4.TabIndex = 3;
			this.label4.Text = "Anbieter";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(13, 125);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(172, 21);
			this.label3.TabIndex = 2;
			this.label3.Text = "Tarif";
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(13, 71);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(172, 21);
			this.label2.TabIndex = 1;
			this.label2.Text = "Bezeichnung";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(13, 30);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(172, 21);
			this.label1.TabIndex = 0;
			this.label1.Text = "Vertragsnummer";
			// 
			// ErfassungVertrag
			// 
			this.ClientSize = new System.Drawing.Size(590, 587);
			this.Controls.Add(this.groupBox1);
			this.Name = "ErfassungVertrag";
			this.Titel = "Empfohlener Vertrag";
			this.Controls.SetChildIndex(this.groupBox1, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.groupBox1.ResumeLayout(false);
			this.groupBox1.PerformLayout();
			this.grpAnbieterauswahl.ResumeLayout(false);
			this.grpAnbieterauswahl.PerformLayout();
			this.grpJaNein.ResumeLayout(false);
			this.pnlNein.ResumeLayout(false);
			this.pnlNein.PerformLayout();
			this.pnlJa.ResumeLayout(false);
			this.pnlJa.PerformLayout();
			this.ResumeLayout(false);

		}
		#endregion
    }
}
