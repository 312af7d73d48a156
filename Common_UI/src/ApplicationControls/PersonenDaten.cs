/*
 * A WinForms user control that shows and edits the personal data held in the Kunde customer
 * object: the insured person (the "VI" controls), the spouse or partner (the "PA" controls),
 * children and federal state. The constructor builds the controls and fills the binding lists for
 * the combo boxes. DataUpdated then copies Kunde into the controls, while the control event
 * handlers write user edits back into Kunde and often reset dependent data or the default tax
 * class. Birth dates pass through validateGeburtsdatum, which clamps them to the configured age
 * range around the calculation date. The updating and firstStart flags keep handlers from acting
 * on values that the control sets itself while it is being filled.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_Base.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base.Config;
using Common_Base.Application;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation;
using Common_UI.ApplicationImplementation.Base;

using Common_UI.Kinder;

using Common_UI.Util;

namespace Common_UI.ApplicationControls
{
    public class PersonenDaten : UIBasis
    {
	    /// <summary>
	    /// Marker value compared against a control's Tag in customInitialization; a matching
	    /// control gets the mandatory background colour.
	    /// </summary>
	    private const string INPUT_MANDATORY_STRING = "inputMandatory";
	    /// <summary>
	    /// Set only through setUpdating; DataUpdated raises it for the whole fill and returns at
	    /// once while it is true.
	    /// </summary>
	    private bool updating;

        /// <summary>
        /// Minimum age in years for the insured person; the default 0 makes the lower birth date
        /// limit the calculation date itself.
        /// </summary>
        private int alterMinVI;


        private int alterMinPA;

	    /// <summary>
	    /// Read by the Anrede and Berufsgruppe selection handlers. The Pflichtversorgung handlers
	    /// do not read it, so they also run while values are set programmatically.
	    /// </summary>
	    private bool firstStart = true;
	    /// <summary>
	    /// Maximum age in years passed to validateGeburtsdatum; with 79, a person older than 79 on
	    /// the calculation date has the birth date moved forward to the limit.
	    /// </summary>
	    private int alterMaxVI = 79;
	    private int alterMaxPA = 79;
	    /// <summary>
	    /// When true, validateGeburtsdatum still corrects the date but does not call
	    /// geburtstagValidationAction, so no message box appears.
	    /// </summary>
	    private bool supressGebDatValidationMessage;

        /// <summary>
        /// Only the protected setter changes this flag, so only subclasses can turn off the
        /// write-back of the corrected insured person's date.
        /// </summary>
        private bool useValidatedGeburtsdatumVI = true;

        public PersonenDaten()
        {
	        // InitializeComponent must run first, because every later step uses the controls and
	        // binding sources it creates.
	        InitializeComponent();
	        kinderUebersicht1.setNameMandatory(false);
	        customInitialization();
	        setVisualStyle();
	        registerKeyEventHandler(this);
	        // This is the title limit when no application context exists. With a context, the
	        // limits below replace it, and txTitel_PA only gets a limit in that case.
	        txTitel_VI.MaxLength = 10;
	        if (AppContextProvider.getApplicationContext() != null)
	        {
		        // A single context object supplies the configured maximum text lengths, looked up
		        // by field key; VI and PA share the same limits.
		        Common_Core.ApplicationContext.IAppContextData appContextData = (Common_Core.ApplicationContext.IAppContextData)AppContextProvider.getApplicationContext();
		        VornameVi.MaxLength = appContextData.getMaxLengthForString("Vorname");
		        VornamePA.MaxLength = appContextData.getMaxLengthForString("Vorname");
		        NameVi.MaxLength = appContextData.getMaxLengthForString("Name");
		        NamePA.MaxLength = appContextData.getMaxLengthForString("Name");
		        txTitel_VI.MaxLength = appContextData.getMaxLengthForString("Titel");
		        txTitel_PA.MaxLength = appContextData.getMaxLengthForString("Titel");
	        }
        }

	    protected virtual void customInitialization()
	    {
            // Without an application context (for example in the designer) no lists or settings
            // are loaded.
            if (AppContextProvider.getApplicationContext() is null)
            {
				return;
            }

			// The address button and the married-before-2002 controls are shown or hidden from the
			// application settings. The check box and its info button always share the same
			// visibility.
			btnAdressdaten.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Home Edit16.png");
			btnAdressdaten.Visible = ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung();
			cbgeheiratetVor01012002.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowGeheiratetVor01012002();
			infoGeheiratetVor2002.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowGeheiratetVor01012002();


			// Both salutation binding sources get the same pair objects, in the order the provider
			// returns them.
			foreach (KeyValuePairJN<Enum, string> eachEnumWithText in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Anrede)))
			{
				bindingAnredeVI.Add(eachEnumWithText);
				bindingAnredePA.Add(eachEnumWithText);
			}

			// Job groups and federal states are sorted by their display text; a duplicate text
			// would make the SortedList throw.
			SortedList<string, KeyValuePairJN<Enum, string>> sortedBindingBerufsgruppe = new SortedList<string, KeyValuePairJN<Enum, string>>();
			foreach (KeyValuePairJN<Enum, string> eachEnumWithText in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Berufsgruppe)))
			{
				sortedBindingBerufsgruppe.Add(eachEnumWithText.Value, eachEnumWithText);
			}
			// Iterating the SortedList yields its entries in key order, so the combo boxes list
			// job groups sorted by display text with the string comparer's default ordering.
			foreach (KeyValuePair<string, KeyValuePairJN<Enum, string>> kvpair in sortedBindingBerufsgruppe)
			{
				bindingBerufsgruppeVI.Add(kvpair.Value);
				bindingBerufsgruppePA.Add(kvpair.Value);
			}

			SortedList<string, KeyValuePairJN<Enum, string>> sortedBindingBundesland = new SortedList<string, KeyValuePairJN<Enum, string>>();
			foreach (KeyValuePairJN<Enum, string> eachEnumWithText in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Bundesland)))
			{
				sortedBindingBundesland.Add(eachEnumWithText.Value, eachEnumWithText);
			}
			foreach (KeyValuePair<string, KeyValuePairJN<Enum, string>> kvpair in sortedBindingBundesland)
			{
				bindingBundesland.Add(kvpair.Value);
			}


			// The pension lists must be filled before the data is loaded, otherwise the stored
			// pension value has no matching entry.
			selektierePflichtversorgungNachBeruf(Kunde.getInteressent().getBerufsgruppe(), VIPA.VERSICHERTE_PERSON);

			// The partner's pension list is filled here only for a married customer. Otherwise it
			// is filled later, when Verheiratet_CheckedChanged calls
			// setDefaultPflichtversorgungNachBeruf.
			if (Kunde.isVerheiratet())
			{
				selektierePflichtversorgungNachBeruf(Kunde.getEhegatte().getBerufsgruppe(), VIPA.EHEGATTE);
			}


			// Fields whose Tag marks them as mandatory get the configured background colour.
			if (AppContextProvider.getApplicationContext() != null)
			{
				//--> Wenn das Control ein Mandatory-Feld ist, wird die Hintergrundfarbe gesetzt
				if ((NameVi.Tag != null) && (NameVi.Tag.Equals(INPUT_MANDATORY_STRING)))
				{
					NameVi.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
				if ((VornameVi.Tag != null) && (VornameVi.Tag.Equals(INPUT_MANDATORY_STRING)))
				{
					VornameVi.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
				if ((GeburtsdatumVI.Tag != null) && (GeburtsdatumVI.Tag.Equals(INPUT_MANDATORY_STRING)))
				{
					GeburtsdatumVI.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
				//--> Ab hier für die Ehepartnerdaten
				if ((NamePA.Tag != null) && (NamePA.Tag.Equals(INPUT_MANDATORY_STRING)))
				{
					NamePA.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
				if ((VornamePA.Tag != null) && (VornamePA.Tag.Equals(INPUT_MANDATORY_STRING)))
				{
					VornamePA.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
				if ((GeburtsdatumPA.Tag != null) && (GeburtsdatumPA.Tag.Equals(INPUT_MANDATORY_STRING)))
				{
					GeburtsdatumPA.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
			}
        }

	    /// <summary>
	    /// Lets a host screen show or hide the address button after construction, overriding the
	    /// visibility taken from the settings.
	    /// </summary>
	    public bool ZeigeAdressdatenButtonAn
	    {
		    get => btnAdressdaten.Visible;
		    set => btnAdressdaten.Visible = value;
	    }

        /// <summary>
        /// Re-entrancy guard: the fill methods set control values whose change handlers may call
        /// back into this method.
        /// </summary>
        public override void DataUpdated()

        {
            if (isUpdating())
            {
                return;
            }

            setUpdating(true);


            // The insured person's fields are filled first. fillPartnerDaten can then copy the
            // insured person's surname into an empty partner surname field.
            fillKundenDaten();


            if (Kunde.isVerheiratet())
            {
                fillPartnerDaten();
            }

            else
            {
                // Only the group is hidden; the partner data in Kunde stays unchanged and
                // reappears when the customer is married again.
                grpPartner.Visible = false;
            }


            if (Kunde.isHatKinder())
            {
                grpKinder.Visible = true;


                // The children overview is refreshed only when it is shown; a hidden group keeps
                // whatever data it showed last.
                kinderUebersicht1.setData(Kunde);
            }

            else
            {
                grpKinder.Visible = false;
            }


            checkValidation();

            // firstStart stays true until the first complete fill, so the selection handlers that
            // check it ignore values set during initial population.
            setFirstStart(false);
            setUpdating(false);
        }


        protected virtual void fillKundenDaten()
        {
            // Setting Value or Checked on these controls can raise their change handlers. Those
            // handlers either return because of firstStart, do nothing because Kunde already holds
            // the same value, or write the same value back.
            AnredeVI.Value = Kunde.getInteressent().getAnrede();

            VornameVi.Text = Kunde.getInteressent().getVorname();



            NameVi.Text = Kunde.getInteressent().getName();

            txTitel_VI.Text = Kunde.getInteressent().getTitel();


            // The birth date is only shown early when both names exist; it is set unconditionally
            // at the end of the method anyway.
            if ((Kunde.getInteressent().getVorname().Length > 0) && (Kunde.getInteressent().getName().Length > 0))
            {
                GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();
            }


            BerufsgruppeVI.Value = Kunde.getInteressent().getBerufsgruppe();

            // The value only shows if the pension list built by
            // selektierePflichtversorgungNachBeruf for the current job group contains a matching
            // Key.
            PflichtversorgungVI.Value = Kunde.getInteressent().getPflichtversorgung();

            KirchensteuerpflichtigVI.Checked = Kunde.getInteressent().isKirchensteuerpflichtig();
            // If this changes the check box, Verheiratet_CheckedChanged runs and calls DataUpdated
            // again. The updating guard makes that nested call return at once.
            Verheiratet.Checked = Kunde.isVerheiratet();


            // After this assignment the check box matches isHatKinder, so
            // OnKindvorhandenCheckedChanged takes neither branch and its DataUpdated call returns
            // at the guard.
            cbKindervorhanden.Checked = Kunde.isHatKinder();


            cbBundesland.Value = Kunde.getBundesland();

            GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();
        }



        protected virtual void fillPartnerDaten()

        {
            // The group must be made visible here, because DataUpdated only hides it in the
            // unmarried branch.
            grpPartner.Visible = true;


            AnredePA.Value = Kunde.getEhegatte().getAnrede();

            VornamePA.Text = Kunde.getEhegatte().getVorname();
            txTitel_PA.Text = Kunde.getEhegatte().getTitel();


            // An empty partner surname shows the insured person's surname in the field without
            // storing it in the partner record.
            if (Kunde.getEhegatte().getName().Length == 0)
            {

                NamePA.Text = Kunde.getInteressent().getName();
            }


            else

            {
                NamePA.Text = Kunde.getEhegatte().getName();
            }


            // Reads the partner record's own surname, not the displayed one. A partner whose
            // surname field only shows the insured person's name therefore gets no early birth
            // date.
            if ((Kunde.getEhegatte().getVorname().Length > 0) && (Kunde.getEhegatte().getName().Length > 0))
            {
                GeburtsdatumPA.Value = Kunde.getEhegatte().getGeburtsdatum().getDateTime();
            }


            BerufsgruppePA.Value = Kunde.getEhegatte().getBerufsgruppe();

            PflichtversorgungPA.Value = Kunde.getEhegatte().getPflichtversorgung();

            KirchensteuerpflichtigPA.Checked = Kunde.getEhegatte().isKirchensteuerpflichtig();

            // The married-before-2002 flag belongs to Kunde and is only shown when a partner
            // exists.
            cbgeheiratetVor01012002.Checked = Kunde.isGeheiratetVor01012002();


            GeburtsdatumPA.Value = Kunde.getEhegatte().getGeburtsdatum().getDateTime();
        }


        /// <summary>
        /// The null check must come before the cast, because Value is null while the list is empty
        /// or nothing is selected.
        /// </summary>
        private void AnredeVI_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (Kunde == null || AnredeVI.Value == null)
            {
                return;
            }


            // Ignored until the first fill finished, so loading the list does not overwrite the
            // stored salutation.
            if (isFirstStart())
            {
                return;
            }


            Anrede toSet = (Anrede)AnredeVI.Value;

            // The combo's Value is the enum Key of the selected pair, given by ValueMember "Key",
            // so the cast to Anrede is direct.
            Kunde.getInteressent().setAnreden(toSet);
        }



        private void KirchensteuerpflichtigVI_CheckedChanged(object sender, System.EventArgs e)
        {
            // This has no null check on Kunde. It also runs when DataUpdated sets Checked, which
            // writes back the value just read from Kunde.
            Kunde.getInteressent().setKirchensteuerpflichtig(KirchensteuerpflichtigVI.Checked);
        }


        /// <summary>
        /// The marital status is read before it is changed, so the tax class defaults are only
        /// reset on a real change.
        /// </summary>
        protected virtual void Verheiratet_CheckedChanged(object sender, System.EventArgs e)
        {
            bool warVorherVerheiratet = Kunde.isVerheiratet();
            Kunde.setVerheiratet(Verheiratet.Checked);

            // Marrying loads the partner's pension choices and selects the default for the
            // partner's job group.
            if (Verheiratet.Checked)
            {
                setDefaultPflichtversorgungNachBeruf(Kunde.getEhegatte().getBerufsgruppe(), PflichtversorgungPA, VIPA.EHEGATTE);
            }


            if (Kunde.isVerheiratet() != warVorherVerheiratet)
            {
                Kunde.setDefaultLohnsteuerklasse();
            }


            // A new partner without a surname takes over the insured person's surname in the
            // record.
            if (Verheiratet.Checked && Kunde.getEhegatte().getName().Trim().Length == 0)
            {
                Kunde.getEhegatte().setName(Kunde.getInteressent().getName());
            }

            // The refresh shows or hides the partner group and reloads the partner fields,
            // including a surname that was just copied over.
            DataUpdated();
        }


        /// <summary>
        /// The handler only delegates, so subclasses can override OnKindvorhandenCheckedChanged
        /// without rewiring the event.
        /// </summary>
        protected virtual void cbKindervorhanden_CheckedChanged(object sender, System.EventArgs e)
        {
            OnKindvorhandenCheckedChanged(sender, e);
        }

        protected virtual void OnKindvorhandenCheckedChanged(object sender, System.EventArgs e)
        {
            // Switching children on opens the input dialog; only on OK is the change announced and
            // the tax class reset. Switching off removes every child.
            if (!Kunde.isHatKinder() && cbKindervorhanden.Checked)
            {
                // The dialog opens modally for the Kunde being edited, in BEARBEITEN mode.
                EingabeNeuesKind eingabeNeuesKind = new EingabeNeuesKind(Kunde, UIDialogMode.BEARBEITEN, false);

                DialogResult result = eingabeNeuesKind.ShowDialog();

                //--> Bei OK mit der neuen Kindeingabe weitermachen
                if (result == DialogResult.OK)
                {
                    Kunde.doDataChangedEvent();

                    Kunde.setDefaultLohnsteuerklasse();
                }
            }

            else if (Kunde.isHatKinder() && !cbKindervorhanden.Checked)
            {
                Kunde.removeAllKinder();
                Kunde.doDataChangedEvent();

                Kunde.setDefaultLohnsteuerklasse();
            }

            // DataUpdated copies Kunde's state back into the check box. If the dialog is cancelled
            // and Kunde still has no children, the box is unchecked again, and the nested
            // CheckedChanged call stops at the updating guard.
            DataUpdated();
        }


        /// <summary>
        /// Validated fires when focus leaves the field after validation, so the model is written
        /// once per edit and not on every keystroke.
        /// </summary>
        private void VornameVi_Validated(object sender, System.EventArgs e)
        {
            if (Kunde != null)
            {
                string vName = VornameVi.Text;

                if (!Kunde.getInteressent().getVorname().Equals(vName))
                {
                    Kunde.getInteressent().setVorname(VornameVi.Text);
                }

                // Marked as changed on every validation, even when the first name is unchanged.
                baseController.SetDataChanged(true);
            }
        }


        private void NameVi_Validated(object sender, System.EventArgs e)
        {
            if (Kunde != null)
            {
                string name = NameVi.Text;

                // A changed surname refreshes the whole form, because the partner's surname may be
                // derived from it.
                if (!Kunde.getInteressent().getName().Equals(name))
                {
                    Kunde.getInteressent().setName(name);
                    DataUpdated();
                    // checkView and SetDataChanged run only when the surname actually changed,
                    // unlike the first-name handler above.
                    baseController.checkView();
                    baseController.SetDataChanged(true);
                }
            }
        }


        private void VornamePA_Validated(object sender, System.EventArgs e)
        {
            if (Kunde != null)
            {
                string vName = VornamePA.Text;

                // The partner's first name is compared against the partner record, and the record
                // is only marked changed when the value differs.
                if (!Kunde.getEhegatte().getVorname().Equals(vName))
                {
                    Kunde.getEhegatte().setVorname(VornamePA.Text);
                    baseController.SetDataChanged(true);
                }
            }
        }


        private void NamePA_Validated(object sender, System.EventArgs e)
        {
            if (Kunde != null)
            {
                string name = NamePA.Text;

                // If the field only shows the insured person's surname, the partner record has an
                // empty name. Leaving the field then stores that displayed surname in the partner
                // record.
                if (!Kunde.getEhegatte().getName().Equals(name))
                {
                    Kunde.getEhegatte().setName(NamePA.Text);
                    baseController.SetDataChanged(true);
                }
            }
        }


        /// <summary>
        /// Order matters: the job group is stored first, dependent data is reset, then the pension
        /// list and default are rebuilt for the new group, and the tax class is recalculated last.
        /// </summary>
        protected virtual void BerufsgruppeVI_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // firstStart is checked before Kunde, so no work happens until the first DataUpdated
            // has finished, even with a valid value.
            if (isFirstStart())
            {
                return;
            }


            if (Kunde == null || BerufsgruppeVI.Value == null)
            {
                return;
            }


            Berufsgruppe toSet = (Berufsgruppe)BerufsgruppeVI.Value;

            Kunde.getInteressent().setBerufsgruppe(toSet);

            // The reset helper gets the new group after it has been stored on the person, so it
            // sees the person in its new state.
            Common_Core.Util.BerufsgruppenHelper.resetNachBerufsgruppenwechsel(Kunde, VIPA.VERSICHERTE_PERSON, toSet);

            setDefaultPflichtversorgungNachBeruf(toSet, PflichtversorgungVI, VIPA.VERSICHERTE_PERSON);


            Kunde.setDefaultLohnsteuerklasse();
        }


        /// <summary>
        /// Mirrors BerufsgruppeVI_SelectedIndexChanged for the partner and keeps the same order of
        /// steps.
        /// </summary>
        protected virtual void BerufsgruppePA_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (isFirstStart())
            {
                return;
            }


            // Also skipped when there is no partner record.
            if (Kunde == null || BerufsgruppePA.Value == null || Kunde.getEhegatte() == null)
            {
                return;
            }


            Berufsgruppe toSet = (Berufsgruppe)BerufsgruppePA.Value;

            Kunde.getEhegatte().setBerufsgruppe(toSet);

            Common_Core.Util.BerufsgruppenHelper.resetNachBerufsgruppenwechsel(Kunde, VIPA.EHEGATTE, toSet);

            setDefaultPflichtversorgungNachBeruf(toSet, PflichtversorgungPA, VIPA.EHEGATTE);


            Kunde.setDefaultLohnsteuerklasse();
        }


        private void PflichtversorgungPA_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // The combo's ValueChanged event is routed through a virtual method so subclasses can
            // change what a pension change does.
            SetPflichtversorgungPA();
        }

        protected virtual void SetPflichtversorgungPA()
        {
	        if (Kunde == null || PflichtversorgungPA.Value == null)
	        {
		        return;
	        }

	        // Every non-null pension value reaches the reset helper, including one set
	        // programmatically during DataUpdated or setDefaultPflichtversorgungNachBeruf.
	        Common_Core.Util.PflichtversorgungHelper.resetNachPflichtversorgungswechsel(Kunde, VIPA.EHEGATTE, (Pflichtversorgung)PflichtversorgungPA.Value);
        }


        /// <summary>
        /// A changed birth date resets and dirties the person's base data before the new date is
        /// stored, so values derived from the old date are recalculated.
        /// </summary>
        protected virtual void GeburtsdatumVI_Validated(object sender, System.EventArgs e)
        {
            // The control's text is validated, not its Value, so a date still being typed is
            // parsed through DateTimeJN.tryParse.
            DateTimeJN gebDat = validateGeburtsdatum(GeburtsdatumVI.Text, getAlterMinVI(), getAlterMaxVI());

            // compareDate returns 0 for the same date, so base data is only reset when the
            // validated date differs from the stored one.
            if (gebDat.compareDate(Kunde.getInteressent().getGeburtsdatum()) != 0)
            {
                Kunde.getInteressent().getGrunddaten().init();
                Kunde.getInteressent().getGrunddaten().setDirty(true);
            }

            // Subclasses can switch this off to keep the entered date in the control and skip
            // writing it to the customer.
            if (useValidatedGeburtsdatumVI)
            {
                Kunde.getInteressent().setGeburtsdatum(gebDat);
                // Writing the stored date back into the control makes a corrected date visible at
                // once; for example, a date older than the maximum age is replaced by the limit
                // date.
                GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();
            }

            // Repaints the control so the changed date and any colours that depend on it are shown
            // immediately.
            Refresh();
        }


        /// <summary>
        /// Same flow as the insured person, but the validated date is always written back.
        /// </summary>
        protected virtual void GeburtsdatumPA_Validated(object sender, System.EventArgs e)
        {
	        string eingabe = GeburtsdatumPA.Text;

	        DateTimeJN gebDat = validateGeburtsdatum(eingabe, getAlterMinPA(), getAlterMaxPA());

	        // The partner comparison uses the partner's own minimum and maximum ages, set through
	        // setAlterMinPA and setAlterMaxPA.
	        if (gebDat.compareDate(Kunde.getEhegatte().getGeburtsdatum()) != 0)
	        {
		        Kunde.getEhegatte().getGrunddaten().init();
		        Kunde.getEhegatte().getGrunddaten().setDirty(true);
	        }

	        Kunde.getEhegatte().setGeburtsdatum(gebDat);
	        GeburtsdatumPA.Value = Kunde.getEhegatte().getGeburtsdatum().getDateTime();
        }

	    /// <summary>
	    /// Overload using the insured person's limits; the partner's limits are never applied here.
	    /// </summary>
	    protected DateTimeJN validateGeburtsdatum(string strGeburtsdatum)
        {
            // Callers that pass only a string always get the insured person's age range.
            return validateGeburtsdatum(strGeburtsdatum, getAlterMinVI(), getAlterMaxVI());
        }


        /**
         * validiert das eingegebene Geburtsdatum: prüft, ob das Alter innerhalb der konfigurierten Mindest-, Höchstgrenzen liegt und korrigiert das Datum ggf. 
         * liefert das (ggf. veränderte) Datum zurück 
         * @param strGeburtsdatum
         * @return
         */
        protected DateTimeJN validateGeburtsdatum(string strGeburtsdatum, int minAlter, int maxAlter)
        {
	        DateTimeJN geburtsdatum;

	        try
	        {
		        // Any exception from parsing is caught below, so this method never fails on bad
		        // input.
		        geburtsdatum = DateTimeJN.tryParse(strGeburtsdatum);
	        }
	        catch (Exception e)
	        {
		        AppContextProvider.getApplicationContext().getLogger().debug("Personendaten validateGeburtsdatum: " + e.Message);
		        // With unparseable input the calculation date is used. With a minimum age of 0 it
		        // equals the lower limit, compareDate returns 0, and the calculation date comes
		        // back without a message.
		        geburtsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
	        }

	        // Holds the day used to build the upper limit; it differs from the birth day only for
	        // 29 February.
	        int gebDatDadurch = geburtsdatum.getDay();

	        // A 29 February birth date is clamped to the 28th for building the limit, because the
	        // calculation year may not be a leap year and the date would otherwise be invalid.
	        if ((geburtsdatum.getMonth() == 2) && (geburtsdatum.getDay() == 29))
	        {
		        //--> Datum 29.02. festgelegt, wenn im gewählten Jahr einer Berechnungen 
		        //    der 29.02. nicht vorhanden ist, da zum Berechnungszeitpunkt kein Schaltjahr
		        gebDatDadurch = 28;
	        }

	        // Upper age limit: same month and day as the birth date, in the calculation year, then
	        // moved back maxAlter years. Example: calculation date in 2024, birth 15.03.1930,
	        // maxAlter 79 gives 15.03.1945; the entered date lies before it and is replaced.
	        DateTimeJN gebDatMax = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), geburtsdatum.getMonth(), gebDatDadurch);

	        // Example with maxAlter 79 and a calculation year Y: the limit is the birth day and
	        // month in year Y minus 79. A birth in year Y minus 85 lies before it and is clamped.
	        gebDatMax = gebDatMax.addYears(maxAlter * -1);

	        // Dates earlier than the limit are older than maxAlter; the limit date itself is
	        // returned instead, so the stored person is never older than maxAlter on the
	        // calculation date.
	        if (geburtsdatum.compareDate(gebDatMax) == -1)
	        {
		        //--> Das Geburtsdatum liegt über der zugelässigen 
		        //    Altersgrenze und wurde daher automatisch korrigiert.
		        if (!isSupressGebDatValidationMessage())
		        {
			        // The message names the year before the limit year, so "birth year greater
			        // than X" reads as the first allowed year, X plus one.
			        geburtstagValidationAction(true, gebDatMax.getYear()-1);
		        }

		        // If the limit year is a leap year, the original 29 February is restored, so the
		        // correction keeps the entered day where it exists.
		        if (DateTimeJN.isLeapYear(gebDatMax.getYear()) && (geburtsdatum.getMonth() == 2) && (geburtsdatum.getDay() == 29))
		        {
			        gebDatMax = DateTimeJN.newValidatedDateTime(gebDatMax.getYear(), geburtsdatum.getMonth(), geburtsdatum.getDay());
		        }

		        // The corrected date keeps the entered month and day, and the upper check runs
		        // first, so a date is never clamped twice.
		        return gebDatMax;
	        }


	        // Lower age limit is the calculation date moved back minAlter years; with minAlter 0
	        // it is the calculation date itself, matching the "not after today" message.
	        DateTimeJN gebDatMin = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(minAlter * -1);

	        // Dates later than the limit are younger than minAlter and are replaced by the limit
	        // date.
	        if (geburtsdatum.compareDate(gebDatMin) == 1)
	        {
		        //--> Das Geburtsdatum liegt unter der zugelässigen 
		        //    Altersgrenze und wurde daher automatisch korrigiert.
		        if (!isSupressGebDatValidationMessage())
		        {
			        geburtstagValidationAction(false, gebDatMin.getYear());
		        }

		        // A new DateTimeJN is built from the limit's year, month and day, so the returned
		        // value is a separate object from gebDatMin.
		        return new DateTimeJN(gebDatMin.getYear(), gebDatMin.getMonth(), gebDatMin.getDay());
	        }

	        //--> Der DateTime Control liegt inmitten der Grenzen.
	        //    Hier besteht keine Notwendigkeit für eine bereinigung
	        //    des Datums.
	        return geburtsdatum;
        }

        /// <summary>
        /// Virtual so subclasses can replace the modal message boxes. The first flag picks the
        /// too-old message, which includes the year; the other message includes no year.
        /// </summary>
        protected virtual void geburtstagValidationAction(bool ueberMaximum, int vergleichsjahr)
        {
	        if (ueberMaximum)
	        {
		        new CustomMessageBox("Die weiteren Berechnungen können erst ab einem Geburtsjahr größer " + vergleichsjahr + " durchgeführt werden.", "Hinweis").ShowDialog();
	        }
	        else
	        {
		        new CustomMessageBox("Die weiteren Berechnungen können nur bis zu einem Geburtsdatum kleiner oder gleich dem aktuellen Datum durchgeführt werden.", "Hinweis").ShowDialog();
	        }
        }


        private void PflichtversorgungVI_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            SetPflichtversorgungVI();
        }


        /// <summary>
        /// Mirrors SetPflichtversorgungPA for the insured person and returns early on a missing
        /// customer or an empty selection.
        /// </summary>
        protected virtual void SetPflichtversorgungVI()
        {
	        if (Kunde == null || PflichtversorgungVI.Value == null)
	        {
		        return;
	        }

	        Common_Core.Util.PflichtversorgungHelper.resetNachPflichtversorgungswechsel(Kunde, VIPA.VERSICHERTE_PERSON, (Pflichtversorgung)PflichtversorgungVI.Value);
        }


        private void AnredePA_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Unlike AnredeVI_SelectedIndexChanged, this also returns when Kunde has no partner
            // record.
            if (Kunde == null || AnredePA.Value == null || Kunde.getEhegatte() == null)
            {
                return;
            }


            if (isFirstStart())
            {
                return;
            }


            Kunde.getEhegatte().setAnrede((Anrede)AnredePA.Value);
        }


        /// <summary>
        /// Rebuilds the pension list allowed for the job group; a null group is passed on to the
        /// helper as is. The list is cleared first so old entries never remain.
        /// </summary>
        protected void selektierePflichtversorgungNachBeruf(Berufsgruppe? beruf, VIPA vipa)
        {
            // The entries are built into a temporary list first, so the binding source is cleared
            // and refilled in one pass.
            IListJN<KeyValuePairJN<Enum, string>> tempList = new ListJN<KeyValuePairJN<Enum, string>>();

            Pflichtversorgung[] vers = Common_Core.Util.PflichtversorgungHelper.getPflichtversorgungenNachBerufsgruppe(beruf);

            foreach (Pflichtversorgung ver in vers)
            {
	            // Each entry pairs the enum value, used as Key by the combo, with its display
	            // text, used as Value.
	            tempList.add(new KeyValuePairJN<Enum, string>(ver, EnumTextPairProvider.getEnumTextPair(ver).getText()));
            }

            // Any VIPA value other than VERSICHERTE_PERSON fills the partner's list.
            if (vipa == VIPA.VERSICHERTE_PERSON)
            {
                bindingPflichtversorgungVI.Clear();

                foreach (KeyValuePairJN<Enum, string> verS in tempList)
                {
                    bindingPflichtversorgungVI.Add(verS);
                }
            }

            else
            {
                bindingPflichtversorgungPA.Clear();

                foreach (KeyValuePairJN<Enum, string> verS in tempList)
                {
                    bindingPflichtversorgungPA.Add(verS);
                }
            }
        }


        /// <summary>
        /// Setting the combo value and then calling the set method applies the default even if the
        /// value-changed event does not fire.
        /// </summary>
        protected void setDefaultPflichtversorgungNachBeruf(Berufsgruppe? beruf, UltraComboEditor cb, VIPA vipa)
        {
            // The list must be rebuilt before Value is set, otherwise the default for the new
            // group would have no matching entry to select.
            selektierePflichtversorgungNachBeruf(beruf, vipa);

            cb.Value = Common_Core.Util.PflichtversorgungHelper.getDefaultPflichtversorgungNachBerufsgruppe(beruf);

            if (vipa == VIPA.VERSICHERTE_PERSON)
            {
                SetPflichtversorgungVI();
            }

            else
            {
                SetPflichtversorgungPA();
            }
        }

        /// <summary>
        /// Public so a host screen can also suppress DataUpdated around its own bulk changes.
        /// </summary>
        public void setUpdating(bool value)
        {
	        this.updating = value;
        }

        public bool isUpdating()
        {
	        return updating;
        }

        /// <summary>
        /// Setting this back to true makes the salutation and job group handlers ignore selections
        /// again until the next DataUpdated.
        /// </summary>
        public void setFirstStart(bool value)
        {
	        this.firstStart = value;
        }

        public bool isFirstStart()
        {
	        return firstStart;
        }

        /// <summary>
        /// The age limits are in whole years, are read on each birth date validation, and take
        /// effect on the next focus loss of the date field.
        /// </summary>
        public void setAlterMaxVI(int value)
        {
	        this.alterMaxVI = value;
        }

        public int getAlterMaxVI()
        {
	        return alterMaxVI;
        }

        public void setAlterMinPA(int value)
        {
	        this.alterMinPA = value;
        }

        public int getAlterMinPA()
        {
	        return alterMinPA;
        }

        public void setAlterMaxPA(int value)
        {
	        this.alterMaxPA = value;
        }

        public int getAlterMaxPA()
        {
	        return alterMaxPA;
        }

        public void setSupressGebDatValidationMessage(bool value)
        {
	        this.supressGebDatValidationMessage = value;
        }

        public bool isSupressGebDatValidationMessage()
        {
	        return supressGebDatValidationMessage;
        }

        public void setAlterMinVI(int value)
        {
	        this.alterMinVI = value;
        }

        public int getAlterMinVI()
        {
	        return alterMinVI;
        }

        /// <summary>
        /// Subclasses call this to keep the entered date in the control instead of the corrected
        /// one; the partner's date is always written back.
        /// </summary>
        protected void setUseValidatedGeburtsdatumVI(bool value)
        {
	        this.useValidatedGeburtsdatumVI = value;
        }

        /// <summary>
        /// Valid only when the customer exists and both persons pass checkDaten; when configured,
        /// an empty birth date field makes the person invalid. An unmarried customer counts as
        /// having a valid partner.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
	        // All three results start false, so a missing Kunde yields an invalid result without
	        // any further checks.
	        bool isValidKunde = false;
	        bool isValidPartner = false;

	        bool isValid = false;

	        if (Kunde != null)
	        {
		        isValidKunde = checkDaten(Kunde.getInteressent());

		        // The empty-text check uses the control and not the model, so a cleared field
		        // counts as invalid even while Kunde still holds an older date.
		        if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKundenanzeigeMitGeburtsdatum() && (GeburtsdatumVI.Text.Equals(string.Empty)))
		        {
			        isValidKunde = false;
		        }

		        if (Kunde.isVerheiratet())
		        {
			        isValidPartner = checkDaten(Kunde.getEhegatte());

			        if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKundenanzeigeMitGeburtsdatum() && (GeburtsdatumPA.Text.Equals(string.Empty)))
			        {
				        isValidPartner = false;
			        }
		        }
		        else
		        {
			        // Example: unmarried, checkDaten true and date field filled: isValidKunde and
			        // isValidPartner are both true, so the result is valid.
			        isValidPartner = true;
		        }
	        }

	        if (isValidKunde)
	        {
		        if (isValidPartner)
		        {
			        isValid = true;
		        }
	        }


	        // Only the validity flag is set on the result; nothing else is returned to the caller.
	        ValidationErgebnis result = new ValidationErgebnis();
	        result.setIsValid(isValid);

	        return result;
        }


        /// <summary>
        /// The base check only rejects a missing person; subclasses add field rules.
        /// </summary>
        protected virtual bool checkDaten(IPerson p)
        {
	        if (p == null)
	        {
		        return false;
	        }

	        return true;
        }


        private void cbBundesland_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // The null check must come before the cast to Bundesland, because the Value is unboxed
            // into the enum.
            if (Kunde == null || cbBundesland.Value == null)
            {
                return;
            }


            Bundesland toSet = (Bundesland)cbBundesland.Value;

            Kunde.setBundesland(toSet);
        }


        private void cbgeheiratetVor01012002_CheckedChanged(object sender, System.EventArgs e)
        {
            // This has no null check on Kunde. The designer starts the box as checked, and
            // fillPartnerDaten overwrites it with the stored flag.
            Kunde.setGeheiratetVor01012002(cbgeheiratetVor01012002.Checked);
        }


        private void KirchensteuerpflichtigPA_CheckedChanged(object sender, System.EventArgs e)
        {
            Kunde.getEhegatte().setKirchensteuerpflichtig(KirchensteuerpflichtigPA.Checked);
        }


        protected virtual void GeburtsdatumVI_TextChanged(object sender, System.EventArgs e)
        {
            // checkValidation runs on every text change in the date field, while the model itself
            // is only updated in the Validated handler.
            checkValidation();
        }



        protected virtual void GeburtsdatumPA_TextChanged(object sender, System.EventArgs e)
        {
            checkValidation();
        }


        private void btnAdressdaten_Click(object sender, System.EventArgs e)
        {
            // The dialog is shown modally with this control as owner, and nothing on this control
            // is refreshed afterwards.
            ErfassungAdressdatenKunde dialog = new ErfassungAdressdatenKunde();
            dialog.ShowDialog(this);
        }

	    protected void PersonenDaten_Load(object sender, EventArgs e)
	    {
		    // Puts the focus on the insured person's salutation when the control first loads.
		    ActiveControl = AnredeVI;
	    }

	    /// <summary>
	    /// The birth date handlers are removed before disposal so focus loss during teardown does
	    /// not validate and write the customer.
	    /// </summary>
	    protected override void Dispose(bool disposing)
	    {
		    // components holds the binding sources created in InitializeComponent, and disposing
		    // the container disposes them too.
		    if (disposing && components != null)
		    {
			    components.Dispose();
		    }

		    if (disposing)
		    {
			    // The handlers are removed before base.Dispose, which is where the child controls
			    // are disposed.
			    GeburtsdatumVI.Validated -= GeburtsdatumVI_Validated;
			    GeburtsdatumPA.Validated -= GeburtsdatumPA_Validated;
			    kinderUebersicht1.Dispose();
		    }

		    base.Dispose(disposing);
	    }


        /// <summary>
        /// The designer-created controls are protected so subclasses can change or read them, for
        /// example in overrides of the fill or validation methods.
        /// </summary>
        protected UltraLabel Label5;
        protected UltraComboEditor AnredeVI;
        protected UltraDateTimeEditor GeburtsdatumVI;
        protected UltraLabel lblGeburtsdatumVI;
        protected UltraTextEditor VornameVi;
        protected UltraLabel lblVorname;
        protected UltraTextEditor NameVi;
        protected UltraLabel lblNameVI;
        protected UltraComboEditor BerufsgruppeVI;
        protected UltraLabel lblBerufsgruppeVI;
        protected UltraComboEditor PflichtversorgungVI;
        protected UltraCheckEditor KirchensteuerpflichtigVI;
        protected UltraCheckEditor Verheiratet;
        protected UltraCheckEditor cbKindervorhanden;
        protected UltraComboEditor BerufsgruppePA;
        protected UltraLabel lblBerufsgruppePA;
        protected UltraComboEditor PflichtversorgungPA;
        protected UltraCheckEditor KirchensteuerpflichtigPA;
        protected UltraComboEditor AnredePA;
        protected UltraDateTimeEditor GeburtsdatumPA;
        protected UltraLabel lblGeburtsdatumPA;
        protected UltraLabel lblNamePA;
        protected UltraTextEditor NamePA;
        protected UltraLabel lblVornamePA;
        protected UltraTextEditor VornamePA;
        protected UltraLabel lblAnredePA;
        protected UltraCheckEditor cbgeheiratetVor01012002;
        protected UltraComboEditor cbBundesland;
        protected UltraLabel label3;
        protected UltraButton btnAdressdaten;

        protected UltraGroupBox grpPartner;
        protected KinderUebersicht kinderUebersicht1;
        protected UltraGroupBox grpKinder;

        protected UltraGroupBox GRPInteressent;
        private IContainer components;
		protected UltraLabel label6;
		protected UltraLabel label2;
		protected UltraTextEditor txTitel_VI;
		protected UltraTextEditor txTitel_PA;
		protected ButtonControls.InfoButton btnInfoKind;
		private ButtonControls.InfoButton infoGeheiratetVor2002;
		private ButtonControls.InfoButton infoBerufsgruppePA;
		private ButtonControls.InfoButton infoBerufsgruppeVI;
		private ButtonControls.InfoButton infoGesetzlVersorgungPA;
		private ButtonControls.InfoButton infoGesetzlVersorgungVI;
		/// <summary>
		/// Each binding source holds KeyValuePairJN pairs of enum and text. The combos display the
		/// Value text and report the Key enum as their Value.
		/// </summary>
		private BindingSource bindingBundesland;
		private BindingSource bindingPflichtversorgungVI;
		private BindingSource bindingAnredeVI;
		private BindingSource bindingBerufsgruppeVI;
		private BindingSource bindingPflichtversorgungPA;
		private BindingSource bindingAnredePA;
		private BindingSource bindingBerufsgruppePA;

		/// <summary>
		/// The insured person's and the partner's info buttons for the same topic pass the same
		/// arguments to openInfoBox.
		/// </summary>
		private void btnInfoKind_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoPersoenlichDatenKind", "Erfassung Kinder", "Info");
		}

		private void infoGeheiratetVor2002_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoPersoenlicheDatenHeirat", "Heirat vor 01.01.2002", "Info");
		}

		private void infoBerufsgruppeVI_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoPersoenlicheDatenBerufsgruppen", "Berufsgruppen", "Info");
		}

		private void infoBerufsgruppePA_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoPersoenlicheDatenBerufsgruppen", "Berufsgruppen", "Info");
		}

		private void infoGesetzlVersorgungVI_Click(object sender, EventArgs e)
		{
			openInfoBox("InfoPersoenlicheDatenGesetzlicheAltersversorgung", "Gesetzliche Altersversorgung", "Info");
		}

		private void infoGesetzlVersorgungPA_Click(object sender, EventArgs e)
		{
			openInfoBox("InfoPersoenlicheDatenGesetzlicheAltersversorgung", "Gesetzliche Altersversorgung", "Info");
		}

		private void txTitel_PA_Validated(object sender, System.EventArgs e)
		{
			if (Kunde != null)
			{
				string txt = txTitel_PA.Text;

				// There is no null check on getEhegatte or getTitel here, unlike
				// AnredePA_SelectedIndexChanged.
				if (!Kunde.getEhegatte().getTitel().Equals(txt))
				{
					Kunde.getEhegatte().setTitel(txt);
					baseController.SetDataChanged(true);
				}
			}
		}

		/// <summary>
		/// The title is stored and the data marked as changed only when the text differs from the
		/// stored title.
		/// </summary>
		private void txTitel_VI_Validated(object sender, System.EventArgs e)
		{
			if (Kunde != null)
			{
				string txt = txTitel_VI.Text;

				if (!Kunde.getInteressent().getTitel().Equals(txt))
				{
					Kunde.getInteressent().setTitel(txt);
					baseController.SetDataChanged(true);
				}
			}
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
        {
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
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
			Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
			this.grpPartner = new Infragistics.Win.Misc.UltraGroupBox();
			this.txTitel_PA = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.infoGesetzlVersorgungPA = new Common_UI.ButtonControls.InfoButton();
			this.infoGeheiratetVor2002 = new Common_UI.ButtonControls.InfoButton();
			this.infoBerufsgruppePA = new Common_UI.ButtonControls.InfoButton();
			this.GeburtsdatumPA = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
			this.PflichtversorgungPA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingPflichtversorgungPA = new System.Windows.Forms.BindingSource(this.components);
			this.lblBerufsgruppePA = new Infragistics.Win.Misc.UltraLabel();
			this.AnredePA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingAnredePA = new System.Windows.Forms.BindingSource(this.components);
			this.cbgeheiratetVor01012002 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.lblGeburtsdatumPA = new Infragistics.Win.Misc.UltraLabel();
			this.lblNamePA = new Infragistics.Win.Misc.UltraLabel();
			this.NamePA = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblVornamePA = new Infragistics.Win.Misc.UltraLabel();
			this.VornamePA = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblAnredePA = new Infragistics.Win.Misc.UltraLabel();
			this.BerufsgruppePA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingBerufsgruppePA = new System.Windows.Forms.BindingSource(this.components);
			this.KirchensteuerpflichtigPA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.bindingAnredeVI = new System.Windows.Forms.BindingSource(this.components);
			this.bindingBerufsgruppeVI = new System.Windows.Forms.BindingSource(this.components);
			this.GRPInteressent = new Infragistics.Win.Misc.UltraGroupBox();
			this.txTitel_VI = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.infoGesetzlVersorgungVI = new Common_UI.ButtonControls.InfoButton();
			this.infoBerufsgruppeVI = new Common_UI.ButtonControls.InfoButton();
			this.btnInfoKind = new Common_UI.ButtonControls.InfoButton();
			this.GeburtsdatumVI = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
			this.btnAdressdaten = new Infragistics.Win.Misc.UltraButton();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.cbBundesland = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingBundesland = new System.Windows.Forms.BindingSource(this.components);
			this.PflichtversorgungVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingPflichtversorgungVI = new System.Windows.Forms.BindingSource(this.components);
			this.NameVi = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.VornameVi = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblVorname = new Infragistics.Win.Misc.UltraLabel();
			this.Label5 = new Infragistics.Win.Misc.UltraLabel();
			this.cbKindervorhanden = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.KirchensteuerpflichtigVI = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.lblBerufsgruppeVI = new Infragistics.Win.Misc.UltraLabel();
			this.Verheiratet = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.AnredeVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.lblGeburtsdatumVI = new Infragistics.Win.Misc.UltraLabel();
			this.lblNameVI = new Infragistics.Win.Misc.UltraLabel();
			this.BerufsgruppeVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.label6 = new Infragistics.Win.Misc.UltraLabel();
			this.grpKinder = new Infragistics.Win.Misc.UltraGroupBox();
			this.kinderUebersicht1 = new Common_UI.Kinder.KinderUebersicht();
			((System.ComponentModel.ISupportInitialize)(this.grpPartner)).BeginInit();
			this.grpPartner.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.txTitel_PA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.PflichtversorgungPA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingPflichtversorgungPA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.AnredePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingAnredePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbgeheiratetVor01012002)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.NamePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.VornamePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.BerufsgruppePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBerufsgruppePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.KirchensteuerpflichtigPA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingAnredeVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBerufsgruppeVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.GRPInteressent)).BeginInit();
			this.GRPInteressent.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.txTitel_VI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbBundesland)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.PflichtversorgungVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingPflichtversorgungVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.NameVi)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.VornameVi)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbKindervorhanden)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.KirchensteuerpflichtigVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.Verheiratet)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.AnredeVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.BerufsgruppeVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpKinder)).BeginInit();
			this.grpKinder.SuspendLayout();
			this.SuspendLayout();
			// 
			// grpPartner
			// 
			this.grpPartner.Controls.Add(this.txTitel_PA);
			this.grpPartner.Controls.Add(this.infoGesetzlVersorgungPA);
			this.grpPartner.Controls.Add(this.infoGeheiratetVor2002);
			this.grpPartner.Controls.Add(this.infoBerufsgruppePA);
			this.grpPartner.Controls.Add(this.GeburtsdatumPA);
			this.grpPartner.Controls.Add(this.PflichtversorgungPA);
			this.grpPartner.Controls.Add(this.lblBerufsgruppePA);
			this.grpPartner.Controls.Add(this.AnredePA);
			this.grpPartner.Controls.Add(this.cbgeheiratetVor01012002);
			this.grpPartner.Controls.Add(this.lblGeburtsdatumPA);
			this.grpPartner.Controls.Add(this.lblNamePA);
			this.grpPartner.Controls.Add(this.NamePA);
			this.grpPartner.Controls.Add(this.lblVornamePA);
			this.grpPartner.Controls.Add(this.VornamePA);
			this.grpPartner.Controls.Add(this.lblAnredePA);
			this.grpPartner.Controls.Add(this.BerufsgruppePA);
			this.grpPartner.Controls.Add(this.KirchensteuerpflichtigPA);
			this.grpPartner.Controls.Add(this.label2);
			this.grpPartner.Location = new System.Drawing.Point(416, 14);
			this.grpPartner.Name = "grpPartner";
			this.grpPartner.Size = new System.Drawing.Size(385, 386);
			this.grpPartner.TabIndex = 1;
			this.grpPartner.Text = "Partner";
			// 
			// txTitel_PA
			// 
			this.txTitel_PA.Location = new System.Drawing.Point(266, 26);
			this.txTitel_PA.Name = "txTitel_PA";
			this.txTitel_PA.Size = new System.Drawing.Size(106, 21);
			this.txTitel_PA.TabIndex = 2;
			this.txTitel_PA.Validated += new System.EventHandler(this.txTitel_PA_Validated);
			// 
			// infoGesetzlVersorgungPA
			// 
			appearance2.BackColor = System.Drawing.Color.Red;
			appearance2.ForeColor = System.Drawing.Color.Red;
			this.infoGesetzlVersorgungPA.Appearance = appearance2;
			this.infoGesetzlVersorgungPA.BackColorInternal = System.Drawing.Color.Red;
			this.infoGesetzlVersorgungPA.ForeColor = System.Drawing.Color.Red;
			this.infoGesetzlVersorgungPA.Location = new System.Drawing.Point(158, 200);
			this.infoGesetzlVersorgungPA.Name = "infoGesetzlVersorgungPA";
			this.infoGesetzlVersorgungPA.Size = new System.Drawing.Size(22, 23);
			this.infoGesetzlVersorgungPA.TabIndex = 23;
			this.infoGesetzlVersorgungPA.TabStop = false;
			this.infoGesetzlVersorgungPA.Tag = "infoButton";
			this.infoGesetzlVersorgungPA.Click += new System.EventHandler(this.infoGesetzlVersorgungPA_Click);
			// 
			// infoGeheiratetVor2002
			// 
			appearance1.BackColor = System.Drawing.Color.Red;
			appearance1.ForeColor = System.Drawing.Color.Red;
			this.infoGeheiratetVor2002.Appearance = appearance1;
			this.infoGeheiratetVor2002.BackColorInternal = System.Drawing.Color.Red;
			this.infoGeheiratetVor2002.ForeColor = System.Drawing.Color.Red;
			this.infoGeheiratetVor2002.Location = new System.Drawing.Point(158, 272);
			this.infoGeheiratetVor2002.Name = "infoGeheiratetVor2002";
			this.infoGeheiratetVor2002.Size = new System.Drawing.Size(22, 23);
			this.infoGeheiratetVor2002.TabIndex = 22;
			this.infoGeheiratetVor2002.TabStop = false;
			this.infoGeheiratetVor2002.Tag = "infoButton";
			this.infoGeheiratetVor2002.Click += new System.EventHandler(this.infoGeheiratetVor2002_Click);
			// 
			// infoBerufsgruppePA
			// 
			appearance3.BackColor = System.Drawing.Color.Red;
			appearance3.ForeColor = System.Drawing.Color.Red;
			this.infoBerufsgruppePA.Appearance = appearance3;
			this.infoBerufsgruppePA.BackColorInternal = System.Drawing.Color.Red;
			this.infoBerufsgruppePA.ForeColor = System.Drawing.Color.Red;
			this.infoBerufsgruppePA.Location = new System.Drawing.Point(158, 165);
			this.infoBerufsgruppePA.Name = "infoBerufsgruppePA";
			this.infoBerufsgruppePA.Size = new System.Drawing.Size(22, 23);
			this.infoBerufsgruppePA.TabIndex = 21;
			this.infoBerufsgruppePA.TabStop = false;
			this.infoBerufsgruppePA.Tag = "infoButton";
			this.infoBerufsgruppePA.Click += new System.EventHandler(this.infoBerufsgruppePA_Click);
			// 
			// GeburtsdatumPA
			// 
			this.GeburtsdatumPA.Location = new System.Drawing.Point(188, 130);
			this.GeburtsdatumPA.Name = "GeburtsdatumPA";
			this.GeburtsdatumPA.Size = new System.Drawing.Size(96, 21);
			this.GeburtsdatumPA.TabIndex = 7;
			this.GeburtsdatumPA.TextChanged += new System.EventHandler(this.GeburtsdatumPA_TextChanged);
			this.GeburtsdatumPA.Validated += new System.EventHandler(this.GeburtsdatumPA_Validated);
			// 
			// PflichtversorgungPA
			// 
			appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.PflichtversorgungPA.Appearance = appearance9;
			this.PflichtversorgungPA.DataSource = this.bindingPflichtversorgungPA;
			this.PflichtversorgungPA.DisplayMember = "Value";
			this.PflichtversorgungPA.DropDownListWidth = 184;
			this.PflichtversorgungPA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.PflichtversorgungPA.Location = new System.Drawing.Point(188, 200);
			this.PflichtversorgungPA.Name = "PflichtversorgungPA";
			this.PflichtversorgungPA.Size = new System.Drawing.Size(184, 21);
			this.PflichtversorgungPA.TabIndex = 11;
			this.PflichtversorgungPA.ValueMember = "Key";
			this.PflichtversorgungPA.ValueChanged += new System.EventHandler(this.PflichtversorgungPA_SelectedIndexChanged);
			// 
			// bindingPflichtversorgungPA
			// 
			this.bindingPflichtversorgungPA.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// lblBerufsgruppePA
			// 
			this.lblBerufsgruppePA.Location = new System.Drawing.Point(10, 165);
			this.lblBerufsgruppePA.Name = "lblBerufsgruppePA";
			this.lblBerufsgruppePA.Size = new System.Drawing.Size(104, 23);
			this.lblBerufsgruppePA.TabIndex = 8;
			this.lblBerufsgruppePA.Text = "Berufsgruppe";
			// 
			// AnredePA
			// 
			this.AnredePA.DataSource = this.bindingAnredePA;
			this.AnredePA.DisplayMember = "Value";
			this.AnredePA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.AnredePA.Location = new System.Drawing.Point(188, 25);
			this.AnredePA.Name = "AnredePA";
			this.AnredePA.Size = new System.Drawing.Size(72, 21);
			this.AnredePA.TabIndex = 1;
			this.AnredePA.TabStop = false;
			this.AnredePA.ValueMember = "Key";
			this.AnredePA.ValueChanged += new System.EventHandler(this.AnredePA_SelectedIndexChanged);
			// 
			// bindingAnredePA
			// 
			this.bindingAnredePA.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// cbgeheiratetVor01012002
			// 
			this.cbgeheiratetVor01012002.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.cbgeheiratetVor01012002.Checked = true;
			this.cbgeheiratetVor01012002.CheckState = System.Windows.Forms.CheckState.Checked;
			this.cbgeheiratetVor01012002.Location = new System.Drawing.Point(10, 272);
			this.cbgeheiratetVor01012002.Name = "cbgeheiratetVor01012002";
			this.cbgeheiratetVor01012002.Size = new System.Drawing.Size(192, 24);
			this.cbgeheiratetVor01012002.TabIndex = 13;
			this.cbgeheiratetVor01012002.Text = "Geheiratet vor 01.01.2002";
			this.cbgeheiratetVor01012002.CheckedChanged += new System.EventHandler(this.cbgeheiratetVor01012002_CheckedChanged);
			// 
			// lblGeburtsdatumPA
			// 
			this.lblGeburtsdatumPA.Location = new System.Drawing.Point(10, 130);
			this.lblGeburtsdatumPA.Name = "lblGeburtsdatumPA";
			this.lblGeburtsdatumPA.Size = new System.Drawing.Size(104, 20);
			this.lblGeburtsdatumPA.TabIndex = 6;
			this.lblGeburtsdatumPA.Text = "Geburtsdatum";
			// 
			// lblNamePA
			// 
			this.lblNamePA.Location = new System.Drawing.Point(10, 95);
			this.lblNamePA.Name = "lblNamePA";
			this.lblNamePA.Size = new System.Drawing.Size(104, 20);
			this.lblNamePA.TabIndex = 4;
			this.lblNamePA.Text = "Name";
			// 
			// NamePA
			// 
			this.NamePA.Location = new System.Drawing.Point(188, 95);
			this.NamePA.Name = "NamePA";
			this.NamePA.Size = new System.Drawing.Size(184, 21);
			this.NamePA.TabIndex = 5;
			this.NamePA.Validated += new System.EventHandler(this.NamePA_Validated);
			// 
			// lblVornamePA
			// 
			this.lblVornamePA.Location = new System.Drawing.Point(10, 60);
			this.lblVornamePA.Name = "lblVornamePA";
			this.lblVornamePA.Size = new System.Drawing.Size(104, 20);
			this.lblVornamePA.TabIndex = 2;
			this.lblVornamePA.Text = "Vorname";
			// 
			// VornamePA
			// 
			this.VornamePA.Location = new System.Drawing.Point(188, 60);
			this.VornamePA.Name = "VornamePA";
			this.VornamePA.Size = new System.Drawing.Size(184, 21);
			this.VornamePA.TabIndex = 3;
			this.VornamePA.Validated += new System.EventHandler(this.VornamePA_Validated);
			// 
			// lblAnredePA
			// 
			this.lblAnredePA.Location = new System.Drawing.Point(10, 25);
			this.lblAnredePA.Name = "lblAnredePA";
			this.lblAnredePA.Size = new System.Drawing.Size(104, 20);
			this.lblAnredePA.TabIndex = 0;
			this.lblAnredePA.Text = "Anrede, Titel";
			// 
			// BerufsgruppePA
			// 
			appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.BerufsgruppePA.Appearance = appearance8;
			this.BerufsgruppePA.DataSource = this.bindingBerufsgruppePA;
			this.BerufsgruppePA.DisplayMember = "Value";
			this.BerufsgruppePA.DropDownListWidth = 260;
			this.BerufsgruppePA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.BerufsgruppePA.Location = new System.Drawing.Point(188, 165);
			this.BerufsgruppePA.MaxDropDownItems = 9;
			this.BerufsgruppePA.Name = "BerufsgruppePA";
			this.BerufsgruppePA.Size = new System.Drawing.Size(184, 21);
			this.BerufsgruppePA.TabIndex = 9;
			this.BerufsgruppePA.ValueMember = "Key";
			this.BerufsgruppePA.ValueChanged += new System.EventHandler(this.BerufsgruppePA_SelectedIndexChanged);
			// 
			// bindingBerufsgruppePA
			// 
			this.bindingBerufsgruppePA.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// KirchensteuerpflichtigPA
			// 
			appearance7.ImageHAlign = Infragistics.Win.HAlign.Center;
			appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle;
			this.KirchensteuerpflichtigPA.Appearance = appearance7;
			this.KirchensteuerpflichtigPA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.KirchensteuerpflichtigPA.Checked = true;
			this.KirchensteuerpflichtigPA.CheckState = System.Windows.Forms.CheckState.Checked;
			this.KirchensteuerpflichtigPA.Location = new System.Drawing.Point(10, 235);
			this.KirchensteuerpflichtigPA.Name = "KirchensteuerpflichtigPA";
			this.KirchensteuerpflichtigPA.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.KirchensteuerpflichtigPA.Size = new System.Drawing.Size(192, 24);
			this.KirchensteuerpflichtigPA.TabIndex = 12;
			this.KirchensteuerpflichtigPA.Text = "Kirchensteuerpflichtig";
			this.KirchensteuerpflichtigPA.CheckedChanged += new System.EventHandler(this.KirchensteuerpflichtigPA_CheckedChanged);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(10, 200);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(123, 23);
			this.label2.TabIndex = 10;
			this.label2.Text = "Gesetzl. Altersvers.";
			// 
			// bindingAnredeVI
			// 
			this.bindingAnredeVI.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// bindingBerufsgruppeVI
			// 
			this.bindingBerufsgruppeVI.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// GRPInteressent
			// 
			this.GRPInteressent.Controls.Add(this.txTitel_VI);
			this.GRPInteressent.Controls.Add(this.infoGesetzlVersorgungVI);
			this.GRPInteressent.Controls.Add(this.infoBerufsgruppeVI);
			this.GRPInteressent.Controls.Add(this.btnInfoKind);
			this.GRPInteressent.Controls.Add(this.GeburtsdatumVI);
			this.GRPInteressent.Controls.Add(this.btnAdressdaten);
			this.GRPInteressent.Controls.Add(this.label3);
			this.GRPInteressent.Controls.Add(this.cbBundesland);
			this.GRPInteressent.Controls.Add(this.PflichtversorgungVI);
			this.GRPInteressent.Controls.Add(this.NameVi);
			this.GRPInteressent.Controls.Add(this.VornameVi);
			this.GRPInteressent.Controls.Add(this.lblVorname);
			this.GRPInteressent.Controls.Add(this.Label5);
			this.GRPInteressent.Controls.Add(this.cbKindervorhanden);
			this.GRPInteressent.Controls.Add(this.KirchensteuerpflichtigVI);
			this.GRPInteressent.Controls.Add(this.lblBerufsgruppeVI);
			this.GRPInteressent.Controls.Add(this.Verheiratet);
			this.GRPInteressent.Controls.Add(this.AnredeVI);
			this.GRPInteressent.Controls.Add(this.lblGeburtsdatumVI);
			this.GRPInteressent.Controls.Add(this.lblNameVI);
			this.GRPInteressent.Controls.Add(this.BerufsgruppeVI);
			this.GRPInteressent.Controls.Add(this.label6);
			this.GRPInteressent.Location = new System.Drawing.Point(19, 14);
			this.GRPInteressent.Name = "GRPInteressent";
			this.GRPInteressent.Size = new System.Drawing.Size(385, 386);
			this.GRPInteressent.TabIndex = 0;
			this.GRPInteressent.Text = "Interessent";
			// 
			// txTitel_VI
			// 
			this.txTitel_VI.Location = new System.Drawing.Point(266, 25);
			this.txTitel_VI.Name = "txTitel_VI";
			this.txTitel_VI.Size = new System.Drawing.Size(106, 21);
			this.txTitel_VI.TabIndex = 2;
			this.txTitel_VI.Validated += new System.EventHandler(this.txTitel_VI_Validated);
			// 
			// infoGesetzlVersorgungVI
			// 
			appearance14.BackColor = System.Drawing.Color.Red;
			appearance14.ForeColor = System.Drawing.Color.Red;
			this.infoGesetzlVersorgungVI.Appearance = appearance14;
			this.infoGesetzlVersorgungVI.BackColorInternal = System.Drawing.Color.Red;
			this.infoGesetzlVersorgungVI.ForeColor = System.Drawing.Color.Red;
			this.infoGesetzlVersorgungVI.Location = new System.Drawing.Point(158, 200);
			this.infoGesetzlVersorgungVI.Name = "infoGesetzlVersorgungVI";
			this.infoGesetzlVersorgungVI.Size = new System.Drawing.Size(22, 23);
			this.infoGesetzlVersorgungVI.TabIndex = 21;
			this.infoGesetzlVersorgungVI.TabStop = false;
			this.infoGesetzlVersorgungVI.Tag = "infoButton";
			this.infoGesetzlVersorgungVI.Click += new System.EventHandler(this.infoGesetzlVersorgungVI_Click);
			// 
			// infoBerufsgruppeVI
			// 
			appearance15.BackColor = System.Drawing.Color.Red;
			appearance15.ForeColor = System.Drawing.Color.Red;
			this.infoBerufsgruppeVI.Appearance = appearance15;
			this.infoBerufsgruppeVI.BackColorInternal = System.Drawing.Color.Red;
			this.infoBerufsgruppeVI.ForeColor = System.Drawing.Color.Red;
			this.infoBerufsgruppeVI.Location = new System.Drawing.Point(158, 165);
			this.infoBerufsgruppeVI.Name = "infoBerufsgruppeVI";
			this.infoBerufsgruppeVI.Size = new System.Drawing.Size(22, 23);
			this.infoBerufsgruppeVI.TabIndex = 20;
			this.infoBerufsgruppeVI.TabStop = false;
			this.infoBerufsgruppeVI.Tag = "infoButton";
			this.infoBerufsgruppeVI.Click += new System.EventHandler(this.infoBerufsgruppeVI_Click);
			// 
			// btnInfoKind
			// 
			appearance16.BackColor = System.Drawing.Color.Red;
			appearance16.ForeColor = System.Drawing.Color.Red;
			this.btnInfoKind.Appearance = appearance16;
			this.btnInfoKind.BackColorInternal = System.Drawing.Color.Red;
			this.btnInfoKind.ForeColor = System.Drawing.Color.Red;
			this.btnInfoKind.Location = new System.Drawing.Point(158, 305);
			this.btnInfoKind.Name = "btnInfoKind";
			this.btnInfoKind.Size = new System.Drawing.Size(22, 22);
			this.btnInfoKind.TabIndex = 18;
			this.btnInfoKind.TabStop = false;
			this.btnInfoKind.Tag = "infoButton";
			this.btnInfoKind.Click += new System.EventHandler(this.btnInfoKind_Click);
			// 
			// GeburtsdatumVI
			// 
			this.GeburtsdatumVI.Location = new System.Drawing.Point(188, 130);
			this.GeburtsdatumVI.Name = "GeburtsdatumVI";
			this.GeburtsdatumVI.Size = new System.Drawing.Size(96, 21);
			this.GeburtsdatumVI.TabIndex = 7;
			this.GeburtsdatumVI.TextChanged += new System.EventHandler(this.GeburtsdatumVI_TextChanged);
			this.GeburtsdatumVI.Validated += new System.EventHandler(this.GeburtsdatumVI_Validated);
			// 
			// btnAdressdaten
			// 
			appearance10.BorderColor = System.Drawing.SystemColors.Control;
			appearance10.ImageHAlign = Infragistics.Win.HAlign.Center;
			appearance10.ImageVAlign = Infragistics.Win.VAlign.Bottom;
			this.btnAdressdaten.Appearance = appearance10;
			this.btnAdressdaten.BackColorInternal = System.Drawing.Color.Transparent;
			this.btnAdressdaten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
			appearance11.BackColor = System.Drawing.Color.Transparent;
			this.btnAdressdaten.HotTrackAppearance = appearance11;
			this.btnAdressdaten.Location = new System.Drawing.Point(159, 341);
			this.btnAdressdaten.Name = "btnAdressdaten";
			appearance12.BackColor = System.Drawing.Color.Transparent;
			this.btnAdressdaten.PressedAppearance = appearance12;
			this.btnAdressdaten.ShowFocusRect = false;
			this.btnAdressdaten.ShowOutline = false;
			this.btnAdressdaten.Size = new System.Drawing.Size(22, 22);
			this.btnAdressdaten.TabIndex = 16;
			this.btnAdressdaten.TabStop = false;
			this.btnAdressdaten.Tag = "ignore";
			this.btnAdressdaten.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
			this.btnAdressdaten.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
			this.btnAdressdaten.Visible = false;
			this.btnAdressdaten.Click += new System.EventHandler(this.btnAdressdaten_Click);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(12, 340);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(141, 23);
			this.label3.TabIndex = 15;
			this.label3.Text = "Adresse, Bundesland";
			// 
			// cbBundesland
			// 
			this.cbBundesland.DataSource = this.bindingBundesland;
			this.cbBundesland.DisplayMember = "Value";
			this.cbBundesland.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbBundesland.Location = new System.Drawing.Point(187, 340);
			this.cbBundesland.Name = "cbBundesland";
			this.cbBundesland.Size = new System.Drawing.Size(184, 21);
			this.cbBundesland.TabIndex = 17;
			this.cbBundesland.ValueMember = "Key";
			this.cbBundesland.ValueChanged += new System.EventHandler(this.cbBundesland_SelectedIndexChanged);
			// 
			// bindingBundesland
			// 
			this.bindingBundesland.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// PflichtversorgungVI
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.PflichtversorgungVI.Appearance = appearance4;
			this.PflichtversorgungVI.DataSource = this.bindingPflichtversorgungVI;
			this.PflichtversorgungVI.DisplayMember = "Value";
			this.PflichtversorgungVI.DropDownListWidth = 184;
			this.PflichtversorgungVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.PflichtversorgungVI.Location = new System.Drawing.Point(188, 200);
			this.PflichtversorgungVI.Name = "PflichtversorgungVI";
			this.PflichtversorgungVI.Size = new System.Drawing.Size(184, 21);
			this.PflichtversorgungVI.TabIndex = 11;
			this.PflichtversorgungVI.ValueMember = "Key";
			this.PflichtversorgungVI.ValueChanged += new System.EventHandler(this.PflichtversorgungVI_SelectedIndexChanged);
			// 
			// bindingPflichtversorgungVI
			// 
			this.bindingPflichtversorgungVI.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// NameVi
			// 
			this.NameVi.Location = new System.Drawing.Point(188, 95);
			this.NameVi.Name = "NameVi";
			this.NameVi.Size = new System.Drawing.Size(184, 21);
			this.NameVi.TabIndex = 5;
			this.NameVi.Validated += new System.EventHandler(this.NameVi_Validated);
			// 
			// VornameVi
			// 
			this.VornameVi.Location = new System.Drawing.Point(188, 60);
			this.VornameVi.Name = "VornameVi";
			this.VornameVi.Size = new System.Drawing.Size(184, 21);
			this.VornameVi.TabIndex = 3;
			this.VornameVi.Validated += new System.EventHandler(this.VornameVi_Validated);
			// 
			// lblVorname
			// 
			this.lblVorname.Location = new System.Drawing.Point(10, 60);
			this.lblVorname.Name = "lblVorname";
			this.lblVorname.Size = new System.Drawing.Size(104, 20);
			this.lblVorname.TabIndex = 2;
			this.lblVorname.Text = "Vorname";
			// 
			// Label5
			// 
			this.Label5.Location = new System.Drawing.Point(10, 25);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(104, 20);
			this.Label5.TabIndex = 0;
			this.Label5.Text = "Anrede, Titel";
			// 
			// cbKindervorhanden
			// 
			this.cbKindervorhanden.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.cbKindervorhanden.Location = new System.Drawing.Point(10, 305);
			this.cbKindervorhanden.Name = "cbKindervorhanden";
			this.cbKindervorhanden.Size = new System.Drawing.Size(192, 24);
			this.cbKindervorhanden.TabIndex = 14;
			this.cbKindervorhanden.Text = "Kinder";
			this.cbKindervorhanden.CheckedChanged += new System.EventHandler(this.cbKindervorhanden_CheckedChanged);
			// 
			// KirchensteuerpflichtigVI
			// 
			appearance5.ImageHAlign = Infragistics.Win.HAlign.Center;
			appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle;
			this.KirchensteuerpflichtigVI.Appearance = appearance5;
			this.KirchensteuerpflichtigVI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.KirchensteuerpflichtigVI.Checked = true;
			this.KirchensteuerpflichtigVI.CheckState = System.Windows.Forms.CheckState.Checked;
			this.KirchensteuerpflichtigVI.Location = new System.Drawing.Point(10, 235);
			this.KirchensteuerpflichtigVI.Name = "KirchensteuerpflichtigVI";
			this.KirchensteuerpflichtigVI.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.KirchensteuerpflichtigVI.Size = new System.Drawing.Size(192, 24);
			this.KirchensteuerpflichtigVI.TabIndex = 12;
			this.KirchensteuerpflichtigVI.Text = "Kirchensteuerpflichtig";
			this.KirchensteuerpflichtigVI.CheckedChanged += new System.EventHandler(this.KirchensteuerpflichtigVI_CheckedChanged);
			// 
			// lblBerufsgruppeVI
			// 
			this.lblBerufsgruppeVI.Location = new System.Drawing.Point(10, 165);
			this.lblBerufsgruppeVI.Name = "lblBerufsgruppeVI";
			this.lblBerufsgruppeVI.Size = new System.Drawing.Size(104, 23);
			this.lblBerufsgruppeVI.TabIndex = 8;
			this.lblBerufsgruppeVI.Text = "Berufsgruppe";
			// 
			// Verheiratet
			// 
			this.Verheiratet.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.Verheiratet.Checked = true;
			this.Verheiratet.CheckState = System.Windows.Forms.CheckState.Checked;
			this.Verheiratet.Location = new System.Drawing.Point(10, 270);
			this.Verheiratet.Name = "Verheiratet";
			this.Verheiratet.Size = new System.Drawing.Size(192, 24);
			this.Verheiratet.TabIndex = 13;
			this.Verheiratet.Text = "Verheiratet/verpartnert";
			this.Verheiratet.CheckedChanged += new System.EventHandler(this.Verheiratet_CheckedChanged);
			// 
			// AnredeVI
			// 
			appearance6.BackColor = System.Drawing.SystemColors.Window;
			this.AnredeVI.Appearance = appearance6;
			this.AnredeVI.BackColor = System.Drawing.SystemColors.Window;
			this.AnredeVI.DataSource = this.bindingAnredeVI;
			this.AnredeVI.DisplayMember = "Value";
			this.AnredeVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.AnredeVI.Location = new System.Drawing.Point(188, 25);
			this.AnredeVI.Name = "AnredeVI";
			this.AnredeVI.Size = new System.Drawing.Size(72, 21);
			this.AnredeVI.TabIndex = 1;
			this.AnredeVI.ValueMember = "Key";
			this.AnredeVI.ValueChanged += new System.EventHandler(this.AnredeVI_SelectedIndexChanged);
			// 
			// lblGeburtsdatumVI
			// 
			this.lblGeburtsdatumVI.Location = new System.Drawing.Point(10, 130);
			this.lblGeburtsdatumVI.Name = "lblGeburtsdatumVI";
			this.lblGeburtsdatumVI.Size = new System.Drawing.Size(104, 20);
			this.lblGeburtsdatumVI.TabIndex = 6;
			this.lblGeburtsdatumVI.Text = "Geburtsdatum";
			// 
			// lblNameVI
			// 
			this.lblNameVI.Location = new System.Drawing.Point(10, 95);
			this.lblNameVI.Name = "lblNameVI";
			this.lblNameVI.Size = new System.Drawing.Size(104, 20);
			this.lblNameVI.TabIndex = 4;
			this.lblNameVI.Text = "Name";
			// 
			// BerufsgruppeVI
			// 
			appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.BerufsgruppeVI.Appearance = appearance13;
			this.BerufsgruppeVI.DataSource = this.bindingBerufsgruppeVI;
			this.BerufsgruppeVI.DisplayMember = "Value";
			this.BerufsgruppeVI.DropDownListWidth = 260;
			this.BerufsgruppeVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.BerufsgruppeVI.Location = new System.Drawing.Point(188, 165);
			this.BerufsgruppeVI.MaxDropDownItems = 9;
			this.BerufsgruppeVI.Name = "BerufsgruppeVI";
			this.BerufsgruppeVI.Size = new System.Drawing.Size(184, 21);
			this.BerufsgruppeVI.TabIndex = 9;
			this.BerufsgruppeVI.ValueMember = "Key";
			this.BerufsgruppeVI.ValueChanged += new System.EventHandler(this.BerufsgruppeVI_SelectedIndexChanged);
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(10, 200);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(123, 23);
			this.label6.TabIndex = 10;
			this.label6.Text = "Gesetzl. Altersvers.";
			// 
			// grpKinder
			// 
			this.grpKinder.Controls.Add(this.kinderUebersicht1);
			this.grpKinder.Location = new System.Drawing.Point(19, 414);
			this.grpKinder.Name = "grpKinder";
			this.grpKinder.Size = new System.Drawing.Size(385, 149);
			this.grpKinder.TabIndex = 2;
			this.grpKinder.Text = "Kinder";
			// 
			// kinderUebersicht1
			// 
			this.kinderUebersicht1.Location = new System.Drawing.Point(9, 16);
			this.kinderUebersicht1.Name = "kinderUebersicht1";
			this.kinderUebersicht1.Size = new System.Drawing.Size(363, 127);
			this.kinderUebersicht1.Style = null;
			this.kinderUebersicht1.TabIndex = 0;
			// 
			// PersonenDaten
			// 
			this.Controls.Add(this.GRPInteressent);
			this.Controls.Add(this.grpPartner);
			this.Controls.Add(this.grpKinder);
			this.Name = "PersonenDaten";
			this.Size = new System.Drawing.Size(854, 686);
			this.Load += new System.EventHandler(this.PersonenDaten_Load);
			((System.ComponentModel.ISupportInitialize)(this.grpPartner)).EndInit();
			this.grpPartner.ResumeLayout(false);
			this.grpPartner.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.txTitel_PA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.PflichtversorgungPA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingPflichtversorgungPA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.AnredePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingAnredePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbgeheiratetVor01012002)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.NamePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.VornamePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.BerufsgruppePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBerufsgruppePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.KirchensteuerpflichtigPA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingAnredeVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBerufsgruppeVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.GRPInteressent)).EndInit();
			this.GRPInteressent.ResumeLayout(false);
			this.GRPInteressent.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.txTitel_VI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbBundesland)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.PflichtversorgungVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingPflichtversorgungVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.NameVi)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.VornameVi)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbKindervorhanden)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.KirchensteuerpflichtigVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.Verheiratet)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.AnredeVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.BerufsgruppeVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpKinder)).EndInit();
			this.grpKinder.ResumeLayout(false);
			this.ResumeLayout(false);

        }
        #endregion
    }
}
