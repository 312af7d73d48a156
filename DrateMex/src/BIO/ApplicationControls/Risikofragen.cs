/*
 * Shows the risk questions of an advice screen as a WinForms user control and keeps their answers
 * in the client's BIOSzenario. DataUpdated copies the model into the controls while the updating
 * flag is set, and it also decides which panels and which note are visible. Each guarded handler
 * writes one answer back into the model and then calls DataUpdated again, so the screen is always
 * redrawn from the model. Choosing an occupation or the Student education level can open the modal
 * Berufserfassung dialog through openBerufDetail, which the isBerufeAngepasst flag controls.
 * validateControl blocks continuing until the risk-question model reports every question answered.
 */
using System;
using System.Windows.Forms;
using EvnoTo.BIO.Model.SzenarioDaten;
using SyraNor.Quotes.QuariNia.Contacts;
using DrateMex.BIO.ApplicationFrames;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Common_Base.Enums;
using EvraRia.Collection;
using EvraRia.Util;

namespace DrateMex.BIO.ApplicationControls
{
	/// <summary>
	/// Zusammenfassung für Risk.
	/// </summary>
	public class Risikofragen : UIBasis
	{
		/// <summary>
		/// DataUpdated and the guarded handlers share this flag. The education and office-share
		/// handlers never read it.
		/// </summary>
		private bool updating;
        /// <summary>
        /// DataUpdated refreshes this from the client's scenario on every call, and setSzenario can
        /// set it too. Every handler reads and writes the model through it via getSzenario.
        /// </summary>
        private BIOSzenario szenario;

        /// <summary>
        /// Zusammenfasste Gruppe für die Risikofragen
        /// + - Optische Gestaltung
        /// </summary>
        public Infragistics.Win.Misc.UltraGroupBox groupBox1;
        /// <summary>
        /// Both numeric editors are nullable decimals with three-digit masks, "nnn cm" and "nnn
        /// kg". Their Validated handlers store the value as an int.
        /// </summary>
        public DecimalInput neKoerpergroesse;
        public DecimalInput neGewicht;
        private Infragistics.Win.Misc.UltraLabel label6;
        private System.Windows.Forms.RadioButton rdbImmobilienbesitzAbbezahlNein;
        private System.Windows.Forms.RadioButton rdbImmobilienbesitzAbbezahltJa;
        private Infragistics.Win.Misc.UltraLabel lblBeruf;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeruf;
        protected Common_UI.ButtonControls.InfoButton infoRisikoHobbys;
        private Infragistics.Win.Misc.UltraLabel label2;
        private System.Windows.Forms.RadioButton rdbGefaehrlicheHobbysNein;
        private System.Windows.Forms.RadioButton rdbGefaehrlicheHobbysJa;
        protected Common_UI.ButtonControls.InfoButton infoRisikoRaucher;
        private Infragistics.Win.Misc.UltraLabel label1;
        private System.Windows.Forms.RadioButton rdbRaucherNein;
        private System.Windows.Forms.RadioButton rdbRaucherJa;
        private Infragistics.Win.Misc.UltraLabel label7;
        private System.Windows.Forms.RadioButton rdbImmobilienbesitzNein;
        private System.Windows.Forms.RadioButton rdbImmobilienbesitzJa;
        protected Common_UI.ButtonControls.InfoButton infoRisikoAbbezahlteImmobilie;
        protected Common_UI.ButtonControls.InfoButton infoRisikoBerufsbezeichnung;
        protected Common_UI.ButtonControls.InfoButton infoRisikoBiker;
        private Infragistics.Win.Misc.UltraLabel label8;
        private System.Windows.Forms.RadioButton rdbBikerNein;
        private System.Windows.Forms.RadioButton rdbBikerJa;
        private Infragistics.Win.Misc.UltraLabel label3;
        protected Common_UI.ButtonControls.InfoButton infoRisikoKoerpergroeße;
        private Infragistics.Win.Misc.UltraLabel label4;
        protected Common_UI.ButtonControls.InfoButton infoRisikoKoerpergewicht;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbEducation;
        /// <summary>
        /// The constructor fills this with enum/text pairs. cbEducation shows Value and returns
        /// Key, so the combo's Value is the enum itself.
        /// </summary>
        private System.Windows.Forms.BindingSource bindingEducation;
        protected Common_UI.ButtonControls.InfoButton infoEducation;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbDeskworkAllocation;
        protected Common_UI.ButtonControls.InfoButton infoDeskworkAllocation;
        /// <summary>
        /// This is filled like bindingEducation, so cbDeskworkAllocation.Value is a
        /// DeskworkAllocation enum value.
        /// </summary>
        private System.Windows.Forms.BindingSource bindingDeskworkAllocation;
	    private System.ComponentModel.IContainer components;
	    private Infragistics.Win.Misc.UltraButton btnBerufe;
        /// <summary>
        /// DataUpdated shows this panel only while the property-ownership answer is ja.
        /// </summary>
        public Infragistics.Win.Misc.UltraPanel pnlImmobilieAbbezahlt;
        public Infragistics.Win.Misc.UltraPanel panel3;
        public Infragistics.Win.Misc.UltraPanel pnlRaucher;
        public Infragistics.Win.Misc.UltraPanel panel1;
        public Infragistics.Win.Misc.UltraPanel pnlMotorCyclist;
        /// <summary>
        /// Holds all question panels in order. ultraFlowLayoutManager1 stacks them vertically with
        /// a gap of 4, so a hidden panel leaves no space after a layout pass.
        /// </summary>
        public Infragistics.Win.Misc.UltraPanel flpRisikofragen;
        public Infragistics.Win.Misc.UltraPanel pnlBeruf;
        public Infragistics.Win.Misc.UltraPanel panel5;
        public Infragistics.Win.Misc.UltraPanel panel6;
        public Infragistics.Win.Misc.UltraButton btnAngabenZuruecksetzen;
        /// <summary>
        /// DataUpdated replaces this text with a longer one for clients who get the occupation
        /// questions. Its visibility follows alleFragenBeantwortet.
        /// </summary>
        public Infragistics.Win.Misc.UltraLabel lblHinweis;
        public Infragistics.Win.Misc.UltraPanel pnlAnschluss;
        public Infragistics.Win.Misc.UltraPanel pnlBuero;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

	    public Risikofragen()
		{
			// The controls and binding sources must exist before the data sources and list items
			// below are assigned.
			InitializeComponent();
			registerKeyEventHandler(this);
            setVisualStyle();

            // Without an application context, for example when the form designer builds the
            // control, no client or scenario data is loaded.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) return;

            // The occupation combo uses Name as both display text and value. The selected value is
            // therefore the plain name string that setBeruf stores.
            cbBeruf.DataSource = ((BIOSzenario) Kunde.getSzenario()).getOccupcationList().getOccupationListBU();
            cbBeruf.DisplayMember = "Name";
            cbBeruf.ValueMember = "Name";

            // Each available enum value becomes one key/text item. The combo's DisplayMember and
            // ValueMember are set in InitializeComponent.
            foreach (var educationLevel in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Contact_Enums.EducationLevels)))
                bindingEducation.Add(educationLevel);

            foreach (var deskWork in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Contact_Enums.DeskworkAllocation)))
                bindingDeskworkAllocation.Add(deskWork);

            btnBerufe.Appearance.Image = ResourceHelper.getResourceImage("Stift.png");
        }

        public void setSzenario(BIOSzenario value)
        {
            szenario = value;
        }

        public BIOSzenario getSzenario()
        {
            return szenario;
        }

        /// <summary>
        /// The occupation combo is disposed explicitly, and then the base class disposes the
        /// remaining controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                cbBeruf.Dispose();
            }

            base.Dispose(disposing);
        }

        public override void DataUpdated()
        {
            // DataUpdated is reentrant: the Checked, Value and Text assignments below raise the
            // control events, and each handler calls DataUpdated again. The flag makes those
            // nested calls and the handlers return at once, so refreshing the screen never writes
            // back into the model.
            if (updating)
                return;

            updating = true;
            // Because the scenario is fetched again on each refresh, later handlers write into
            // whichever scenario the client currently holds.
            setSzenario((BIOSzenario) Kunde.getSzenario());

            // Education, occupation and office share are only shown for clients older than five
            // whose Berufsgruppe is not sonstige. The panels are only ever made visible here,
            // never hidden again on this screen.
            if (Kunde.getInteressent().getBerufsgruppe() != Common_Base_Calc.Types.Enums.Berufsgruppe.sonstige && Kunde.getInteressent().getAlter() >5)
            {
                // The question text switches to the Schueler wording here. No branch on this
                // control sets it back for other groups.
                if (Kunde.getInteressent().getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Schueler)
                {
                    lblBeruf.Text = "Welcher Tätigkeit gehen Sie nach? Schüler, Hausfrau, Tätigkeit bei geringfügiger Beschäftigung?";
                }

                // The stored occupation is only put into the combo if the occupation list still
                // contains it. Otherwise the combo keeps its current value, which is "Bitte
                // wählen..." when it is empty.
                if (!StringUtilJN.isNullOrEmpty(getSzenario().getBerufBU()) && getSzenario().getOccupcationList().isBerufsVorhandenBU(getSzenario().getBerufBU()))
                {
                    cbBeruf.Value = getSzenario().getBerufBU();
                }

                // These assignments raise the combos' ValueChanged handlers, which have no
                // updating guard.
                cbEducation.Value = getSzenario().getBUS().getEducation();
                cbDeskworkAllocation.Value = getSzenario().getBUS().getDeskWorkAllocation();

                pnlAnschluss.Visible = true;
                pnlBeruf.Visible = true;
                pnlBuero.Visible = true;

			    // This longer note also points to the occupation detail window, which only these
			    // clients need.
			    lblHinweis.Text = @"Bitte beantworten Sie alle Risikofragen, inklusive Berufsbezeichnung Grundfähigkeitsversicherung (Detailfenster Berufsbezeichnung), damit Sie mit der Beratung fortfahren können. Eine Empfehlung zum Absicherungsbedarf ist nur nach Beantwortung aller Fragen möglich.";
            }

            // The answers come from three model objects: the risk-question model for hobbies,
            // height, weight and property, the Interessent for smoker, and the RLS part of the
            // scenario for motorcycle.
            SetRadioButtonValue(getSzenario().getPunkteverteilung().getRisikofragen().isGefaehrlicheHobbys(), 
                rdbGefaehrlicheHobbysJa, rdbGefaehrlicheHobbysNein);
            SetRadioButtonValue(Kunde.getInteressent().isRaucher(), rdbRaucherJa, rdbRaucherNein);
            SetRadioButtonValue(getSzenario().getRLS().isMotorcyclist(), rdbBikerJa, rdbBikerNein);

            //! Für die Risikofragen brauchen wir nur die Körpergröße und das Gewicht, daher 
             //! nehme ich die Werte aus dem RisikoFragenSzenario.
            neKoerpergroesse.Value = getSzenario().getPunkteverteilung().getRisikofragen().getKoerpergroesse();
            neGewicht.Value = getSzenario().getPunkteverteilung().getRisikofragen().getGewicht();

            SetRadioButtonValue(getSzenario().getPunkteverteilung().getRisikofragen().isImmobilienbesitz(), 
                rdbImmobilienbesitzJa, rdbImmobilienbesitzNein);
            // The paid-off question depends on owning a property. When the answer is nein or not
            // given, its panel is hidden and the stored paid-off answer is left as it is.
            if (rdbImmobilienbesitzJa.Checked)
            {
                // The paid-off answer is only pushed into its buttons while the panel is shown.
                // While it is hidden, its buttons keep whatever they showed before.
                this.pnlImmobilieAbbezahlt.Visible = true;
                SetRadioButtonValue(getSzenario().getPunkteverteilung().getRisikofragen().isImmobilienbesitzAbbezahlt(), 
                    rdbImmobilienbesitzAbbezahltJa, rdbImmobilienbesitzAbbezahlNein);
            }
            else
            {
                this.pnlImmobilieAbbezahlt.Visible = false;
            }

            // The note and validateControl both use alleFragenBeantwortet, so the note is visible
            // exactly when continuing is blocked.
            lblHinweis.Visible = !getSzenario().getPunkteverteilung().getRisikofragen().alleFragenBeantwortet();
            // The panels lie in a vertical flow layout. A new layout pass closes the gaps left by
            // panels that were hidden or shown above.
            flpRisikofragen.PerformLayout();

            checkValidation();
            // The flag is only reset when this point is reached. If anything above throws, the
            // flag stays set and every later handler and refresh is skipped.
            updating = false;
		}

        /// <summary>
        /// Continuing is only allowed once every risk question is answered. The message text is
        /// left empty because lblHinweis already explains the block.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            // A new result is built on every call, so nothing from an earlier validation carries
            // over.
            ValidationErgebnis result = new ValidationErgebnis();
            result.setIsValid(getSzenario().getPunkteverteilung().getRisikofragen().alleFragenBeantwortet());
            result.setErrorMessage(string.Empty);
            return result;
        }

        /// <summary>
        /// A null answer clears both buttons so the question shows as unanswered. Setting only one
        /// button would leave the other from the previous scenario checked.
        /// </summary>
        private void SetRadioButtonValue(bool? value, RadioButton radioButtonJa, RadioButton radioButtonNein)
        {
            if (value != null)
            {
                // Checking one button in code does not check its partner, so both are set
                // explicitly. For a false answer this is what checks the nein button.
                radioButtonJa.Checked = (bool)value;
                radioButtonNein.Checked = !(bool)value;
            }
            else
            {
                radioButtonJa.Checked = false;
                radioButtonNein.Checked = false;
            }
        }

        #region Eventhandling für UIComponents

        /// <summary>
        /// Both the ja and the nein button raise this event. Unchecking one and checking the other
        /// fires it twice, and each time the state of the ja button is stored, so the stored value
        /// is the same either way.
        /// </summary>
        private void rdbGefaehrlicheHobbies_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // Only the ja button's state is stored, so clicking nein stores false, and while
            // neither is checked the event does not fire from the user.
            getSzenario().getPunkteverteilung().getRisikofragen().setGefaehrlicheHobbys(rdbGefaehrlicheHobbysJa.Checked);
            DataUpdated();
        }

        private void rdbRaucher_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // The smoker answer is stored on the Interessent, not in the risk-question model.
            // Whether it is included in alleFragenBeantwortet is not decided here.
            Kunde.getInteressent().setRaucher(rdbRaucherJa.Checked);
            DataUpdated();
        }
	    
	    private void neKoerpergroesse_Validated(object sender, EventArgs e)
        {
            if (updating)
                return;

            // The unboxing cast assumes a decimal value. The editor is nullable, so an empty field
            // keeps the stored height and the refresh shows it again. The fraction is cut off by the
            // int cast, so 180.9 is stored as 180.
            if (neKoerpergroesse.Value == null)
            {
                DataUpdated();
                return;
            }
            decimal value = (decimal)neKoerpergroesse.Value;
            getSzenario().getPunkteverteilung().getRisikofragen().setKoerpergroesse((int) value);
            DataUpdated();
        }

        /// <summary>
        /// Weight follows the same rules as height. An empty field keeps the stored weight, and
        /// 72.6 kg is stored as 72.
        /// </summary>
        private void neGewicht_Validated(object sender, EventArgs e)
        {
            if (updating)
                return;

            if (neGewicht.Value == null)
            {
                DataUpdated();
                return;
            }
            decimal value = (decimal)neGewicht.Value;
            getSzenario().getPunkteverteilung().getRisikofragen().setGewicht((int)value);
            DataUpdated();
        }

	    private void rdbImmobilienbesitz_CheckedChanged(object sender, EventArgs e)
		{
            if (updating)
                return;

            // The DataUpdated call that follows shows or hides the paid-off panel based on the
            // answer stored here.
            getSzenario().getPunkteverteilung().getRisikofragen().setImmobilienbesitz(rdbImmobilienbesitzJa.Checked);
            DataUpdated();
		}

		private void rdbImmobilienbesitzAbbezahlt_CheckedChanged(object sender, EventArgs e)
		{
            if (updating)
                return;

            // The paid-off answer can only be changed while its panel is visible, which needs the
            // ownership answer ja.
            getSzenario().getPunkteverteilung().getRisikofragen().setImmobilienbesitzAbbezahlt(rdbImmobilienbesitzAbbezahltJa.Checked);
            DataUpdated();
		}

        private void rdbBiker_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // As with the smoker question, this answer goes to a model object other than the
            // risk-question model. Here it is the RLS part of the scenario.
            getSzenario().getRLS().setMotorcyclist(rdbBikerJa.Checked);
            DataUpdated();
        }
		#endregion

        #region InfoButton-Verhalten
        /// <summary>
        /// Every info button calls openInfoBox from the base class with a resource key followed by
        /// the same text twice.
        /// </summary>
        private void infoRisikoBerufsbezeichnung_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoBerufsbezeichnung", "Berufsbezeichnung", "Berufsbezeichnung");
        }

        private void infoRisikoBiker_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoMotorradfahrer", "Motorradfahrer", "Motorradfahrer");
        }

        private void infoRisikoHobbys_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoHobbys", "Freizeitrisiken", "Freizeitrisiken");
        }

        private void infoRisikoRaucher_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoRaucher", "Raucher", "Raucher");
        }

        private void infoRisikoKoerpergroeße_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoKörpergröße", "Körpergröße", "Körpergröße");
        }

        private void infoRisikoKoerpergewicht_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoKörpergewicht", "Körpergewicht", "Körpergewicht");
        }

        private void infoRisikoAbbezahlteImmobilie_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoAbbezahlteImmobilie", "Abbezahlte Immobilie", "Abbezahlte Immobilie");
        }
        #endregion

        /// <summary>
        /// resetFragen clears the answers in the risk-question model. The refresh then shows them
        /// as unanswered and makes the note visible again.
        /// </summary>
        private void btnAngabenZuruecksetzen_Click(object sender, EventArgs e)
        {
            getSzenario().getPunkteverteilung().getRisikofragen().resetFragen();
            DataUpdated();
        }

        private void btnBerufeErfassen_Click(object sender, EventArgs e)
        {
            // Passing true skips the isBerufeAngepasst check, so the edit button always shows the
            // dialog.
            openBerufDetail(true);
        }

        /// <summary>
        /// Shows the modal occupation detail dialog unless the details have already been adjusted.
        /// Passing true from the edit button shows it in any case. Afterwards the screen is
        /// refreshed so that anything changed in the dialog appears.
        /// </summary>
        private void openBerufDetail(bool openalways=false)
        {
            // For example, with isBerufeAngepasst true and openalways false the dialog is skipped,
            // but the screen is still refreshed below.
            if (!getSzenario().isBerufeAngepasst() ||openalways)
            {
                Berufserfassung berufserfassung = new Berufserfassung();
                // ShowDialog blocks until the dialog closes, so the refresh that follows sees
                // whatever the dialog changed.
                berufserfassung.ShowDialog();
            }

            this.DataUpdated();
            
        }

        /// <summary>
        /// This handler is attached to both SelectionChangeCommitted and Validated, so it usually
        /// runs twice for a single choice. An empty combo stores an empty occupation. The
        /// adjusted-occupations flag is reset only if an occupation was stored before.
        /// </summary>
        private void cbBeruf_SelectedValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // A cleared combo, for example after deleting its text, arrives here with a null
            // Value.
            if (cbBeruf.Value == null)
            {
                if(!string.IsNullOrEmpty( getSzenario().getBerufBU()))
                {
                    getSzenario().setBerufeAngepasst(false);
                }

                // This path returns without calling DataUpdated. The note and validation stay as
                // they were until the next refresh.
                getSzenario().setBeruf(string.Empty);
                return;
            }

            // Choosing a different occupation makes any earlier occupation details stale, so the
            // adjusted flag is cleared. That makes openBerufDetail show the detail dialog again.
            if (!getSzenario().getBerufBU().Equals((string)cbBeruf.Value))
            {
                getSzenario().setBerufeAngepasst(false);
            }
            
            // The occupation is stored before the category check below, because that check reads
            // it back through getBerufBU.
            getSzenario().setBeruf((string)cbBeruf.Value);
            // The detail dialog opens for every occupation outside Category1, and also while the
            // second occupation field is still empty.
            if (getSzenario().getOccupcationList().getOccupationBU(getSzenario().getBerufBU()).Kategorie != Occupation.BUCategory.Category1 || string.IsNullOrEmpty(getSzenario().getBerufGFVSKV())) 
            {
                openBerufDetail();
            }
            // When openBerufDetail ran, it has already refreshed once, so in that case this is a
            // second refresh.
            DataUpdated();
            
        }

        /// <summary>
        /// There is no updating guard here. Setting cbEducation.Value inside DataUpdated raises
        /// this handler too, and it writes the same value back into the model. Only switching into
        /// Student clears the adjusted flag. Every time Student is stored, this handler calls
        /// openBerufDetail, so while that flag is still unset each refresh can open the dialog
        /// again.
        /// </summary>
        private void cbEducation_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The cast below expects the Key of a bindingEducation item, which is an
            // EducationLevels value.
            if (cbEducation.Value != null)
            {
                // The previous level is read before storing, so that switching into Student can be
                // told apart from choosing Student again.
                var oldEducation = getSzenario().getBUS().getEducation();
                getSzenario().getBUS().setEducationLevel((Contact_Enums.EducationLevels) cbEducation.Value);

                if (getSzenario().getBUS().getEducation() == Contact_Enums.EducationLevels.Student)
                {
                    if (oldEducation!= Contact_Enums.EducationLevels.Student)
                    {
                        getSzenario().setBerufeAngepasst(false);
                    }

                    // openBerufDetail shows the dialog only while isBerufeAngepasst is false, and
                    // it then calls DataUpdated.
                    openBerufDetail();
                }
            }
        }

        /// <summary>
        /// There is no guard here either. Refreshing writes the current value back to the model. A
        /// null value leaves the stored office share unchanged.
        /// </summary>
        private void cbDeskworkAllocation_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (cbDeskworkAllocation.Value != null)
            {
                // The cast expects the Key of a bindingDeskworkAllocation item.
                getSzenario().getBUS().setDeskWorkAllocation((Contact_Enums.DeskworkAllocation) cbDeskworkAllocation.Value);
            }
        }

        private void infoEducation_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoBildungsBerufsabschluss", "Bildungs-/Berufsabschluss", "Bildungs-/Berufsabschluss");
        }

        private void infoDeskworkAllocation_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoRisikoAnteilBuerotaetigkeit", "Anteil an Bürotätigkeit", "Anteil an Bürotätigkeit");
        }

        /// <summary>
        /// Builds the layout. pnlAnschluss, pnlBeruf and pnlBuero start hidden until DataUpdated
        /// shows them. Each yes/no pair sits alone in its own panel, so the radio buttons of
        /// different questions do not uncheck each other. cbBeruf's handler is attached to both
        /// SelectionChangeCommitted and Validated. The education and office-share combos react to
        /// ValueChanged.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.flpRisikofragen = new Infragistics.Win.Misc.UltraPanel();
            this.pnlAnschluss = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.cbEducation = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingEducation = new System.Windows.Forms.BindingSource(this.components);
            this.infoEducation = new Common_UI.ButtonControls.InfoButton();
            this.pnlBeruf = new Infragistics.Win.Misc.UltraPanel();
            this.btnBerufe = new Infragistics.Win.Misc.UltraButton();
            this.lblBeruf = new Infragistics.Win.Misc.UltraLabel();
            this.cbBeruf = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.infoRisikoBerufsbezeichnung = new Common_UI.ButtonControls.InfoButton();
            this.pnlBuero = new Infragistics.Win.Misc.UltraPanel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.cbDeskworkAllocation = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingDeskworkAllocation = new System.Windows.Forms.BindingSource(this.components);
            this.infoDeskworkAllocation = new Common_UI.ButtonControls.InfoButton();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.infoRisikoHobbys = new Common_UI.ButtonControls.InfoButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbGefaehrlicheHobbysNein = new System.Windows.Forms.RadioButton();
            this.rdbGefaehrlicheHobbysJa = new System.Windows.Forms.RadioButton();
            this.pnlMotorCyclist = new Infragistics.Win.Misc.UltraPanel();
            this.infoRisikoBiker = new Common_UI.ButtonControls.InfoButton();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbBikerNein = new System.Windows.Forms.RadioButton();
            this.rdbBikerJa = new System.Windows.Forms.RadioButton();
            this.pnlRaucher = new Infragistics.Win.Misc.UltraPanel();
            this.infoRisikoRaucher = new Common_UI.ButtonControls.InfoButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbRaucherNein = new System.Windows.Forms.RadioButton();
            this.rdbRaucherJa = new System.Windows.Forms.RadioButton();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.infoRisikoKoerpergroeße = new Common_UI.ButtonControls.InfoButton();
            this.neKoerpergroesse = new Common_UI.Components.Input.DecimalInput();
            this.panel6 = new Infragistics.Win.Misc.UltraPanel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.infoRisikoKoerpergewicht = new Common_UI.ButtonControls.InfoButton();
            this.neGewicht = new Common_UI.Components.Input.DecimalInput();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbImmobilienbesitzNein = new System.Windows.Forms.RadioButton();
            this.rdbImmobilienbesitzJa = new System.Windows.Forms.RadioButton();
            this.pnlImmobilieAbbezahlt = new Infragistics.Win.Misc.UltraPanel();
            this.infoRisikoAbbezahlteImmobilie = new Common_UI.ButtonControls.InfoButton();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbImmobilienbesitzAbbezahlNein = new System.Windows.Forms.RadioButton();
            this.rdbImmobilienbesitzAbbezahltJa = new System.Windows.Forms.RadioButton();
            this.btnAngabenZuruecksetzen = new Infragistics.Win.Misc.UltraButton();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.flpRisikofragen.ClientArea.SuspendLayout();
            this.flpRisikofragen.SuspendLayout();
            this.pnlAnschluss.ClientArea.SuspendLayout();
            this.pnlAnschluss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbEducation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingEducation)).BeginInit();
            this.pnlBeruf.ClientArea.SuspendLayout();
            this.pnlBeruf.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeruf)).BeginInit();
            this.pnlBuero.ClientArea.SuspendLayout();
            this.pnlBuero.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeskworkAllocation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingDeskworkAllocation)).BeginInit();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            this.pnlMotorCyclist.ClientArea.SuspendLayout();
            this.pnlMotorCyclist.SuspendLayout();
            this.pnlRaucher.ClientArea.SuspendLayout();
            this.pnlRaucher.SuspendLayout();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neKoerpergroesse)).BeginInit();
            this.panel6.ClientArea.SuspendLayout();
            this.panel6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGewicht)).BeginInit();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            this.pnlImmobilieAbbezahlt.ClientArea.SuspendLayout();
            this.pnlImmobilieAbbezahlt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.flpRisikofragen);
            this.groupBox1.Location = new System.Drawing.Point(12, 12);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(799, 362);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.Text = "Risikofragen";
            // 
            // flpRisikofragen
            // 
            this.flpRisikofragen.ClientArea.Controls.Add(this.pnlAnschluss);
            this.flpRisikofragen.ClientArea.Controls.Add(this.pnlBeruf);
            this.flpRisikofragen.ClientArea.Controls.Add(this.pnlBuero);
            this.flpRisikofragen.ClientArea.Controls.Add(this.panel3);
            this.flpRisikofragen.ClientArea.Controls.Add(this.pnlMotorCyclist);
            this.flpRisikofragen.ClientArea.Controls.Add(this.pnlRaucher);
            this.flpRisikofragen.ClientArea.Controls.Add(this.panel5);
            this.flpRisikofragen.ClientArea.Controls.Add(this.panel6);
            this.flpRisikofragen.ClientArea.Controls.Add(this.panel1);
            this.flpRisikofragen.ClientArea.Controls.Add(this.pnlImmobilieAbbezahlt);
            this.flpRisikofragen.Location = new System.Drawing.Point(7, 21);
            this.flpRisikofragen.Margin = new System.Windows.Forms.Padding(0);
            this.flpRisikofragen.Name = "flpRisikofragen";
            this.flpRisikofragen.Size = new System.Drawing.Size(789, 338);
            this.flpRisikofragen.TabIndex = 330;
            // 
            // pnlAnschluss
            // 
            this.pnlAnschluss.ClientArea.Controls.Add(this.label5);
            this.pnlAnschluss.ClientArea.Controls.Add(this.cbEducation);
            this.pnlAnschluss.ClientArea.Controls.Add(this.infoEducation);
            this.pnlAnschluss.Location = new System.Drawing.Point(0, 4);
            this.pnlAnschluss.Name = "pnlAnschluss";
            this.pnlAnschluss.Size = new System.Drawing.Size(785, 45);
            this.pnlAnschluss.TabIndex = 1;
            this.pnlAnschluss.Visible = false;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(441, 44);
            this.label5.TabIndex = 45;
            this.label5.Text = "Was ist Ihr höchster Bildungs-/Berufsabschluss bzw. sind Sie Student oder Auszubildender?";
            // 
            // cbEducation
            // 
            this.cbEducation.DataSource = this.bindingEducation;
            this.cbEducation.DisplayMember = "Value";
            this.cbEducation.DropDownListWidth = 350;
            this.cbEducation.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbEducation.Location = new System.Drawing.Point(491, 12);
            this.cbEducation.Name = "cbEducation";
            this.cbEducation.Size = new System.Drawing.Size(254, 21);
            this.cbEducation.TabIndex = 1;
            this.cbEducation.Tag = "";
            this.cbEducation.ValueMember = "Key";
            this.cbEducation.ValueChanged += new System.EventHandler(this.cbEducation_SelectedIndexChanged);
            // 
            // bindingEducation
            // 
            this.bindingEducation.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // infoEducation
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoEducation.Appearance = appearance1;
            this.infoEducation.BackColorInternal = System.Drawing.Color.Red;
            this.infoEducation.ForeColor = System.Drawing.Color.Red;
            this.infoEducation.Location = new System.Drawing.Point(759, 12);
            this.infoEducation.Margin = new System.Windows.Forms.Padding(0);
            this.infoEducation.Name = "infoEducation";
            this.infoEducation.Size = new System.Drawing.Size(22, 22);
            this.infoEducation.TabIndex = 49;
            this.infoEducation.TabStop = false;
            this.infoEducation.Tag = "infoButton";
            this.infoEducation.Click += new System.EventHandler(this.infoEducation_Click);
            // 
            // pnlBeruf
            // 
            this.pnlBeruf.ClientArea.Controls.Add(this.btnBerufe);
            this.pnlBeruf.ClientArea.Controls.Add(this.lblBeruf);
            this.pnlBeruf.ClientArea.Controls.Add(this.cbBeruf);
            this.pnlBeruf.ClientArea.Controls.Add(this.infoRisikoBerufsbezeichnung);
            this.pnlBeruf.Location = new System.Drawing.Point(0, 53);
            this.pnlBeruf.Name = "pnlBeruf";
            this.pnlBeruf.Size = new System.Drawing.Size(785, 45);
            this.pnlBeruf.TabIndex = 2;
            this.pnlBeruf.Visible = false;
            // 
            // btnBerufe
            // 
            appearance2.BorderColor = System.Drawing.SystemColors.Control;
            this.btnBerufe.Appearance = appearance2;
            this.btnBerufe.BackColorInternal = System.Drawing.Color.Transparent;
            this.btnBerufe.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            appearance3.BackColor = System.Drawing.Color.Transparent;
            this.btnBerufe.HotTrackAppearance = appearance3;
            this.btnBerufe.Location = new System.Drawing.Point(463, 12);
            this.btnBerufe.Name = "btnBerufe";
            appearance4.BackColor = System.Drawing.Color.Transparent;
            this.btnBerufe.PressedAppearance = appearance4;
            this.btnBerufe.ShowFocusRect = false;
            this.btnBerufe.ShowOutline = false;
            this.btnBerufe.Size = new System.Drawing.Size(22, 22);
            this.btnBerufe.TabIndex = 50;
            this.btnBerufe.TabStop = false;
            this.btnBerufe.Tag = "ignore";
            this.btnBerufe.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.btnBerufe.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnBerufe.Click += new System.EventHandler(this.btnBerufeErfassen_Click);
            // 
            // lblBeruf
            // 
            this.lblBeruf.Location = new System.Drawing.Point(0, 0);
            this.lblBeruf.Name = "lblBeruf";
            this.lblBeruf.Size = new System.Drawing.Size(441, 44);
            this.lblBeruf.TabIndex = 45;
            this.lblBeruf.Text = "Wie ist Ihre genaue Berufsbezeichnung?";
            // 
            // cbBeruf
            // 
            this.cbBeruf.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest;
            this.cbBeruf.DropDownListWidth = 320;
            this.cbBeruf.Location = new System.Drawing.Point(491, 12);
            this.cbBeruf.MaxDropDownItems = 30;
            this.cbBeruf.Name = "cbBeruf";
            this.cbBeruf.NullText = "Bitte wählen...";
            this.cbBeruf.Size = new System.Drawing.Size(254, 21);
            this.cbBeruf.TabIndex = 1;
            this.cbBeruf.Tag = "";
            this.cbBeruf.SelectionChangeCommitted += new System.EventHandler(this.cbBeruf_SelectedValueChanged);
            this.cbBeruf.Validated += new System.EventHandler(this.cbBeruf_SelectedValueChanged);
            // 
            // infoRisikoBerufsbezeichnung
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoBerufsbezeichnung.Appearance = appearance5;
            this.infoRisikoBerufsbezeichnung.BackColorInternal = System.Drawing.Color.Red;
            this.infoRisikoBerufsbezeichnung.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoBerufsbezeichnung.Location = new System.Drawing.Point(759, 12);
            this.infoRisikoBerufsbezeichnung.Margin = new System.Windows.Forms.Padding(0);
            this.infoRisikoBerufsbezeichnung.Name = "infoRisikoBerufsbezeichnung";
            this.infoRisikoBerufsbezeichnung.Size = new System.Drawing.Size(22, 22);
            this.infoRisikoBerufsbezeichnung.TabIndex = 49;
            this.infoRisikoBerufsbezeichnung.TabStop = false;
            this.infoRisikoBerufsbezeichnung.Tag = "infoButton";
            this.infoRisikoBerufsbezeichnung.Click += new System.EventHandler(this.infoRisikoBerufsbezeichnung_Click);
            // 
            // pnlBuero
            // 
            this.pnlBuero.ClientArea.Controls.Add(this.label9);
            this.pnlBuero.ClientArea.Controls.Add(this.cbDeskworkAllocation);
            this.pnlBuero.ClientArea.Controls.Add(this.infoDeskworkAllocation);
            this.pnlBuero.Location = new System.Drawing.Point(0, 102);
            this.pnlBuero.Name = "pnlBuero";
            this.pnlBuero.Size = new System.Drawing.Size(785, 23);
            this.pnlBuero.TabIndex = 3;
            this.pnlBuero.Visible = false;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(0, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(441, 22);
            this.label9.TabIndex = 45;
            this.label9.Text = "Wie hoch ist der Anteil der Bürotätigkeit?";
            // 
            // cbDeskworkAllocation
            // 
            this.cbDeskworkAllocation.DataSource = this.bindingDeskworkAllocation;
            this.cbDeskworkAllocation.DisplayMember = "Value";
            this.cbDeskworkAllocation.DropDownListWidth = 320;
            this.cbDeskworkAllocation.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbDeskworkAllocation.Location = new System.Drawing.Point(491, 0);
            this.cbDeskworkAllocation.Name = "cbDeskworkAllocation";
            this.cbDeskworkAllocation.Size = new System.Drawing.Size(254, 21);
            this.cbDeskworkAllocation.TabIndex = 1;
            this.cbDeskworkAllocation.Tag = "";
            this.cbDeskworkAllocation.ValueMember = "Key";
            this.cbDeskworkAllocation.ValueChanged += new System.EventHandler(this.cbDeskworkAllocation_SelectedIndexChanged);
            // 
            // bindingDeskworkAllocation
            // 
            this.bindingDeskworkAllocation.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // infoDeskworkAllocation
            // 
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.infoDeskworkAllocation.Appearance = appearance6;
            this.infoDeskworkAllocation.BackColorInternal = System.Drawing.Color.Red;
            this.infoDeskworkAllocation.ForeColor = System.Drawing.Color.Red;
            this.infoDeskworkAllocation.Location = new System.Drawing.Point(759, 0);
            this.infoDeskworkAllocation.Margin = new System.Windows.Forms.Padding(0);
            this.infoDeskworkAllocation.Name = "infoDeskworkAllocation";
            this.infoDeskworkAllocation.Size = new System.Drawing.Size(22, 22);
            this.infoDeskworkAllocation.TabIndex = 49;
            this.infoDeskworkAllocation.TabStop = false;
            this.infoDeskworkAllocation.Tag = "infoButton";
            this.infoDeskworkAllocation.Click += new System.EventHandler(this.infoDeskworkAllocation_Click);
            // 
            // panel3
            // 
            this.panel3.ClientArea.Controls.Add(this.infoRisikoHobbys);
            this.panel3.ClientArea.Controls.Add(this.label2);
            this.panel3.ClientArea.Controls.Add(this.rdbGefaehrlicheHobbysNein);
            this.panel3.ClientArea.Controls.Add(this.rdbGefaehrlicheHobbysJa);
            this.panel3.Location = new System.Drawing.Point(0, 129);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(785, 22);
            this.panel3.TabIndex = 4;
            // 
            // infoRisikoHobbys
            // 
            appearance7.BackColor = System.Drawing.Color.Red;
            appearance7.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoHobbys.Appearance = appearance7;
            this.infoRisikoHobbys.BackColorInternal = System.Drawing.Color.Red;
            this.infoRisikoHobbys.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoHobbys.Location = new System.Drawing.Point(759, 0);
            this.infoRisikoHobbys.Margin = new System.Windows.Forms.Padding(0);
            this.infoRisikoHobbys.Name = "infoRisikoHobbys";
            this.infoRisikoHobbys.Size = new System.Drawing.Size(22, 22);
            this.infoRisikoHobbys.TabIndex = 3;
            this.infoRisikoHobbys.TabStop = false;
            this.infoRisikoHobbys.Tag = "infoButton";
            this.infoRisikoHobbys.Click += new System.EventHandler(this.infoRisikoHobbys_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(441, 22);
            this.label2.TabIndex = 48;
            this.label2.Text = "Gehen Sie in Ihrer Freizeit gefährlichen Hobbys nach?";
            // 
            // rdbGefaehrlicheHobbysNein
            // 
            this.rdbGefaehrlicheHobbysNein.AutoSize = true;
            this.rdbGefaehrlicheHobbysNein.Location = new System.Drawing.Point(593, 3);
            this.rdbGefaehrlicheHobbysNein.Name = "rdbGefaehrlicheHobbysNein";
            this.rdbGefaehrlicheHobbysNein.Size = new System.Drawing.Size(45, 17);
            this.rdbGefaehrlicheHobbysNein.TabIndex = 47;
            this.rdbGefaehrlicheHobbysNein.Text = "nein";
            this.rdbGefaehrlicheHobbysNein.CheckedChanged += new System.EventHandler(this.rdbGefaehrlicheHobbies_CheckedChanged);
            // 
            // rdbGefaehrlicheHobbysJa
            // 
            this.rdbGefaehrlicheHobbysJa.AutoSize = true;
            this.rdbGefaehrlicheHobbysJa.Location = new System.Drawing.Point(491, 3);
            this.rdbGefaehrlicheHobbysJa.Name = "rdbGefaehrlicheHobbysJa";
            this.rdbGefaehrlicheHobbysJa.Size = new System.Drawing.Size(33, 17);
            this.rdbGefaehrlicheHobbysJa.TabIndex = 3;
            this.rdbGefaehrlicheHobbysJa.TabStop = true;
            this.rdbGefaehrlicheHobbysJa.Text = "ja";
            this.rdbGefaehrlicheHobbysJa.CheckedChanged += new System.EventHandler(this.rdbGefaehrlicheHobbies_CheckedChanged);
            // 
            // pnlMotorCyclist
            // 
            this.pnlMotorCyclist.ClientArea.Controls.Add(this.infoRisikoBiker);
            this.pnlMotorCyclist.ClientArea.Controls.Add(this.label8);
            this.pnlMotorCyclist.ClientArea.Controls.Add(this.rdbBikerNein);
            this.pnlMotorCyclist.ClientArea.Controls.Add(this.rdbBikerJa);
            this.pnlMotorCyclist.Location = new System.Drawing.Point(0, 155);
            this.pnlMotorCyclist.Name = "pnlMotorCyclist";
            this.pnlMotorCyclist.Size = new System.Drawing.Size(785, 22);
            this.pnlMotorCyclist.TabIndex = 5;
            // 
            // infoRisikoBiker
            // 
            appearance8.BackColor = System.Drawing.Color.Red;
            appearance8.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoBiker.Appearance = appearance8;
            this.infoRisikoBiker.BackColorInternal = System.Drawing.Color.Red;
            this.infoRisikoBiker.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoBiker.Location = new System.Drawing.Point(759, 0);
            this.infoRisikoBiker.Margin = new System.Windows.Forms.Padding(0);
            this.infoRisikoBiker.Name = "infoRisikoBiker";
            this.infoRisikoBiker.Size = new System.Drawing.Size(22, 22);
            this.infoRisikoBiker.TabIndex = 3;
            this.infoRisikoBiker.TabStop = false;
            this.infoRisikoBiker.Tag = "infoButton";
            this.infoRisikoBiker.Click += new System.EventHandler(this.infoRisikoBiker_Click);
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(0, 0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(441, 22);
            this.label8.TabIndex = 48;
            this.label8.Text = "Sind sie Motorradfahrer?";
            // 
            // rdbBikerNein
            // 
            this.rdbBikerNein.AutoSize = true;
            this.rdbBikerNein.Location = new System.Drawing.Point(593, 3);
            this.rdbBikerNein.Name = "rdbBikerNein";
            this.rdbBikerNein.Size = new System.Drawing.Size(45, 17);
            this.rdbBikerNein.TabIndex = 47;
            this.rdbBikerNein.Text = "nein";
            this.rdbBikerNein.CheckedChanged += new System.EventHandler(this.rdbBiker_CheckedChanged);
            // 
            // rdbBikerJa
            // 
            this.rdbBikerJa.AutoSize = true;
            this.rdbBikerJa.Location = new System.Drawing.Point(491, 3);
            this.rdbBikerJa.Name = "rdbBikerJa";
            this.rdbBikerJa.Size = new System.Drawing.Size(33, 17);
            this.rdbBikerJa.TabIndex = 2;
            this.rdbBikerJa.TabStop = true;
            this.rdbBikerJa.Text = "ja";
            this.rdbBikerJa.CheckedChanged += new System.EventHandler(this.rdbBiker_CheckedChanged);
            // 
            // pnlRaucher
            // 
            this.pnlRaucher.ClientArea.Controls.Add(this.infoRisikoRaucher);
            this.pnlRaucher.ClientArea.Controls.Add(this.label1);
            this.pnlRaucher.ClientArea.Controls.Add(this.rdbRaucherNein);
            this.pnlRaucher.ClientArea.Controls.Add(this.rdbRaucherJa);
            this.pnlRaucher.Location = new System.Drawing.Point(0, 181);
            this.pnlRaucher.Name = "pnlRaucher";
            this.pnlRaucher.Size = new System.Drawing.Size(785, 22);
            this.pnlRaucher.TabIndex = 6;
            // 
            // infoRisikoRaucher
            // 
            appearance9.BackColor = System.Drawing.Color.Red;
            appearance9.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoRaucher.Appearance = appearance9;
            this.infoRisikoRaucher.BackColorInternal = System.Drawing.Color.Red;
            this.infoRisikoRaucher.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoRaucher.Location = new System.Drawing.Point(759, 0);
            this.infoRisikoRaucher.Margin = new System.Windows.Forms.Padding(0);
            this.infoRisikoRaucher.Name = "infoRisikoRaucher";
            this.infoRisikoRaucher.Size = new System.Drawing.Size(22, 22);
            this.infoRisikoRaucher.TabIndex = 3;
            this.infoRisikoRaucher.TabStop = false;
            this.infoRisikoRaucher.Tag = "infoButton";
            this.infoRisikoRaucher.Click += new System.EventHandler(this.infoRisikoRaucher_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(441, 22);
            this.label1.TabIndex = 48;
            this.label1.Text = "Haben Sie in den letzten 12 Monaten geraucht?";
            // 
            // rdbRaucherNein
            // 
            this.rdbRaucherNein.AutoSize = true;
            this.rdbRaucherNein.Location = new System.Drawing.Point(593, 3);
            this.rdbRaucherNein.Name = "rdbRaucherNein";
            this.rdbRaucherNein.Size = new System.Drawing.Size(45, 17);
            this.rdbRaucherNein.TabIndex = 47;
            this.rdbRaucherNein.Text = "nein";
            this.rdbRaucherNein.CheckedChanged += new System.EventHandler(this.rdbRaucher_CheckedChanged);
            // 
            // rdbRaucherJa
            // 
            this.rdbRaucherJa.AutoSize = true;
            this.rdbRaucherJa.Location = new System.Drawing.Point(491, 3);
            this.rdbRaucherJa.Name = "rdbRaucherJa";
            this.rdbRaucherJa.Size = new System.Drawing.Size(33, 17);
            this.rdbRaucherJa.TabIndex = 4;
            this.rdbRaucherJa.TabStop = true;
            this.rdbRaucherJa.Text = "ja";
            this.rdbRaucherJa.CheckedChanged += new System.EventHandler(this.rdbRaucher_CheckedChanged);
            // 
            // panel5
            // 
            this.panel5.ClientArea.Controls.Add(this.label3);
            this.panel5.ClientArea.Controls.Add(this.infoRisikoKoerpergroeße);
            this.panel5.ClientArea.Controls.Add(this.neKoerpergroesse);
            this.panel5.Location = new System.Drawing.Point(0, 207);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(785, 22);
            this.panel5.TabIndex = 7;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(441, 22);
            this.label3.TabIndex = 48;
            this.label3.Text = "Welche Körpergröße haben Sie?";
            // 
            // infoRisikoKoerpergroeße
            // 
            appearance10.BackColor = System.Drawing.Color.Red;
            appearance10.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoKoerpergroeße.Appearance = appearance10;
            this.infoRisikoKoerpergroeße.BackColorInternal = System.Drawing.Color.Red;
            this.infoRisikoKoerpergroeße.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoKoerpergroeße.Location = new System.Drawing.Point(759, 0);
            this.infoRisikoKoerpergroeße.Margin = new System.Windows.Forms.Padding(0);
            this.infoRisikoKoerpergroeße.Name = "infoRisikoKoerpergroeße";
            this.infoRisikoKoerpergroeße.Size = new System.Drawing.Size(22, 22);
            this.infoRisikoKoerpergroeße.TabIndex = 3;
            this.infoRisikoKoerpergroeße.TabStop = false;
            this.infoRisikoKoerpergroeße.Tag = "infoButton";
            this.infoRisikoKoerpergroeße.Click += new System.EventHandler(this.infoRisikoKoerpergroeße_Click);
            // 
            // neKoerpergroesse
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKoerpergroesse.Appearance = appearance11;
            this.neKoerpergroesse.AutoSize = false;
            this.neKoerpergroesse.Location = new System.Drawing.Point(491, 0);
            this.neKoerpergroesse.MaskInput = "nnn cm";
            this.neKoerpergroesse.Name = "neKoerpergroesse";
            this.neKoerpergroesse.Nullable = true;
            this.neKoerpergroesse.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neKoerpergroesse.PromptChar = ' ';
            this.neKoerpergroesse.Size = new System.Drawing.Size(95, 22);
            this.neKoerpergroesse.TabIndex = 5;
            this.neKoerpergroesse.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKoerpergroesse.Value = null;
            this.neKoerpergroesse.Validated += new System.EventHandler(this.neKoerpergroesse_Validated);
            // 
            // panel6
            // 
            this.panel6.ClientArea.Controls.Add(this.label4);
            this.panel6.ClientArea.Controls.Add(this.infoRisikoKoerpergewicht);
            this.panel6.ClientArea.Controls.Add(this.neGewicht);
            this.panel6.Location = new System.Drawing.Point(0, 233);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(785, 22);
            this.panel6.TabIndex = 8;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(0, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(441, 22);
            this.label4.TabIndex = 40;
            this.label4.Text = "Welches Körpergewicht haben Sie?";
            // 
            // infoRisikoKoerpergewicht
            // 
            appearance12.BackColor = System.Drawing.Color.Red;
            appearance12.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoKoerpergewicht.Appearance = appearance12;
            this.infoRisikoKoerpergewicht.BackColorInternal = System.Drawing.Color.Red;
            this.infoRisikoKoerpergewicht.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoKoerpergewicht.Location = new System.Drawing.Point(759, 0);
            this.infoRisikoKoerpergewicht.Margin = new System.Windows.Forms.Padding(0);
            this.infoRisikoKoerpergewicht.Name = "infoRisikoKoerpergewicht";
            this.infoRisikoKoerpergewicht.Size = new System.Drawing.Size(22, 22);
            this.infoRisikoKoerpergewicht.TabIndex = 3;
            this.infoRisikoKoerpergewicht.TabStop = false;
            this.infoRisikoKoerpergewicht.Tag = "infoButton";
            this.infoRisikoKoerpergewicht.Click += new System.EventHandler(this.infoRisikoKoerpergewicht_Click);
            // 
            // neGewicht
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewicht.Appearance = appearance13;
            this.neGewicht.AutoSize = false;
            this.neGewicht.Location = new System.Drawing.Point(491, 0);
            this.neGewicht.MaskInput = "nnn kg";
            this.neGewicht.Name = "neGewicht";
            this.neGewicht.Nullable = true;
            this.neGewicht.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neGewicht.PromptChar = ' ';
            this.neGewicht.Size = new System.Drawing.Size(95, 22);
            this.neGewicht.TabIndex = 6;
            this.neGewicht.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewicht.Value = null;
            this.neGewicht.Validated += new System.EventHandler(this.neGewicht_Validated);
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.label7);
            this.panel1.ClientArea.Controls.Add(this.rdbImmobilienbesitzNein);
            this.panel1.ClientArea.Controls.Add(this.rdbImmobilienbesitzJa);
            this.panel1.Location = new System.Drawing.Point(0, 259);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(785, 22);
            this.panel1.TabIndex = 9;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(0, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(441, 22);
            this.label7.TabIndex = 48;
            this.label7.Text = "Sind Sie Eigentümer einer selbstgenutzten Immobilie?";
            // 
            // rdbImmobilienbesitzNein
            // 
            this.rdbImmobilienbesitzNein.AutoSize = true;
            this.rdbImmobilienbesitzNein.Location = new System.Drawing.Point(593, 3);
            this.rdbImmobilienbesitzNein.Name = "rdbImmobilienbesitzNein";
            this.rdbImmobilienbesitzNein.Size = new System.Drawing.Size(45, 17);
            this.rdbImmobilienbesitzNein.TabIndex = 47;
            this.rdbImmobilienbesitzNein.Text = "nein";
            this.rdbImmobilienbesitzNein.CheckedChanged += new System.EventHandler(this.rdbImmobilienbesitz_CheckedChanged);
            // 
            // rdbImmobilienbesitzJa
            // 
            this.rdbImmobilienbesitzJa.AutoSize = true;
            this.rdbImmobilienbesitzJa.Location = new System.Drawing.Point(491, 3);
            this.rdbImmobilienbesitzJa.Name = "rdbImmobilienbesitzJa";
            this.rdbImmobilienbesitzJa.Size = new System.Drawing.Size(33, 17);
            this.rdbImmobilienbesitzJa.TabIndex = 7;
            this.rdbImmobilienbesitzJa.TabStop = true;
            this.rdbImmobilienbesitzJa.Text = "ja";
            this.rdbImmobilienbesitzJa.CheckedChanged += new System.EventHandler(this.rdbImmobilienbesitz_CheckedChanged);
            // 
            // pnlImmobilieAbbezahlt
            // 
            this.pnlImmobilieAbbezahlt.ClientArea.Controls.Add(this.infoRisikoAbbezahlteImmobilie);
            this.pnlImmobilieAbbezahlt.ClientArea.Controls.Add(this.label6);
            this.pnlImmobilieAbbezahlt.ClientArea.Controls.Add(this.rdbImmobilienbesitzAbbezahlNein);
            this.pnlImmobilieAbbezahlt.ClientArea.Controls.Add(this.rdbImmobilienbesitzAbbezahltJa);
            this.pnlImmobilieAbbezahlt.Location = new System.Drawing.Point(0, 285);
            this.pnlImmobilieAbbezahlt.Name = "pnlImmobilieAbbezahlt";
            this.pnlImmobilieAbbezahlt.Size = new System.Drawing.Size(785, 22);
            this.pnlImmobilieAbbezahlt.TabIndex = 10;
            // 
            // infoRisikoAbbezahlteImmobilie
            // 
            appearance14.BackColor = System.Drawing.Color.Red;
            appearance14.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoAbbezahlteImmobilie.Appearance = appearance14;
            this.infoRisikoAbbezahlteImmobilie.BackColorInternal = System.Drawing.Color.Red;
            this.infoRisikoAbbezahlteImmobilie.ForeColor = System.Drawing.Color.Red;
            this.infoRisikoAbbezahlteImmobilie.Location = new System.Drawing.Point(759, 0);
            this.infoRisikoAbbezahlteImmobilie.Margin = new System.Windows.Forms.Padding(0);
            this.infoRisikoAbbezahlteImmobilie.Name = "infoRisikoAbbezahlteImmobilie";
            this.infoRisikoAbbezahlteImmobilie.Size = new System.Drawing.Size(22, 22);
            this.infoRisikoAbbezahlteImmobilie.TabIndex = 3;
            this.infoRisikoAbbezahlteImmobilie.TabStop = false;
            this.infoRisikoAbbezahlteImmobilie.Tag = "infoButton";
            this.infoRisikoAbbezahlteImmobilie.Click += new System.EventHandler(this.infoRisikoAbbezahlteImmobilie_Click);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(441, 22);
            this.label6.TabIndex = 48;
            this.label6.Text = "Ist Ihre Immobilie bereits abbezahlt?";
            // 
            // rdbImmobilienbesitzAbbezahlNein
            // 
            this.rdbImmobilienbesitzAbbezahlNein.AutoSize = true;
            this.rdbImmobilienbesitzAbbezahlNein.Location = new System.Drawing.Point(593, 3);
            this.rdbImmobilienbesitzAbbezahlNein.Name = "rdbImmobilienbesitzAbbezahlNein";
            this.rdbImmobilienbesitzAbbezahlNein.Size = new System.Drawing.Size(45, 17);
            this.rdbImmobilienbesitzAbbezahlNein.TabIndex = 47;
            this.rdbImmobilienbesitzAbbezahlNein.Text = "nein";
            this.rdbImmobilienbesitzAbbezahlNein.CheckedChanged += new System.EventHandler(this.rdbImmobilienbesitzAbbezahlt_CheckedChanged);
            // 
            // rdbImmobilienbesitzAbbezahltJa
            // 
            this.rdbImmobilienbesitzAbbezahltJa.AutoSize = true;
            this.rdbImmobilienbesitzAbbezahltJa.Location = new System.Drawing.Point(491, 3);
            this.rdbImmobilienbesitzAbbezahltJa.Name = "rdbImmobilienbesitzAbbezahltJa";
            this.rdbImmobilienbesitzAbbezahltJa.Size = new System.Drawing.Size(33, 17);
            this.rdbImmobilienbesitzAbbezahltJa.TabIndex = 8;
            this.rdbImmobilienbesitzAbbezahltJa.TabStop = true;
            this.rdbImmobilienbesitzAbbezahltJa.Text = "ja";
            this.rdbImmobilienbesitzAbbezahltJa.CheckedChanged += new System.EventHandler(this.rdbImmobilienbesitzAbbezahlt_CheckedChanged);
            // 
            // btnAngabenZuruecksetzen
            // 
            appearance15.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAngabenZuruecksetzen.Appearance = appearance15;
            this.btnAngabenZuruecksetzen.BackColorInternal = System.Drawing.Color.White;
            this.btnAngabenZuruecksetzen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnAngabenZuruecksetzen.Location = new System.Drawing.Point(12, 383);
            this.btnAngabenZuruecksetzen.Name = "btnAngabenZuruecksetzen";
            this.btnAngabenZuruecksetzen.Size = new System.Drawing.Size(171, 24);
            this.btnAngabenZuruecksetzen.TabIndex = 49;
            this.btnAngabenZuruecksetzen.Tag = "buttonDefault";
            this.btnAngabenZuruecksetzen.Text = "Angaben zurücksetzen";
            this.btnAngabenZuruecksetzen.Click += new System.EventHandler(this.btnAngabenZuruecksetzen_Click);
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(189, 379);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(622, 62);
            this.lblHinweis.TabIndex = 49;
            this.lblHinweis.Tag = "labelWarningBold";
            this.lblHinweis.Text = "Bitte beantworten Sie alle Risikofragen, damit Sie mit der Beratung fortfahren können. Eine Empfehlung zum Absicherungsbedarf ist nur nach Beantwortung aller Fragen möglich.";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flpRisikofragen.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // Risikofragen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.btnAngabenZuruecksetzen);
            this.Controls.Add(this.groupBox1);
            this.Name = "Risikofragen";
            this.Size = new System.Drawing.Size(821, 623);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.flpRisikofragen.ClientArea.ResumeLayout(false);
            this.flpRisikofragen.ResumeLayout(false);
            this.pnlAnschluss.ClientArea.ResumeLayout(false);
            this.pnlAnschluss.ClientArea.PerformLayout();
            this.pnlAnschluss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbEducation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingEducation)).EndInit();
            this.pnlBeruf.ClientArea.ResumeLayout(false);
            this.pnlBeruf.ClientArea.PerformLayout();
            this.pnlBeruf.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeruf)).EndInit();
            this.pnlBuero.ClientArea.ResumeLayout(false);
            this.pnlBuero.ClientArea.PerformLayout();
            this.pnlBuero.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbDeskworkAllocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingDeskworkAllocation)).EndInit();
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ClientArea.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.pnlMotorCyclist.ClientArea.ResumeLayout(false);
            this.pnlMotorCyclist.ClientArea.PerformLayout();
            this.pnlMotorCyclist.ResumeLayout(false);
            this.pnlRaucher.ClientArea.ResumeLayout(false);
            this.pnlRaucher.ClientArea.PerformLayout();
            this.pnlRaucher.ResumeLayout(false);
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neKoerpergroesse)).EndInit();
            this.panel6.ClientArea.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGewicht)).EndInit();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ClientArea.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.pnlImmobilieAbbezahlt.ClientArea.ResumeLayout(false);
            this.pnlImmobilieAbbezahlt.ClientArea.PerformLayout();
            this.pnlImmobilieAbbezahlt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
