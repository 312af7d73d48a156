/*
 * Edits an advisor's intermediary status. Six radio buttons pick one status, and the detail group
 * for that status appears in a shared spot below them. Data flows both ways through one
 * BeraterStatus model. The BeraterStatus setter and every CheckedChanged and Validated handler end
 * in fillGUI, which copies the current section's values from the model into the controls. The same
 * handlers first write the user's choices into the model's sub-objects. Switching the visible
 * group happens in RadioButtons_CheckedChanged, which fillGUI triggers through selectRadioButton,
 * and the updating flag stops the two from calling each other without end.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using ConfigManager=Common_Base.Config.ConfigManager;
using UIElement=Infragistics.Win.UIElement;

namespace Common_UI.Beraterdaten
{
    /// <summary>
    /// Input panel for the advisor's intermediary status. A row of status radio buttons picks one
    /// of six detail groups, and only that group is shown. Each group edits its own sub-object of
    /// the BeraterStatus model.
    /// </summary>
    public class EingabeVermittlerStatus : UIBasisControl
    {
        /// <summary>
        /// Without an application context, as in the designer, the config-driven setup is skipped
        /// and the panel keeps its designer defaults.
        /// </summary>
        public EingabeVermittlerStatus()
        {
            // InitializeComponent must run first, because the config steps below reach into the
            // controls it creates.
            InitializeComponent();
            if (AppContextProvider.getApplicationContext() != null)
            {
                // The config decides whether every RadioButton on the panel can be used, including
                // the ones inside the detail groups. Text boxes and the checkbox are not affected.
                setControlPropertys(this,
                    ConfigManager.getInstance().getApplicationSettings()
                        .getUiSettings()
                        .isShowBeraterVermittlerStatusEnabled());
                // Four Makler controls share one config switch. fillGUI later sets the visibility
                // of the mandatory-entry hint again from the checkbox state, so that label only
                // keeps this value until the first refresh in the Makler state.
                lblNamenGesellschaftenMakler.Visible =
                    ConfigManager.getInstance().getApplicationSettings()
                        .getUiSettings()
                        .isShowBeraterVermittlerStatusGrpMaklerVisible();
                lblPflichteingabeHinweisMakler.Visible =
                    ConfigManager.getInstance().getApplicationSettings()
                        .getUiSettings()
                        .isShowBeraterVermittlerStatusGrpMaklerVisible();
                chkRatMakler.Visible =
                    ConfigManager.getInstance().getApplicationSettings()
                        .getUiSettings()
                        .isShowBeraterVermittlerStatusGrpMaklerVisible();
                txtNamenGesellschaftenMakler.Visible =
                    ConfigManager.getInstance().getApplicationSettings()
                        .getUiSettings()
                        .isShowBeraterVermittlerStatusGrpMaklerVisible();
            }
            // Registered after InitializeComponent so that every child control already exists.
            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Assigning the model refreshes the whole panel at once. A null assignment is ignored and
        /// the previous model stays bound, so the getter never returns null after the first
        /// non-null assignment.
        /// </summary>
        public Common_Core.Model.Beraterdaten.BeraterStatus BeraterStatus
        {
            get { return mBeraterStatus; }
            set
            {
                if (value != null)
                {
                    // If the new model has the same status as the button already checked, no
                    // CheckedChanged fires, so the visible group stays as it was and only the
                    // section values are refreshed.
                    mBeraterStatus = value;
                    // Worked case: a model with status MEHRFACHAGENT makes fillGUI check
                    // rdbMehrfachagent. That raises RadioButtons_CheckedChanged, which shows
                    // grpMehrfachagent and hides the other five, and its nested fillGUI returns at
                    // the guard. The outer fillGUI then fills the Mehrfachagent text box and both
                    // radio pairs.
                    fillGUI();
                }
            }
        }

        /// <summary>
        /// Re-entrancy guard for fillGUI. Setting Checked in fillGUI raises CheckedChanged, and
        /// every handler calls fillGUI again. Without this flag the refresh would recurse.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Null until the first non-null assignment. fillGUI, the load handler and every change
        /// handler use it without a null check, so the model has to be set before the control loads
        /// or any input is touched.
        /// </summary>
        private Common_Core.Model.Beraterdaten.BeraterStatus mBeraterStatus;

        /// <summary>
        /// Walks the whole control tree depth-first, so radio buttons nested in panels and group
        /// boxes are reached too.
        /// </summary>
        private void setControlPropertys(Control c, bool enabled)
		{
            foreach (Control cControl in c.Controls)
            {
                if (cControl is RadioButton)
                {
                    cControl.Enabled = enabled;
                }
                // Recurses into every child, not only containers. A control without children
                // simply ends the loop, so the walk goes exactly as deep as the nesting of the
                // panel.
                setControlPropertys(cControl, enabled);
            }
        }

        /// <summary>
        /// Copies the model into the controls, but only for the section of the current status. The
        /// other sections keep whatever they last showed. The handlers that fire while the flags
        /// are set still write to the model, but they read the same values back, so the model does
        /// not change.
        /// </summary>
        public override void fillGUI()
        {
            // A nested call from a handler ends here. The outer call then finishes filling the
            // controls with the values that handler has just written.
            if (updating)
            {
                return;
            }
            // Set before selectRadioButton, because the first Checked assignment below already
            // raises handlers that call back into this method.
            updating = true;

            // Selecting the radio button first fires RadioButtons_CheckedChanged. That handler
            // sets the status again and shows the matching group, but its own nested fillGUI call
            // returns at once because of the guard.
            selectRadioButton(mBeraterStatus.getVermittlerstatus());

            // Each section is chosen by reading the status again after selectRadioButton. If the
            // status is null, no button is set, no branch below matches, and the method only
            // toggles the guard flag.
            if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.AUSSCHLIESSLICHKEIT)
            {
	            txtNameGesellschaftAusschliesslichkeitsvertreter.Text =
		            mBeraterStatus.getAusschliesslichkeitsvertreter().getTaetigFuerGesellschaft();
	            txtBezeichnungAgenturAusschliesslichkeitsvertreter.Text =
		            mBeraterStatus.getAusschliesslichkeitsvertreter().getTaetigAls();
            }

			if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.MEHRFACHAGENT)
			{
				// Assigning Text from code does not raise Validated, so this line does not write
				// the text back into the model.
				txtNamenGesellschaftenMehrfachagent.Text =
					mBeraterStatus.getMehrfachagent().getGesellschaftenNichtAusschliesslichVertreten();
				// The two information buttons are always set as a pair from one flag, one to the
				// value and one to its negation, so exactly one of them ends up checked. Example:
				// flag false gives a checked separate-sheet button and an unchecked list button.
				rdbInformationKundeMehrfachagent.Checked =
					mBeraterStatus.getMehrfachagent().isRadioButtonKundenInformationNichtAusschliesslich();
				rdbInformationKundeSeperatesInfoblattMehrfachagent.Checked =
					!mBeraterStatus.getMehrfachagent().isRadioButtonKundenInformationNichtAusschliesslich();
				// The Vertretung pair sits in its own panel, so WinForms treats it as a radio
				// group separate from the information pair in the group box. Setting one pair
				// never clears the other.
				rdbVertretungAusschliesslichMehrfachagent.Checked =
					mBeraterStatus.getMehrfachagent().isRadioButtonVertretungAusschliesslich();
				rdbVertretungNichtAusschliesslichMehrfachagent.Checked =
					!mBeraterStatus.getMehrfachagent().isRadioButtonVertretungAusschliesslich();
				// When the companies were named on a separate sheet, the name box is only disabled
				// here. It is enabled again only in RadioButtonsMehrfachagent_Changed, when the
				// list option is chosen. The same pattern repeats for the two
				// Versicherungsvertreter sections and the Versicherungsberater section.
				if (rdbInformationKundeSeperatesInfoblattMehrfachagent.Checked)
				{
					txtNamenGesellschaftenMehrfachagent.Enabled = false;
				}
			}

			if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.VERSICHERUNGSVERTRETER)
			{
                // Same steps as the Mehrfachagent section, reading the Versicherungsvertreter
                // sub-object and touching only the controls of grpVersicherungsvertreter.
                txtNamenGesellschaftenVersicherungsvertreter.Text = mBeraterStatus.getVersicherungsvertreter().getGesellschaftenNichtAusschliesslichVertreten();
                rdbInformationKundeVersicherungsvertreter.Checked = mBeraterStatus.getVersicherungsvertreter().isRadioButtonKundenInformationNichtAusschliesslich();
                rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.Checked = !mBeraterStatus.getVersicherungsvertreter().isRadioButtonKundenInformationNichtAusschliesslich();
                rdbVertretungAusschliesslichVersicherungsvertreter.Checked = mBeraterStatus.getVersicherungsvertreter().isRadioButtonVertretungAusschliesslich();
                rdbVertretungNichtAusschliesslichVersicherungsvertreter.Checked = !mBeraterStatus.getVersicherungsvertreter().isRadioButtonVertretungAusschliesslich();
                if (rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.Checked)
                {
                    txtNamenGesellschaftenVersicherungsvertreter.Enabled = false;
                }
            }

			if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.VERSICHERUNGSVERTRETER_34d_1_GEWO)
			{
				// Same steps again, for the Versicherungsvertreter341 sub-object and the controls
				// of gbVersicherungsvertreter341.
				txtNamenGesellschaftenVersicherungsvertreter341.Text =
					mBeraterStatus.getVersicherungsvertreter341().getGesellschaftenNichtAusschliesslichVertreten();
				rdbInformationKundeVersicherungsvertreter341.Checked =
					mBeraterStatus.getVersicherungsvertreter341().isRadioButtonKundenInformationNichtAusschliesslich();
				rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.Checked =
					!mBeraterStatus.getVersicherungsvertreter341().isRadioButtonKundenInformationNichtAusschliesslich();
				rdbVertretungAusschliesslichVersicherungsvertreter341.Checked =
					mBeraterStatus.getVersicherungsvertreter341().isRadioButtonVertretungAusschliesslich();
				rdbVertretungNichtAusschliesslichVersicherungsvertreter341.Checked =
					!mBeraterStatus.getVersicherungsvertreter341().isRadioButtonVertretungAusschliesslich();
				if (rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.Checked)
				{
					txtNamenGesellschaftenVersicherungsvertreter341.Enabled = false;
				}
			}

		    if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.VERSICHERUNGSBERATER)
            {
			    // Same steps for the Versicherungsberater sub-object and the controls of
			    // grpVersicherungsberater.
			    txtNamenGesellschaftenVersicherungsberater.Text = mBeraterStatus.getVersicherungsberater().getGesellschaftenNichtAusschliesslichVertreten();
                rdbInformationKundeVersicherungsberater.Checked = mBeraterStatus.getVersicherungsberater().isRadioButtonKundenInformationNichtAusschliesslich();
                rdbInformationKundeSeperatesInfoblattVersicherungsberater.Checked = !mBeraterStatus.getVersicherungsberater().isRadioButtonKundenInformationNichtAusschliesslich();
                rdbVertretungAusschliesslichVersicherungsberater.Checked = mBeraterStatus.getVersicherungsberater().isRadioButtonVertretungAusschliesslich();
                rdbVertretungNichtAusschliesslichVersicherungsberater.Checked = !mBeraterStatus.getVersicherungsberater().isRadioButtonVertretungAusschliesslich();
                if (rdbInformationKundeSeperatesInfoblattVersicherungsberater.Checked)
                {
                    txtNamenGesellschaftenVersicherungsberater.Enabled = false;
                }
		    }

            // In the Makler state the checkbox drives three things together: whether the name box
            // is enabled, whether its label carries the mandatory star, and whether the mandatory
            // hint is shown.
            if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.MAKLER)
            {
                txtNamenGesellschaftenMakler.Text = mBeraterStatus.getMakler().getGesellschaftenDesMaklers();
			    // Setting Checked raises CheckBoxMakler_Changed only when the value actually
			    // changes. In that case the handler also sets ReadOnly on the name box, and its
			    // fillGUI call returns at the guard.
			    chkRatMakler.Checked = mBeraterStatus.getMakler().isCheckboxRat();
                // Example: isCheckboxRat true gives an enabled box, a label ending in the star and
                // a visible hint. False gives a disabled box, the label without the star and a
                // hidden hint.
                if (chkRatMakler.Checked)
                {
                    txtNamenGesellschaftenMakler.Enabled = true;
                    lblNamenGesellschaftenMakler.Text = @"(Namen, Gesellschaften)   *";
                    lblPflichteingabeHinweisMakler.Visible = true;
                }
                else
                {
                    txtNamenGesellschaftenMakler.Enabled = false;
                    lblNamenGesellschaftenMakler.Text = @"(Namen, Gesellschaften)";
                    lblPflichteingabeHinweisMakler.Visible = false;
                }
            }

            // Cleared only at the end of the method. An exception in between would leave the flag
            // set and turn every later fillGUI call into a no-op.
            updating = false;
        }

        /// <summary>
        /// A null status, or one with no matching branch, leaves every status radio button as it
        /// is.
        /// </summary>
        private void selectRadioButton(Vermittlerstatus? status)
        {
            // All six status buttons are children of grpVermittlerStatus, so checking one clears
            // whichever was checked before. That clearing raises CheckedChanged as well.
            if (status == Vermittlerstatus.AUSSCHLIESSLICHKEIT)
            {
                rdbAusschliesslichkeitsvertreter.Checked = true;
            }
            else if (status == Vermittlerstatus.MEHRFACHAGENT)
            {
                rdbMehrfachagent.Checked = true;
            }
            else if (status == Vermittlerstatus.MAKLER)
            {
                rdbMakler.Checked = true;
            }
            else if (status == Vermittlerstatus.VERSICHERUNGSVERTRETER)
            {
                rdbVersicherungsvertreter.Checked = true;
            }
			else if (status == Vermittlerstatus.VERSICHERUNGSVERTRETER_34d_1_GEWO)
            {
                rdbVersicherungsvertreter341.Checked = true;
            }
            else if (status == Vermittlerstatus.VERSICHERUNGSBERATER)
            {
                rdbVersicherungsberater.Checked = true;
            }
        }

        /// <summary>
        /// WinForms raises CheckedChanged on both the button that was cleared and the button that
        /// was checked, so this runs twice for one click. The branches read the current Checked
        /// state rather than the sender, so both calls reach the same result.
        /// </summary>
        private void RadioButtons_CheckedChanged(object sender, EventArgs e)
        {
            // If no status button is checked, no branch runs. The model status and group
            // visibility stay unchanged, and only the refresh at the end happens.
            if (rdbAusschliesslichkeitsvertreter.Checked)
            {
                // When fillGUI caused this event, the status written here is the one just read
                // from the model. The model's status therefore changes only when the user picks a
                // different button.
                mBeraterStatus.setVermittlerstatus(Vermittlerstatus.AUSSCHLIESSLICHKEIT);
                showAusschliesslichkeitsvertreter(true);
                showMehrfachagent(false);
                showVersicherungsvertreter(false);
				showVersicherungsvertreter341(false);
                showVersicherungsberater(false);
                showMakler(false);
            }
            else if (rdbMehrfachagent.Checked)
            {
                mBeraterStatus.setVermittlerstatus(Vermittlerstatus.MEHRFACHAGENT);
                showAusschliesslichkeitsvertreter(false);
                showMehrfachagent(true);
                showVersicherungsvertreter(false);
				showVersicherungsvertreter341(false);
                showVersicherungsberater(false);
                showMakler(false);
            }
            else if (rdbMakler.Checked)
            {
                mBeraterStatus.setVermittlerstatus(Vermittlerstatus.MAKLER);
                showAusschliesslichkeitsvertreter(false);
                showMehrfachagent(false);
                showVersicherungsvertreter(false);
				showVersicherungsvertreter341(false);
                showVersicherungsberater(false);
                showMakler(true);
            }
            else if (rdbVersicherungsvertreter.Checked)
            {
                mBeraterStatus.setVermittlerstatus(Vermittlerstatus.VERSICHERUNGSVERTRETER);
                showAusschliesslichkeitsvertreter(false);
                showMehrfachagent(false);
                showVersicherungsvertreter(true);
				showVersicherungsvertreter341(false);
                showVersicherungsberater(false);
                showMakler(false);
            }
			else if (rdbVersicherungsvertreter341.Checked)
            {
                // This branch hides the other groups first and shows its own last. The order does
                // not matter, because the groups are independent controls that only overlap in
                // position.
                mBeraterStatus.setVermittlerstatus(Vermittlerstatus.VERSICHERUNGSVERTRETER_34d_1_GEWO);
                showAusschliesslichkeitsvertreter(false);
                showMehrfachagent(false);
                showVersicherungsvertreter(false);
                showVersicherungsberater(false);
                showMakler(false);
                showVersicherungsvertreter341(true);
            }
            else if (rdbVersicherungsberater.Checked)
            {
                mBeraterStatus.setVermittlerstatus(Vermittlerstatus.VERSICHERUNGSBERATER);
                showAusschliesslichkeitsvertreter(false);
                showMehrfachagent(false);
                showVersicherungsvertreter(false);
				showVersicherungsvertreter341(false);
                showVersicherungsberater(true);
                showMakler(false);
            }

            // Refreshes the newly selected section from the model, so that a section that was
            // switched away from and back again shows its stored values.
            fillGUI();
        }

        /// <summary>
        /// Writes the information mode to the model. The list option unlocks the name box. The
        /// separate-sheet option makes it read-only and takes it out of the tab order; fillGUI then
        /// also disables it.
        /// </summary>
        private void RadioButtonsMehrfachagent_Changed(object sender, EventArgs e)
        {
            // Worked case: picking the list option stores true and makes the box enabled and
            // writable. Picking the separate-sheet option stores false and locks the box, and the
            // fillGUI that follows, with status MEHRFACHAGENT, also disables it. If neither option
            // is checked, nothing is stored.
            if (rdbInformationKundeMehrfachagent.Checked)
            {
                mBeraterStatus.getMehrfachagent().setRadioButtonKundenInformationNichtAusschliesslich(true);
                txtNamenGesellschaftenMehrfachagent.Enabled = true;
                txtNamenGesellschaftenMehrfachagent.ReadOnly = false;
            }
            else if (rdbInformationKundeSeperatesInfoblattMehrfachagent.Checked)
            {
                mBeraterStatus.getMehrfachagent().setRadioButtonKundenInformationNichtAusschliesslich(false);
                txtNamenGesellschaftenMehrfachagent.ReadOnly = true;
                // TabStop false keeps keyboard focus from landing on a box that cannot be edited
                // in this mode.
                txtNamenGesellschaftenMehrfachagent.TabStop = false;
            }
            fillGUI();
        }

        /// <summary>
        /// Stores whether the named companies are represented exclusively: true for the
        /// ausschliesslich button, false for the other one. Both buttons are wired here, so a
        /// switch runs this twice, and both runs store the value of the button that is now checked.
        /// </summary>
        private void RadioButtonsMehrfachagentVertretungsart_Changed(object sender, EventArgs e)
        {
            if (rdbVertretungAusschliesslichMehrfachagent.Checked)
            {
                mBeraterStatus.getMehrfachagent().setRadioButtonVertretungAusschliesslich(true);
            }
            else if (rdbVertretungNichtAusschliesslichMehrfachagent.Checked)
            {
                mBeraterStatus.getMehrfachagent().setRadioButtonVertretungAusschliesslich(false);
            }
            fillGUI();
        }

        /// <summary>
        /// Same flag and the same locking of the name box as RadioButtonsMehrfachagent_Changed,
        /// applied to the Versicherungsvertreter sub-object.
        /// </summary>
        private void RadioButtonsVersicherungsvertreter_Changed(object sender, EventArgs e)
        {
            if (rdbInformationKundeVersicherungsvertreter.Checked)
            {
                mBeraterStatus.getVersicherungsvertreter().setRadioButtonKundenInformationNichtAusschliesslich(true);
                txtNamenGesellschaftenVersicherungsvertreter.Enabled = true;
                txtNamenGesellschaftenVersicherungsvertreter.ReadOnly = false;
            }
            else if (rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.Checked)
            {
                mBeraterStatus.getVersicherungsvertreter().setRadioButtonKundenInformationNichtAusschliesslich(false);
                txtNamenGesellschaftenVersicherungsvertreter.ReadOnly = true;
                txtNamenGesellschaftenVersicherungsvertreter.TabStop = false;
            }
            fillGUI();
        }

		/// <summary>
		/// Same logic again, writing to the Versicherungsvertreter341 sub-object and its own name
		/// box.
		/// </summary>
		private void RadioButtonsVersicherungsvertreter341_Changed(object sender, EventArgs e)
        {
            if (rdbInformationKundeVersicherungsvertreter341.Checked)
            {
                mBeraterStatus.getVersicherungsvertreter341().setRadioButtonKundenInformationNichtAusschliesslich(true);
                txtNamenGesellschaftenVersicherungsvertreter341.Enabled = true;
                txtNamenGesellschaftenVersicherungsvertreter341.ReadOnly = false;
            }
            else if (rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.Checked)
            {
                mBeraterStatus.getVersicherungsvertreter341().setRadioButtonKundenInformationNichtAusschliesslich(false);
                txtNamenGesellschaftenVersicherungsvertreter341.ReadOnly = true;
                txtNamenGesellschaftenVersicherungsvertreter341.TabStop = false;
            }
            fillGUI();
        }

        /// <summary>
        /// Same exclusive or non-exclusive flag as the Mehrfachagent version, stored in the
        /// Versicherungsvertreter sub-object.
        /// </summary>
        private void RadioButtonsVersicherungsvertreterVertretungsart_Changed(object sender, EventArgs e)
        {
            if (rdbVertretungAusschliesslichVersicherungsvertreter.Checked)
            {
                mBeraterStatus.getVersicherungsvertreter().setRadioButtonVertretungAusschliesslich(true);
            }
            else if (rdbVertretungNichtAusschliesslichVersicherungsvertreter.Checked)
            {
                mBeraterStatus.getVersicherungsvertreter().setRadioButtonVertretungAusschliesslich(false);
            }
            fillGUI();
        }

		/// <summary>
		/// Only the ausschliesslich button of this pair is wired to this handler. Choosing the
		/// other button still reaches it while the ausschliesslich button is checked, because
		/// clearing that button raises its CheckedChanged, and the second branch then stores false.
		/// </summary>
		private void RadioButtonsVersicherungsvertreter341Vertretungsart_Changed(object sender, EventArgs e)
        {
            if (rdbVertretungAusschliesslichVersicherungsvertreter341.Checked)
            {
                mBeraterStatus.getVersicherungsvertreter341().setRadioButtonVertretungAusschliesslich(true);
            }
            else if (rdbVertretungNichtAusschliesslichVersicherungsvertreter341.Checked)
            {
                mBeraterStatus.getVersicherungsvertreter341().setRadioButtonVertretungAusschliesslich(false);
            }
            fillGUI();
        }

        /// <summary>
        /// Versicherungsberater counterpart of the information handlers above, with the same effect
        /// on its name box.
        /// </summary>
        private void RadioButtonsVersicherungsberater_Changed(object sender, EventArgs e)
        {
            if (rdbInformationKundeVersicherungsberater.Checked)
            {
                mBeraterStatus.getVersicherungsberater().setRadioButtonKundenInformationNichtAusschliesslich(true);
                txtNamenGesellschaftenVersicherungsberater.Enabled = true;
                txtNamenGesellschaftenVersicherungsberater.ReadOnly = false;
            }
            else if (rdbInformationKundeSeperatesInfoblattVersicherungsberater.Checked)
            {
                mBeraterStatus.getVersicherungsberater().setRadioButtonKundenInformationNichtAusschliesslich(false);
                txtNamenGesellschaftenVersicherungsberater.ReadOnly = true;
                txtNamenGesellschaftenVersicherungsberater.TabStop = false;
            }
            fillGUI();
        }

        /// <summary>
        /// Stores the Vertretung flag in the Versicherungsberater sub-object. Both buttons of the
        /// pair are wired here.
        /// </summary>
        private void RadioButtonsVersicherungsberaterVertretungsart_Changed(object sender, EventArgs e)
        {
            if (rdbVertretungAusschliesslichVersicherungsberater.Checked)
            {
                mBeraterStatus.getVersicherungsberater().setRadioButtonVertretungAusschliesslich(true);
            }
            else if (rdbVertretungNichtAusschliesslichVersicherungsberater.Checked)
            {
                mBeraterStatus.getVersicherungsberater().setRadioButtonVertretungAusschliesslich(false);
            }
            fillGUI();
        }

        /// <summary>
        /// The checkbox value goes to the model and controls whether the name box is read-only.
        /// fillGUI then sets whether it is enabled and updates the mandatory marker.
        /// </summary>
        private void CheckBoxMakler_Changed(object sender, EventArgs e)
        {
            // The fillGUI call refreshes the Makler controls only when the status is MAKLER.
            // Otherwise the enabled state, the label star and the hint are left as they are.
            if (chkRatMakler.Checked)
            {
                mBeraterStatus.getMakler().setCheckboxRat(true);
                txtNamenGesellschaftenMakler.ReadOnly = false;
            }
            else
            {
                mBeraterStatus.getMakler().setCheckboxRat(false);
                txtNamenGesellschaftenMakler.ReadOnly = true;
            }
            fillGUI();
        }

        /// <summary>
        /// All six group boxes are moved to the same point and overlap there, so the panel shows
        /// only the one whose Visible flag is true.
        /// </summary>
        private void showAusschliesslichkeitsvertreter(bool flag)
        {
            // Location is set on hide as well as on show. Every group therefore moves from its
            // designer position (15, 11) to (15, 18) the first time any status is applied.
            grpAusschliesslichkeitsvertreter.Location = new Point(15,18);
            grpAusschliesslichkeitsvertreter.Visible = flag;
        }

        private void showMehrfachagent(bool flag)
        {
            grpMehrfachagent.Location = new Point(15,18);
            grpMehrfachagent.Visible = flag;
        }

        private void showVersicherungsvertreter(bool flag)
        {
            grpVersicherungsvertreter.Location = new Point(15,18);
            grpVersicherungsvertreter.Visible = flag;
        }

		private void showVersicherungsvertreter341(bool flag)
        {
            gbVersicherungsvertreter341.Location = new Point(15,18);
            gbVersicherungsvertreter341.Visible = flag;
        }

        private void showVersicherungsberater(bool flag)
        {
            grpVersicherungsberater.Location = new Point(15,18);
            grpVersicherungsberater.Visible = flag;
        }

        private void showMakler(bool flag)
        {
            grpMakler.Location = new Point(15,18);
            grpMakler.Visible = flag;
        }

        /// <summary>
        /// On load, focus goes to the radio button of the stored status, so keyboard input starts
        /// there. The model is expected to be assigned before the control loads.
        /// </summary>
        private void EingabeVermittlerStatusLoad(object sender, EventArgs e)
        {
            // Without an application context the model may never have been set, so focus handling
            // is skipped.
            if (AppContextProvider.getApplicationContext() != null)
            {
                // A null status matches no branch and leaves focus wherever WinForms puts it by
                // default.
                if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.AUSSCHLIESSLICHKEIT)
                {
                    ActiveControl = rdbAusschliesslichkeitsvertreter;
                }
                else if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.MEHRFACHAGENT)
                {
                    ActiveControl = rdbMehrfachagent;
                }
                else if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.MAKLER)
                {
                    ActiveControl = rdbMakler;
                }
                else if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.VERSICHERUNGSVERTRETER)
                {
                    ActiveControl = rdbVersicherungsvertreter;
                }
                else if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.VERSICHERUNGSBERATER)
                {
                    ActiveControl = rdbVersicherungsberater;
                }
			    else if (mBeraterStatus.getVermittlerstatus() == Vermittlerstatus.VERSICHERUNGSVERTRETER_34d_1_GEWO)
                {
                    ActiveControl = rdbVersicherungsvertreter341;
                }
            }
        }

        /// <summary>
        /// The text is written to the model only after validation succeeds, when focus leaves the
        /// box. Typing alone does not change the model. The refresh afterwards writes the stored
        /// value back into the box.
        /// </summary>
        private void txtNameGesellschaftAusschliesslichkeitsvertreter_Validated(object sender, EventArgs e)
        {
            mBeraterStatus.getAusschliesslichkeitsvertreter().setTaetigFuerGesellschaft(txtNameGesellschaftAusschliesslichkeitsvertreter.Text);
            fillGUI();
        }

        private void txtBezeichnungAgenturAusschliesslichkeitsvertreter_Validated(object sender, EventArgs e)
        {
            mBeraterStatus.getAusschliesslichkeitsvertreter().setTaetigAls(txtBezeichnungAgenturAusschliesslichkeitsvertreter.Text);
            fillGUI();
        }

        private void txtNamenGesellschaftenMehrfachagent_Validated(object sender, EventArgs e)
        {
            // While the separate-sheet option makes this box read-only, the text cannot change, so
            // this stores the value that is already shown.
            mBeraterStatus.getMehrfachagent().setGesellschaftenNichtAusschliesslichVertreten(txtNamenGesellschaftenMehrfachagent.Text);
            fillGUI();
        }

        private void txtNamenGesellschaftenMakler_Validated(object sender, EventArgs e)
        {
            // The text is stored whatever the checkbox state is. The checkbox only decides whether
            // the box can be edited.
            mBeraterStatus.getMakler().setGesellschaftenDesMaklers(txtNamenGesellschaftenMakler.Text);
            fillGUI();
        }

        private void txtNamenGesellschaftenVersicherungsvertreter_Validated(object sender, EventArgs e)
        {
            mBeraterStatus.getVersicherungsvertreter().setGesellschaftenNichtAusschliesslichVertreten(txtNamenGesellschaftenVersicherungsvertreter.Text);
            fillGUI();
        }

		private void txtNamenGesellschaftenVersicherungsvertreter341_Validated(object sender, EventArgs e)
		{
			mBeraterStatus.getVersicherungsvertreter341().setGesellschaftenNichtAusschliesslichVertreten(
				txtNamenGesellschaftenVersicherungsvertreter341.Text);
			fillGUI();
		}

        /// <summary>
        /// Opens the info box for the Makler group, identified by a key, a title and a context
        /// string.
        /// </summary>
        private void btnMaklerInfo_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBoxBeschraenkungBeratungsgrundlage", "Status", "Beraterdaten");
        }

        private void txtNamenGesellschaftenVersicherungsberater_Validated(object sender, EventArgs e)
        {
            mBeraterStatus.getVersicherungsberater().setGesellschaftenNichtAusschliesslichVertreten(txtNamenGesellschaftenVersicherungsberater.Text);
            fillGUI();
        }

        /// <summary>
        /// Standard designer disposal. The component container exists only if the designer created
        /// one.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so this field stays null and only the
            // base disposal runs.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private IContainer components;
        /// <summary>
        /// Public, like several controls below, so code outside this class can reach it directly.
        /// </summary>
        public UltraGroupBox grpVermittlerStatus;
        private UltraPanel pnlStatus;
        private UltraPanel panel1;
        private UltraGroupBox grpAusschliesslichkeitsvertreter;
        private UltraGroupBox grpMehrfachagent;
        /// <summary>
        /// Unlike the other five detail groups, the designer leaves this group visible. It is
        /// hidden only once RadioButtons_CheckedChanged runs for a non-Makler status.
        /// </summary>
        public UltraGroupBox grpMakler;
        private UltraTextEditor txtNameGesellschaftAusschliesslichkeitsvertreter;
        private UltraLabel lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter;
        private UltraTextEditor txtBezeichnungAgenturAusschliesslichkeitsvertreter;
        private UltraLabel lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter;
        private UltraLabel lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter;
        /// <summary>
        /// Together with rdbInformationKundeMehrfachagent it forms the information pair. Both sit
        /// directly in grpMehrfachagent and map to one model flag.
        /// </summary>
        private RadioButton rdbInformationKundeSeperatesInfoblattMehrfachagent;
        private RadioButton rdbInformationKundeMehrfachagent;
        private UltraTextEditor txtNamenGesellschaftenMehrfachagent;
        private UltraLabel lblTextNachGesellschftenTextfeldMehrfachagent;
        private UltraLabel lblHinweisMakler;
        private UltraLabel lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter;
        private UltraPanel pnlVertretung;
        private RadioButton rdbVertretungNichtAusschliesslichMehrfachagent;
        private RadioButton rdbVertretungAusschliesslichMehrfachagent;
        private UltraLabel lblVertretungGesellschaftenMehrfachagent;
        private UltraLabel lblPflichteingabeHinweisMehrfachagent;
        private UltraLabel lblNameGesellschaftAusschliesslichkeitsvertreterStern;
        private UltraLabel lblBezeichnungAgenturAusschliesslichkeitsvertreterStern;
        private UltraLabel lblPflichteingabeHinweisAusschliesslichkeitsvertreter;
        public InfoButton btnMaklerInfo;
        /// <summary>
        /// Read from the model in fillGUI and written by CheckBoxMakler_Changed. Along with the
        /// label, hint and name box of its section, it is also subject to the Makler visibility
        /// switch in the constructor.
        /// </summary>
        public UltraCheckEditor chkRatMakler;
        public UltraLabel lblNamenGesellschaftenMakler;
        public UltraTextEditor txtNamenGesellschaftenMakler;
        public UltraLabel lblPflichteingabeHinweisMakler;
        public RadioButton rdbVersicherungsberater;
        public RadioButton rdbVersicherungsvertreter;
        public RadioButton rdbMakler;
        public RadioButton rdbMehrfachagent;
        public RadioButton rdbAusschliesslichkeitsvertreter;
        private UltraGroupBox grpVersicherungsvertreter;
        /// <summary>
        /// label1 to label9 are the hint, Vertretung text and name caption labels of the three
        /// detail groups that follow the Mehrfachagent layout, three per group. No code here
        /// changes them after setup.
        /// </summary>
        private UltraLabel label1;
        private UltraPanel pnlVertretungVersicherungsvertreter;
        private RadioButton rdbVertretungNichtAusschliesslichVersicherungsvertreter;
        private RadioButton rdbVertretungAusschliesslichVersicherungsvertreter;
        private UltraLabel label2;
        private UltraLabel label3;
        private UltraTextEditor txtNamenGesellschaftenVersicherungsvertreter;
        private RadioButton rdbInformationKundeSeperatesInfoblattVersicherungsvertreter;
        private RadioButton rdbInformationKundeVersicherungsvertreter;
        private UltraGroupBox grpVersicherungsberater;
        private UltraLabel label4;
        private UltraPanel panel2;
        private RadioButton rdbVertretungNichtAusschliesslichVersicherungsberater;
        private RadioButton rdbVertretungAusschliesslichVersicherungsberater;
        private UltraLabel label5;
        private UltraLabel label6;
        public UltraTextEditor txtNamenGesellschaftenVersicherungsberater;
        private RadioButton rdbInformationKundeSeperatesInfoblattVersicherungsberater;
        private RadioButton rdbInformationKundeVersicherungsberater;
        public RadioButton rdbVersicherungsvertreter341;
        /// <summary>
        /// Its field name starts with gb instead of grp, but the show and fill logic treat it
        /// exactly like the other detail groups.
        /// </summary>
        private UltraGroupBox gbVersicherungsvertreter341;
        private UltraLabel label7;
        private UltraPanel panel3;
        private RadioButton rdbVertretungNichtAusschliesslichVersicherungsvertreter341;
        private RadioButton rdbVertretungAusschliesslichVersicherungsvertreter341;
        private UltraLabel label8;
        private UltraLabel label9;
        public UltraTextEditor txtNamenGesellschaftenVersicherungsvertreter341;
        private RadioButton rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341;
        private RadioButton rdbInformationKundeVersicherungsvertreter341;

        /// <summary>
        /// Builds the control tree. pnlStatus at the top holds grpVermittlerStatus with the six
        /// status buttons, and panel1 below holds the six detail groups, all placed at (15, 11) and
        /// stacked over one another. Every status button shares RadioButtons_CheckedChanged. The
        /// radio buttons inside the groups, the Makler checkbox and the text boxes' Validated
        /// events go to their own section's handler, except that the 341 Vertretung pair wires only
        /// its ausschliesslich button. Load goes to EingabeVermittlerStatusLoad. Layout is
        /// suspended for the whole build and resumed at the end.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(EingabeVermittlerStatus));
            this.grpVermittlerStatus = new UltraGroupBox();
            this.rdbVersicherungsvertreter341 = new RadioButton();
            this.rdbVersicherungsberater = new RadioButton();
            this.rdbVersicherungsvertreter = new RadioButton();
            this.rdbMakler = new RadioButton();
            this.rdbMehrfachagent = new RadioButton();
            this.rdbAusschliesslichkeitsvertreter = new RadioButton();
            this.grpMehrfachagent = new UltraGroupBox();
            this.lblPflichteingabeHinweisMehrfachagent = new UltraLabel();
            this.pnlVertretung = new UltraPanel();
            this.rdbVertretungNichtAusschliesslichMehrfachagent = new RadioButton();
            this.rdbVertretungAusschliesslichMehrfachagent = new RadioButton();
            this.lblVertretungGesellschaftenMehrfachagent = new UltraLabel();
            this.lblTextNachGesellschftenTextfeldMehrfachagent = new UltraLabel();
            this.txtNamenGesellschaftenMehrfachagent = new UltraTextEditor();
            this.rdbInformationKundeSeperatesInfoblattMehrfachagent = new RadioButton();
            this.rdbInformationKundeMehrfachagent = new RadioButton();
            this.grpMakler = new UltraGroupBox();
            this.btnMaklerInfo = new InfoButton();
            this.lblPflichteingabeHinweisMakler = new UltraLabel();
            this.lblNamenGesellschaftenMakler = new UltraLabel();
            this.txtNamenGesellschaftenMakler = new UltraTextEditor();
            this.chkRatMakler = new UltraCheckEditor();
            this.lblHinweisMakler = new UltraLabel();
            this.pnlStatus = new UltraPanel();
            this.panel1 = new UltraPanel();
            this.gbVersicherungsvertreter341 = new UltraGroupBox();
            this.label7 = new UltraLabel();
            this.panel3 = new UltraPanel();
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341 = new RadioButton();
            this.rdbVertretungAusschliesslichVersicherungsvertreter341 = new RadioButton();
            this.label8 = new UltraLabel();
            this.label9 = new UltraLabel();
            this.txtNamenGesellschaftenVersicherungsvertreter341 = new UltraTextEditor();
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341 = new RadioButton();
            this.rdbInformationKundeVersicherungsvertreter341 = new RadioButton();
            this.grpVersicherungsvertreter = new UltraGroupBox();
            this.label1 = new UltraLabel();
            this.pnlVertretungVersicherungsvertreter = new UltraPanel();
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter = new RadioButton();
            this.rdbVertretungAusschliesslichVersicherungsvertreter = new RadioButton();
            this.label2 = new UltraLabel();
            this.label3 = new UltraLabel();
            this.txtNamenGesellschaftenVersicherungsvertreter = new UltraTextEditor();
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter = new RadioButton();
            this.rdbInformationKundeVersicherungsvertreter = new RadioButton();
            this.grpVersicherungsberater = new UltraGroupBox();
            this.label4 = new UltraLabel();
            this.panel2 = new UltraPanel();
            this.rdbVertretungNichtAusschliesslichVersicherungsberater = new RadioButton();
            this.rdbVertretungAusschliesslichVersicherungsberater = new RadioButton();
            this.label5 = new UltraLabel();
            this.label6 = new UltraLabel();
            this.txtNamenGesellschaftenVersicherungsberater = new UltraTextEditor();
            this.rdbInformationKundeSeperatesInfoblattVersicherungsberater = new RadioButton();
            this.rdbInformationKundeVersicherungsberater = new RadioButton();
            this.grpAusschliesslichkeitsvertreter = new UltraGroupBox();
            this.lblPflichteingabeHinweisAusschliesslichkeitsvertreter = new UltraLabel();
            this.lblNameGesellschaftAusschliesslichkeitsvertreterStern = new UltraLabel();
            this.lblBezeichnungAgenturAusschliesslichkeitsvertreterStern = new UltraLabel();
            this.lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter = new UltraLabel();
            this.lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter = new UltraLabel();
            this.txtBezeichnungAgenturAusschliesslichkeitsvertreter = new UltraTextEditor();
            this.lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter = new UltraLabel();
            this.lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter = new UltraLabel();
            this.txtNameGesellschaftAusschliesslichkeitsvertreter = new UltraTextEditor();
            ((ISupportInitialize)(this.grpVermittlerStatus)).BeginInit();
            this.grpVermittlerStatus.SuspendLayout();
            ((ISupportInitialize)(this.grpMehrfachagent)).BeginInit();
            this.grpMehrfachagent.SuspendLayout();
            this.pnlVertretung.ClientArea.SuspendLayout();
            this.pnlVertretung.SuspendLayout();
            ((ISupportInitialize)(this.txtNamenGesellschaftenMehrfachagent)).BeginInit();
            ((ISupportInitialize)(this.grpMakler)).BeginInit();
            this.grpMakler.SuspendLayout();
            ((ISupportInitialize)(this.txtNamenGesellschaftenMakler)).BeginInit();
            ((ISupportInitialize)(this.chkRatMakler)).BeginInit();
            this.pnlStatus.ClientArea.SuspendLayout();
            this.pnlStatus.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((ISupportInitialize)(this.gbVersicherungsvertreter341)).BeginInit();
            this.gbVersicherungsvertreter341.SuspendLayout();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            ((ISupportInitialize)(this.txtNamenGesellschaftenVersicherungsvertreter341)).BeginInit();
            ((ISupportInitialize)(this.grpVersicherungsvertreter)).BeginInit();
            this.grpVersicherungsvertreter.SuspendLayout();
            this.pnlVertretungVersicherungsvertreter.ClientArea.SuspendLayout();
            this.pnlVertretungVersicherungsvertreter.SuspendLayout();
            ((ISupportInitialize)(this.txtNamenGesellschaftenVersicherungsvertreter)).BeginInit();
            ((ISupportInitialize)(this.grpVersicherungsberater)).BeginInit();
            this.grpVersicherungsberater.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((ISupportInitialize)(this.txtNamenGesellschaftenVersicherungsberater)).BeginInit();
            ((ISupportInitialize)(this.grpAusschliesslichkeitsvertreter)).BeginInit();
            this.grpAusschliesslichkeitsvertreter.SuspendLayout();
            ((ISupportInitialize)(this.txtBezeichnungAgenturAusschliesslichkeitsvertreter)).BeginInit();
            ((ISupportInitialize)(this.txtNameGesellschaftAusschliesslichkeitsvertreter)).BeginInit();
            this.SuspendLayout();
            // 
            // grpVermittlerStatus
            // 
            this.grpVermittlerStatus.Controls.Add(this.rdbVersicherungsvertreter341);
            this.grpVermittlerStatus.Controls.Add(this.rdbVersicherungsberater);
            this.grpVermittlerStatus.Controls.Add(this.rdbVersicherungsvertreter);
            this.grpVermittlerStatus.Controls.Add(this.rdbMakler);
            this.grpVermittlerStatus.Controls.Add(this.rdbMehrfachagent);
            this.grpVermittlerStatus.Controls.Add(this.rdbAusschliesslichkeitsvertreter);
            this.grpVermittlerStatus.Location = new Point(15, 15);
            this.grpVermittlerStatus.Name = "grpVermittlerStatus";
            this.grpVermittlerStatus.Padding = new Padding(15, 20, 15, 20);
            this.grpVermittlerStatus.Size = new Size(460, 217);
            this.grpVermittlerStatus.TabIndex = 0;
            this.grpVermittlerStatus.Text = "Vermittlerstatus";
            // 
            // rdbVersicherungsvertreter341
            // 
            this.rdbVersicherungsvertreter341.CheckAlign = ContentAlignment.MiddleRight;
            this.rdbVersicherungsvertreter341.Location = new Point(18, 126);
            this.rdbVersicherungsvertreter341.Name = "rdbVersicherungsvertreter341";
            this.rdbVersicherungsvertreter341.Size = new Size(424, 24);
            this.rdbVersicherungsvertreter341.TabIndex = 5;
            this.rdbVersicherungsvertreter341.TabStop = true;
            this.rdbVersicherungsvertreter341.Text = "- Versicherungsvertreter nach § 34d Abs. 1 GewO";
            this.rdbVersicherungsvertreter341.CheckedChanged += new EventHandler(this.RadioButtons_CheckedChanged);
            // 
            // rdbVersicherungsberater
            // 
            this.rdbVersicherungsberater.CheckAlign = ContentAlignment.MiddleRight;
            this.rdbVersicherungsberater.Location = new Point(18, 186);
            this.rdbVersicherungsberater.Name = "rdbVersicherungsberater";
            this.rdbVersicherungsberater.Size = new Size(424, 24);
            this.rdbVersicherungsberater.TabIndex = 4;
            this.rdbVersicherungsberater.TabStop = true;
            this.rdbVersicherungsberater.Text = "- Versicherungsberater nach § 34e Abs.1 GewO";
            this.rdbVersicherungsberater.CheckedChanged += new EventHandler(this.RadioButtons_CheckedChanged);
            // 
            // rdbVersicherungsvertreter
            // 
            this.rdbVersicherungsvertreter.CheckAlign = ContentAlignment.MiddleRight;
            this.rdbVersicherungsvertreter.Location = new Point(18, 156);
            this.rdbVersicherungsvertreter.Name = "rdbVersicherungsvertreter";
            this.rdbVersicherungsvertreter.Size = new Size(424, 24);
            this.rdbVersicherungsvertreter.TabIndex = 3;
            this.rdbVersicherungsvertreter.TabStop = true;
            this.rdbVersicherungsvertreter.Text = "- Produktakzessorischer Versicherungsvertreter nach § 34d Abs.3 GewO";
            this.rdbVersicherungsvertreter.CheckedChanged += new EventHandler(this.RadioButtons_CheckedChanged);
            // 
            // rdbMakler
            // 
            this.rdbMakler.CheckAlign = ContentAlignment.MiddleRight;
            this.rdbMakler.Location = new Point(18, 96);
            this.rdbMakler.Name = "rdbMakler";
            this.rdbMakler.Size = new Size(424, 24);
            this.rdbMakler.TabIndex = 2;
            this.rdbMakler.TabStop = true;
            this.rdbMakler.Text = "- Makler nach § 34d Abs. 1 GewO";
            this.rdbMakler.CheckedChanged += new EventHandler(this.RadioButtons_CheckedChanged);
            // 
            // rdbMehrfachagent
            // 
            this.rdbMehrfachagent.CheckAlign = ContentAlignment.MiddleRight;
            this.rdbMehrfachagent.Location = new Point(18, 66);
            this.rdbMehrfachagent.Name = "rdbMehrfachagent";
            this.rdbMehrfachagent.Size = new Size(424, 24);
            this.rdbMehrfachagent.TabIndex = 1;
            this.rdbMehrfachagent.TabStop = true;
            this.rdbMehrfachagent.Text = "- Mehrfachagent nach § 34d Abs. 1 GewO";
            this.rdbMehrfachagent.CheckedChanged += new EventHandler(this.RadioButtons_CheckedChanged);
            // 
            // rdbAusschliesslichkeitsvertreter
            // 
            this.rdbAusschliesslichkeitsvertreter.CheckAlign = ContentAlignment.MiddleRight;
            this.rdbAusschliesslichkeitsvertreter.Location = new Point(18, 36);
            this.rdbAusschliesslichkeitsvertreter.Name = "rdbAusschliesslichkeitsvertreter";
            this.rdbAusschliesslichkeitsvertreter.Size = new Size(424, 24);
            this.rdbAusschliesslichkeitsvertreter.TabIndex = 0;
            this.rdbAusschliesslichkeitsvertreter.TabStop = true;
            this.rdbAusschliesslichkeitsvertreter.Text = "- Gebundener Versicherungsvertreter nach § 34d Abs. 4 GewO \r\n";
            this.rdbAusschliesslichkeitsvertreter.CheckedChanged += new EventHandler(this.RadioButtons_CheckedChanged);
            // 
            // grpMehrfachagent
            // 
            this.grpMehrfachagent.Controls.Add(this.lblPflichteingabeHinweisMehrfachagent);
            this.grpMehrfachagent.Controls.Add(this.pnlVertretung);
            this.grpMehrfachagent.Controls.Add(this.lblVertretungGesellschaftenMehrfachagent);
            this.grpMehrfachagent.Controls.Add(this.lblTextNachGesellschftenTextfeldMehrfachagent);
            this.grpMehrfachagent.Controls.Add(this.txtNamenGesellschaftenMehrfachagent);
            this.grpMehrfachagent.Controls.Add(this.rdbInformationKundeSeperatesInfoblattMehrfachagent);
            this.grpMehrfachagent.Controls.Add(this.rdbInformationKundeMehrfachagent);
            this.grpMehrfachagent.Location = new Point(15, 11);
            this.grpMehrfachagent.Name = "grpMehrfachagent";
            this.grpMehrfachagent.Padding = new Padding(15, 20, 15, 20);
            this.grpMehrfachagent.Size = new Size(953, 200);
            this.grpMehrfachagent.TabIndex = 0;
            this.grpMehrfachagent.Text = "Mehrfachagent";
            this.grpMehrfachagent.Visible = false;
            // 
            // lblPflichteingabeHinweisMehrfachagent
            // 
            this.lblPflichteingabeHinweisMehrfachagent.Location = new Point(34, 173);
            this.lblPflichteingabeHinweisMehrfachagent.Name = "lblPflichteingabeHinweisMehrfachagent";
            this.lblPflichteingabeHinweisMehrfachagent.Size = new Size(389, 21);
            this.lblPflichteingabeHinweisMehrfachagent.TabIndex = 44;
            this.lblPflichteingabeHinweisMehrfachagent.Text = "Die mit * gekennzeichneten Zeilen sind Pflichteingaben";
            // 
            // pnlVertretung
            // 
            this.pnlVertretung.ClientArea.Controls.Add(this.rdbVertretungNichtAusschliesslichMehrfachagent);
            this.pnlVertretung.ClientArea.Controls.Add(this.rdbVertretungAusschliesslichMehrfachagent);
            this.pnlVertretung.Location = new Point(283, 135);
            this.pnlVertretung.Name = "pnlVertretung";
            this.pnlVertretung.Size = new Size(280, 19);
            this.pnlVertretung.TabIndex = 5;
            // 
            // rdbVertretungNichtAusschliesslichMehrfachagent
            // 
            this.rdbVertretungNichtAusschliesslichMehrfachagent.AutoSize = true;
            this.rdbVertretungNichtAusschliesslichMehrfachagent.Location = new Point(136, 0);
            this.rdbVertretungNichtAusschliesslichMehrfachagent.Name = "rdbVertretungNichtAusschliesslichMehrfachagent";
            this.rdbVertretungNichtAusschliesslichMehrfachagent.Size = new Size(117, 17);
            this.rdbVertretungNichtAusschliesslichMehrfachagent.TabIndex = 1;
            this.rdbVertretungNichtAusschliesslichMehrfachagent.TabStop = true;
            this.rdbVertretungNichtAusschliesslichMehrfachagent.Text = "nicht ausschließlich";
            this.rdbVertretungNichtAusschliesslichMehrfachagent.CheckedChanged += new EventHandler(this.RadioButtonsMehrfachagentVertretungsart_Changed);
            // 
            // rdbVertretungAusschliesslichMehrfachagent
            // 
            this.rdbVertretungAusschliesslichMehrfachagent.AutoSize = true;
            this.rdbVertretungAusschliesslichMehrfachagent.Location = new Point(0, 0);
            this.rdbVertretungAusschliesslichMehrfachagent.Name = "rdbVertretungAusschliesslichMehrfachagent";
            this.rdbVertretungAusschliesslichMehrfachagent.Size = new Size(91, 17);
            this.rdbVertretungAusschliesslichMehrfachagent.TabIndex = 0;
            this.rdbVertretungAusschliesslichMehrfachagent.TabStop = true;
            this.rdbVertretungAusschliesslichMehrfachagent.Text = "ausschließlich";
            this.rdbVertretungAusschliesslichMehrfachagent.CheckedChanged += new EventHandler(this.RadioButtonsMehrfachagentVertretungsart_Changed);
            // 
            // lblVertretungGesellschaftenMehrfachagent
            // 
            this.lblVertretungGesellschaftenMehrfachagent.AutoSize = true;
            this.lblVertretungGesellschaftenMehrfachagent.Location = new Point(34, 137);
            this.lblVertretungGesellschaftenMehrfachagent.Name = "lblVertretungGesellschaftenMehrfachagent";
            this.lblVertretungGesellschaftenMehrfachagent.Size = new Size(205, 13);
            this.lblVertretungGesellschaftenMehrfachagent.TabIndex = 4;
            this.lblVertretungGesellschaftenMehrfachagent.Text = "Ich vertrete die genannten Gesellschaften";
            // 
            // lblTextNachGesellschftenTextfeldMehrfachagent
            // 
            this.lblTextNachGesellschftenTextfeldMehrfachagent.Location = new Point(435, 56);
            this.lblTextNachGesellschftenTextfeldMehrfachagent.Name = "lblTextNachGesellschftenTextfeldMehrfachagent";
            this.lblTextNachGesellschftenTextfeldMehrfachagent.Size = new Size(161, 21);
            this.lblTextNachGesellschftenTextfeldMehrfachagent.TabIndex = 3;
            this.lblTextNachGesellschftenTextfeldMehrfachagent.Text = "(Namen, Gesellschaften) *";
            // 
            // txtNamenGesellschaftenMehrfachagent
            // 
            this.txtNamenGesellschaftenMehrfachagent.Location = new Point(37, 56);
            this.txtNamenGesellschaftenMehrfachagent.Name = "txtNamenGesellschaftenMehrfachagent";
            this.txtNamenGesellschaftenMehrfachagent.Size = new Size(392, 21);
            this.txtNamenGesellschaftenMehrfachagent.TabIndex = 1;
            this.txtNamenGesellschaftenMehrfachagent.Validated += new EventHandler(this.txtNamenGesellschaftenMehrfachagent_Validated);
            // 
            // rdbInformationKundeSeperatesInfoblattMehrfachagent
            // 
            this.rdbInformationKundeSeperatesInfoblattMehrfachagent.AutoSize = true;
            this.rdbInformationKundeSeperatesInfoblattMehrfachagent.Location = new Point(18, 93);
            this.rdbInformationKundeSeperatesInfoblattMehrfachagent.Name = "rdbInformationKundeSeperatesInfoblattMehrfachagent";
            this.rdbInformationKundeSeperatesInfoblattMehrfachagent.Size = new Size(426, 30);
            this.rdbInformationKundeSeperatesInfoblattMehrfachagent.TabIndex = 3;
            this.rdbInformationKundeSeperatesInfoblattMehrfachagent.Text = "Der Kunde wurde darüber informiert, dass ich mehrere Gesellschaften vertrete.\r\nDie Namen der Gesellschaften wurden in einem separaten Informationsblatt mitgeteilt.";
            this.rdbInformationKundeSeperatesInfoblattMehrfachagent.CheckedChanged += new EventHandler(this.RadioButtonsMehrfachagent_Changed);
            // 
            // rdbInformationKundeMehrfachagent
            // 
            this.rdbInformationKundeMehrfachagent.AutoSize = true;
            this.rdbInformationKundeMehrfachagent.Location = new Point(18, 37);
            this.rdbInformationKundeMehrfachagent.Name = "rdbInformationKundeMehrfachagent";
            this.rdbInformationKundeMehrfachagent.Size = new Size(461, 17);
            this.rdbInformationKundeMehrfachagent.TabIndex = 0;
            this.rdbInformationKundeMehrfachagent.Text = "Der Kunde wurde darüber informiert, dass ich folgende Versicherungsgesellschaften vertrete:";
            this.rdbInformationKundeMehrfachagent.CheckedChanged += new EventHandler(this.RadioButtonsMehrfachagent_Changed);
            // 
            // grpMakler
            // 
            this.grpMakler.Controls.Add(this.btnMaklerInfo);
            this.grpMakler.Controls.Add(this.lblPflichteingabeHinweisMakler);
            this.grpMakler.Controls.Add(this.lblNamenGesellschaftenMakler);
            this.grpMakler.Controls.Add(this.txtNamenGesellschaftenMakler);
            this.grpMakler.Controls.Add(this.chkRatMakler);
            this.grpMakler.Controls.Add(this.lblHinweisMakler);
            this.grpMakler.Location = new Point(15, 11);
            this.grpMakler.Name = "grpMakler";
            this.grpMakler.Padding = new Padding(15, 20, 15, 20);
            this.grpMakler.Size = new Size(953, 200);
            this.grpMakler.TabIndex = 1;
            this.grpMakler.Text = "Makler";
            // 
            // btnMaklerInfo
            // 
            this.btnMaklerInfo.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnMaklerInfo.BackColor = Color.Red;
            this.btnMaklerInfo.ForeColor = Color.Red;
            this.btnMaklerInfo.Location = new Point(923, 13);
            this.btnMaklerInfo.Name = "btnMaklerInfo";
            this.btnMaklerInfo.Size = new Size(22, 22);
            this.btnMaklerInfo.TabIndex = 46;
            this.btnMaklerInfo.TabStop = false;
            this.btnMaklerInfo.Tag = "infoButton";
            this.btnMaklerInfo.Click += new EventHandler(this.btnMaklerInfo_Click);
            // 
            // lblPflichteingabeHinweisMakler
            // 
            this.lblPflichteingabeHinweisMakler.Location = new Point(34, 142);
            this.lblPflichteingabeHinweisMakler.Name = "lblPflichteingabeHinweisMakler";
            this.lblPflichteingabeHinweisMakler.Size = new Size(389, 21);
            this.lblPflichteingabeHinweisMakler.TabIndex = 44;
            this.lblPflichteingabeHinweisMakler.Text = "Die mit * gekennzeichneten Zeilen sind Pflichteingaben";
            // 
            // lblNamenGesellschaftenMakler
            // 
            this.lblNamenGesellschaftenMakler.Location = new Point(435, 111);
            this.lblNamenGesellschaftenMakler.Name = "lblNamenGesellschaftenMakler";
            this.lblNamenGesellschaftenMakler.Size = new Size(161, 21);
            this.lblNamenGesellschaftenMakler.TabIndex = 5;
            this.lblNamenGesellschaftenMakler.Text = "(Namen, Gesellschaften)   *";
            // 
            // txtNamenGesellschaftenMakler
            // 
            this.txtNamenGesellschaftenMakler.Location = new Point(37, 111);
            this.txtNamenGesellschaftenMakler.Name = "txtNamenGesellschaftenMakler";
            this.txtNamenGesellschaftenMakler.Size = new Size(392, 21);
            this.txtNamenGesellschaftenMakler.TabIndex = 4;
            this.txtNamenGesellschaftenMakler.Validated += new EventHandler(this.txtNamenGesellschaftenMakler_Validated);
            // 
            // chkRatMakler
            // 
            this.chkRatMakler.AutoSize = true;
            this.chkRatMakler.Location = new Point(18, 71);
            this.chkRatMakler.Name = "chkRatMakler";
            this.chkRatMakler.Size = new Size(705, 30);
            this.chkRatMakler.TabIndex = 1;
            this.chkRatMakler.Text = resources.GetString("chkRatMakler.Text");
            this.chkRatMakler.CheckedChanged += new EventHandler(this.CheckBoxMakler_Changed);
            // 
            // lblHinweisMakler
            // 
            this.lblHinweisMakler.AutoSize = true;
            this.lblHinweisMakler.Location = new Point(18, 34);
            this.lblHinweisMakler.Name = "lblHinweisMakler";
            this.lblHinweisMakler.Size = new Size(782, 26);
            this.lblHinweisMakler.TabIndex = 0;
            this.lblHinweisMakler.Text = resources.GetString("lblHinweisMakler.Text");
            // 
            // pnlStatus
            // 
            this.pnlStatus.ClientArea.Controls.Add(this.grpVermittlerStatus);
            this.pnlStatus.Location = new Point(0, 0);
            this.pnlStatus.Name = "pnlStatus";
            this.pnlStatus.Padding = new Padding(15);
            this.pnlStatus.Size = new Size(490, 247);
            this.pnlStatus.TabIndex = 0;
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.gbVersicherungsvertreter341);
            this.panel1.ClientArea.Controls.Add(this.grpVersicherungsvertreter);
            this.panel1.ClientArea.Controls.Add(this.grpMakler);
            this.panel1.ClientArea.Controls.Add(this.grpVersicherungsberater);
            this.panel1.ClientArea.Controls.Add(this.grpMehrfachagent);
            this.panel1.ClientArea.Controls.Add(this.grpAusschliesslichkeitsvertreter);
            this.panel1.Location = new Point(0, 238);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new Padding(15);
            this.panel1.Size = new Size(980, 217);
            this.panel1.TabIndex = 2;
            // 
            // gbVersicherungsvertreter341
            // 
            this.gbVersicherungsvertreter341.Controls.Add(this.label7);
            this.gbVersicherungsvertreter341.Controls.Add(this.panel3);
            this.gbVersicherungsvertreter341.Controls.Add(this.label8);
            this.gbVersicherungsvertreter341.Controls.Add(this.label9);
            this.gbVersicherungsvertreter341.Controls.Add(this.txtNamenGesellschaftenVersicherungsvertreter341);
            this.gbVersicherungsvertreter341.Controls.Add(this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341);
            this.gbVersicherungsvertreter341.Controls.Add(this.rdbInformationKundeVersicherungsvertreter341);
            this.gbVersicherungsvertreter341.Location = new Point(15, 11);
            this.gbVersicherungsvertreter341.Name = "gbVersicherungsvertreter341";
            this.gbVersicherungsvertreter341.Padding = new Padding(15, 20, 15, 20);
            this.gbVersicherungsvertreter341.Size = new Size(953, 200);
            this.gbVersicherungsvertreter341.TabIndex = 46;
            this.gbVersicherungsvertreter341.Text = "Versicherungsvertreter nach § 34d Abs. 1 GewO";
            this.gbVersicherungsvertreter341.Visible = false;
            // 
            // label7
            // 
            this.label7.Location = new Point(34, 173);
            this.label7.Name = "label7";
            this.label7.Size = new Size(389, 21);
            this.label7.TabIndex = 44;
            this.label7.Text = "Die mit * gekennzeichneten Zeilen sind Pflichteingaben";
            // 
            // panel3
            // 
            this.panel3.ClientArea.Controls.Add(this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341);
            this.panel3.ClientArea.Controls.Add(this.rdbVertretungAusschliesslichVersicherungsvertreter341);
            this.panel3.Location = new Point(283, 135);
            this.panel3.Name = "panel3";
            this.panel3.Size = new Size(280, 19);
            this.panel3.TabIndex = 5;
            // 
            // rdbVertretungNichtAusschliesslichVersicherungsvertreter341
            // 
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341.AutoSize = true;
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341.Location = new Point(136, 0);
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341.Name = "rdbVertretungNichtAusschliesslichVersicherungsvertreter341";
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341.Size = new Size(117, 17);
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341.TabIndex = 1;
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341.TabStop = true;
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter341.Text = "nicht ausschließlich";
            // 
            // rdbVertretungAusschliesslichVersicherungsvertreter341
            // 
            this.rdbVertretungAusschliesslichVersicherungsvertreter341.AutoSize = true;
            this.rdbVertretungAusschliesslichVersicherungsvertreter341.Location = new Point(0, 0);
            this.rdbVertretungAusschliesslichVersicherungsvertreter341.Name = "rdbVertretungAusschliesslichVersicherungsvertreter341";
            this.rdbVertretungAusschliesslichVersicherungsvertreter341.Size = new Size(91, 17);
            this.rdbVertretungAusschliesslichVersicherungsvertreter341.TabIndex = 0;
            this.rdbVertretungAusschliesslichVersicherungsvertreter341.TabStop = true;
            this.rdbVertretungAusschliesslichVersicherungsvertreter341.Text = "ausschließlich";
            this.rdbVertretungAusschliesslichVersicherungsvertreter341.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsvertreter341Vertretungsart_Changed);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new Point(34, 137);
            this.label8.Name = "label8";
            this.label8.Size = new Size(205, 13);
            this.label8.TabIndex = 4;
            this.label8.Text = "Ich vertrete die genannten Gesellschaften";
            // 
            // label9
            // 
            this.label9.Location = new Point(435, 56);
            this.label9.Name = "label9";
            this.label9.Size = new Size(161, 21);
            this.label9.TabIndex = 3;
            this.label9.Text = "(Namen, Gesellschaften) *";
            // 
            // txtNamenGesellschaftenVersicherungsvertreter341
            // 
            this.txtNamenGesellschaftenVersicherungsvertreter341.Location = new Point(37, 56);
            this.txtNamenGesellschaftenVersicherungsvertreter341.Name = "txtNamenGesellschaftenVersicherungsvertreter341";
            this.txtNamenGesellschaftenVersicherungsvertreter341.Size = new Size(392, 21);
            this.txtNamenGesellschaftenVersicherungsvertreter341.TabIndex = 1;
            this.txtNamenGesellschaftenVersicherungsvertreter341.Validated += new EventHandler(this.txtNamenGesellschaftenVersicherungsvertreter341_Validated);
            // 
            // rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341
            // 
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.AutoSize = true;
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.Location = new Point(18, 93);
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.Name = "rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341";
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.Size = new Size(426, 30);
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.TabIndex = 3;
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.Text = "Der Kunde wurde darüber informiert, dass ich mehrere Gesellschaften vertrete.\r\nDie Namen der Gesellschaften wurden in einem separaten Informationsblatt mitgeteilt.";
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter341.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsvertreter341_Changed);
            // 
            // rdbInformationKundeVersicherungsvertreter341
            // 
            this.rdbInformationKundeVersicherungsvertreter341.AutoSize = true;
            this.rdbInformationKundeVersicherungsvertreter341.Location = new Point(18, 37);
            this.rdbInformationKundeVersicherungsvertreter341.Name = "rdbInformationKundeVersicherungsvertreter341";
            this.rdbInformationKundeVersicherungsvertreter341.Size = new Size(461, 17);
            this.rdbInformationKundeVersicherungsvertreter341.TabIndex = 0;
            this.rdbInformationKundeVersicherungsvertreter341.Text = "Der Kunde wurde darüber informiert, dass ich folgende Versicherungsgesellschaften vertrete:";
            this.rdbInformationKundeVersicherungsvertreter341.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsvertreter341_Changed);
            // 
            // grpVersicherungsvertreter
            // 
            this.grpVersicherungsvertreter.Controls.Add(this.label1);
            this.grpVersicherungsvertreter.Controls.Add(this.pnlVertretungVersicherungsvertreter);
            this.grpVersicherungsvertreter.Controls.Add(this.label2);
            this.grpVersicherungsvertreter.Controls.Add(this.label3);
            this.grpVersicherungsvertreter.Controls.Add(this.txtNamenGesellschaftenVersicherungsvertreter);
            this.grpVersicherungsvertreter.Controls.Add(this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter);
            this.grpVersicherungsvertreter.Controls.Add(this.rdbInformationKundeVersicherungsvertreter);
            this.grpVersicherungsvertreter.Location = new Point(15, 11);
            this.grpVersicherungsvertreter.Name = "grpVersicherungsvertreter";
            this.grpVersicherungsvertreter.Padding = new Padding(15, 20, 15, 20);
            this.grpVersicherungsvertreter.Size = new Size(953, 200);
            this.grpVersicherungsvertreter.TabIndex = 1;
            this.grpVersicherungsvertreter.Text = "Produktakzessorischer Versicherungsvertreter ";
            this.grpVersicherungsvertreter.Visible = false;
            // 
            // label1
            // 
            this.label1.Location = new Point(34, 173);
            this.label1.Name = "label1";
            this.label1.Size = new Size(389, 21);
            this.label1.TabIndex = 44;
            this.label1.Text = "Die mit * gekennzeichneten Zeilen sind Pflichteingaben";
            // 
            // pnlVertretungVersicherungsvertreter
            // 
            this.pnlVertretungVersicherungsvertreter.ClientArea.Controls.Add(this.rdbVertretungNichtAusschliesslichVersicherungsvertreter);
            this.pnlVertretungVersicherungsvertreter.ClientArea.Controls.Add(this.rdbVertretungAusschliesslichVersicherungsvertreter);
            this.pnlVertretungVersicherungsvertreter.Location = new Point(283, 135);
            this.pnlVertretungVersicherungsvertreter.Name = "pnlVertretungVersicherungsvertreter";
            this.pnlVertretungVersicherungsvertreter.Size = new Size(280, 19);
            this.pnlVertretungVersicherungsvertreter.TabIndex = 5;
            // 
            // rdbVertretungNichtAusschliesslichVersicherungsvertreter
            // 
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter.AutoSize = true;
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter.Location = new Point(136, 0);
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter.Name = "rdbVertretungNichtAusschliesslichVersicherungsvertreter";
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter.Size = new Size(117, 17);
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter.TabIndex = 1;
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter.TabStop = true;
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter.Text = "nicht ausschließlich";
            this.rdbVertretungNichtAusschliesslichVersicherungsvertreter.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsvertreterVertretungsart_Changed);
            // 
            // rdbVertretungAusschliesslichVersicherungsvertreter
            // 
            this.rdbVertretungAusschliesslichVersicherungsvertreter.AutoSize = true;
            this.rdbVertretungAusschliesslichVersicherungsvertreter.Location = new Point(0, 0);
            this.rdbVertretungAusschliesslichVersicherungsvertreter.Name = "rdbVertretungAusschliesslichVersicherungsvertreter";
            this.rdbVertretungAusschliesslichVersicherungsvertreter.Size = new Size(91, 17);
            this.rdbVertretungAusschliesslichVersicherungsvertreter.TabIndex = 0;
            this.rdbVertretungAusschliesslichVersicherungsvertreter.TabStop = true;
            this.rdbVertretungAusschliesslichVersicherungsvertreter.Text = "ausschließlich";
            this.rdbVertretungAusschliesslichVersicherungsvertreter.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsvertreterVertretungsart_Changed);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new Point(34, 137);
            this.label2.Name = "label2";
            this.label2.Size = new Size(205, 13);
            this.label2.TabIndex = 4;
            this.label2.Text = "Ich vertrete die genannten Gesellschaften";
            // 
            // label3
            // 
            this.label3.Location = new Point(435, 56);
            this.label3.Name = "label3";
            this.label3.Size = new Size(161, 21);
            this.label3.TabIndex = 3;
            this.label3.Text = "(Namen, Gesellschaften) *";
            // 
            // txtNamenGesellschaftenVersicherungsvertreter
            // 
            this.txtNamenGesellschaftenVersicherungsvertreter.Location = new Point(37, 56);
            this.txtNamenGesellschaftenVersicherungsvertreter.Name = "txtNamenGesellschaftenVersicherungsvertreter";
            this.txtNamenGesellschaftenVersicherungsvertreter.Size = new Size(392, 21);
            this.txtNamenGesellschaftenVersicherungsvertreter.TabIndex = 1;
            this.txtNamenGesellschaftenVersicherungsvertreter.Validated += new EventHandler(this.txtNamenGesellschaftenVersicherungsvertreter_Validated);
            // 
            // rdbInformationKundeSeperatesInfoblattVersicherungsvertreter
            // 
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.AutoSize = true;
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.Location = new Point(18, 93);
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.Name = "rdbInformationKundeSeperatesInfoblattVersicherungsvertreter";
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.Size = new Size(426, 30);
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.TabIndex = 3;
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.Text = "Der Kunde wurde darüber informiert, dass ich mehrere Gesellschaften vertrete.\r\nDie Namen der Gesellschaften wurden in einem separaten Informationsblatt mitgeteilt.";
            this.rdbInformationKundeSeperatesInfoblattVersicherungsvertreter.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsvertreter_Changed);
            // 
            // rdbInformationKundeVersicherungsvertreter
            // 
            this.rdbInformationKundeVersicherungsvertreter.AutoSize = true;
            this.rdbInformationKundeVersicherungsvertreter.Location = new Point(18, 37);
            this.rdbInformationKundeVersicherungsvertreter.Name = "rdbInformationKundeVersicherungsvertreter";
            this.rdbInformationKundeVersicherungsvertreter.Size = new Size(461, 17);
            this.rdbInformationKundeVersicherungsvertreter.TabIndex = 0;
            this.rdbInformationKundeVersicherungsvertreter.Text = "Der Kunde wurde darüber informiert, dass ich folgende Versicherungsgesellschaften vertrete:";
            this.rdbInformationKundeVersicherungsvertreter.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsvertreter_Changed);
            // 
            // grpVersicherungsberater
            // 
            this.grpVersicherungsberater.Controls.Add(this.label4);
            this.grpVersicherungsberater.Controls.Add(this.panel2);
            this.grpVersicherungsberater.Controls.Add(this.label5);
            this.grpVersicherungsberater.Controls.Add(this.label6);
            this.grpVersicherungsberater.Controls.Add(this.txtNamenGesellschaftenVersicherungsberater);
            this.grpVersicherungsberater.Controls.Add(this.rdbInformationKundeSeperatesInfoblattVersicherungsberater);
            this.grpVersicherungsberater.Controls.Add(this.rdbInformationKundeVersicherungsberater);
            this.grpVersicherungsberater.Location = new Point(15, 11);
            this.grpVersicherungsberater.Name = "grpVersicherungsberater";
            this.grpVersicherungsberater.Padding = new Padding(15, 20, 15, 20);
            this.grpVersicherungsberater.Size = new Size(953, 200);
            this.grpVersicherungsberater.TabIndex = 45;
            this.grpVersicherungsberater.Text = "Versicherungsberater";
            this.grpVersicherungsberater.Visible = false;
            // 
            // label4
            // 
            this.label4.Location = new Point(34, 173);
            this.label4.Name = "label4";
            this.label4.Size = new Size(389, 21);
            this.label4.TabIndex = 44;
            this.label4.Text = "Die mit * gekennzeichneten Zeilen sind Pflichteingaben";
            // 
            // panel2
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbVertretungNichtAusschliesslichVersicherungsberater);
            this.panel2.ClientArea.Controls.Add(this.rdbVertretungAusschliesslichVersicherungsberater);
            this.panel2.Location = new Point(283, 135);
            this.panel2.Name = "panel2";
            this.panel2.Size = new Size(280, 19);
            this.panel2.TabIndex = 5;
            // 
            // rdbVertretungNichtAusschliesslichVersicherungsberater
            // 
            this.rdbVertretungNichtAusschliesslichVersicherungsberater.AutoSize = true;
            this.rdbVertretungNichtAusschliesslichVersicherungsberater.Location = new Point(136, 0);
            this.rdbVertretungNichtAusschliesslichVersicherungsberater.Name = "rdbVertretungNichtAusschliesslichVersicherungsberater";
            this.rdbVertretungNichtAusschliesslichVersicherungsberater.Size = new Size(117, 17);
            this.rdbVertretungNichtAusschliesslichVersicherungsberater.TabIndex = 1;
            this.rdbVertretungNichtAusschliesslichVersicherungsberater.TabStop = true;
            this.rdbVertretungNichtAusschliesslichVersicherungsberater.Text = "nicht ausschließlich";
            this.rdbVertretungNichtAusschliesslichVersicherungsberater.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsberaterVertretungsart_Changed);
            // 
            // rdbVertretungAusschliesslichVersicherungsberater
            // 
            this.rdbVertretungAusschliesslichVersicherungsberater.AutoSize = true;
            this.rdbVertretungAusschliesslichVersicherungsberater.Location = new Point(0, 0);
            this.rdbVertretungAusschliesslichVersicherungsberater.Name = "rdbVertretungAusschliesslichVersicherungsberater";
            this.rdbVertretungAusschliesslichVersicherungsberater.Size = new Size(91, 17);
            this.rdbVertretungAusschliesslichVersicherungsberater.TabIndex = 0;
            this.rdbVertretungAusschliesslichVersicherungsberater.TabStop = true;
            this.rdbVertretungAusschliesslichVersicherungsberater.Text = "ausschließlich";
            this.rdbVertretungAusschliesslichVersicherungsberater.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsberaterVertretungsart_Changed);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new Point(34, 137);
            this.label5.Name = "label5";
            this.label5.Size = new Size(205, 13);
            this.label5.TabIndex = 4;
            this.label5.Text = "Ich vertrete die genannten Gesellschaften";
            // 
            // label6
            // 
            this.label6.Location = new Point(435, 56);
            this.label6.Name = "label6";
            this.label6.Size = new Size(161, 21);
            this.label6.TabIndex = 3;
            this.label6.Text = "(Namen, Gesellschaften) *";
            // 
            // txtNamenGesellschaftenVersicherungsberater
            // 
            this.txtNamenGesellschaftenVersicherungsberater.Location = new Point(37, 56);
            this.txtNamenGesellschaftenVersicherungsberater.Name = "txtNamenGesellschaftenVersicherungsberater";
            this.txtNamenGesellschaftenVersicherungsberater.Size = new Size(392, 21);
            this.txtNamenGesellschaftenVersicherungsberater.TabIndex = 1;
            this.txtNamenGesellschaftenVersicherungsberater.Validated += new EventHandler(this.txtNamenGesellschaftenVersicherungsberater_Validated);
            // 
            // rdbInformationKundeSeperatesInfoblattVersicherungsberater
            // 
            this.rdbInformationKundeSeperatesInfoblattVersicherungsberater.AutoSize = true;
            this.rdbInformationKundeSeperatesInfoblattVersicherungsberater.Location = new Point(18, 93);
            this.rdbInformationKundeSeperatesInfoblattVersicherungsberater.Name = "rdbInformationKundeSeperatesInfoblattVersicherungsberater";
            this.rdbInformationKundeSeperatesInfoblattVersicherungsberater.Size = new Size(426, 30);
            this.rdbInformationKundeSeperatesInfoblattVersicherungsberater.TabIndex = 3;
            this.rdbInformationKundeSeperatesInfoblattVersicherungsberater.Text = "Der Kunde wurde darüber informiert, dass ich mehrere Gesellschaften vertrete.\r\nDie Namen der Gesellschaften wurden in einem separaten Informationsblatt mitgeteilt.";
            this.rdbInformationKundeSeperatesInfoblattVersicherungsberater.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsberater_Changed);
            // 
            // rdbInformationKundeVersicherungsberater
            // 
            this.rdbInformationKundeVersicherungsberater.AutoSize = true;
            this.rdbInformationKundeVersicherungsberater.Location = new Point(18, 37);
            this.rdbInformationKundeVersicherungsberater.Name = "rdbInformationKundeVersicherungsberater";
            this.rdbInformationKundeVersicherungsberater.Size = new Size(461, 17);
            this.rdbInformationKundeVersicherungsberater.TabIndex = 0;
            this.rdbInformationKundeVersicherungsberater.Text = "Der Kunde wurde darüber informiert, dass ich folgende Versicherungsgesellschaften vertrete:";
            this.rdbInformationKundeVersicherungsberater.CheckedChanged += new EventHandler(this.RadioButtonsVersicherungsberater_Changed);
            // 
            // grpAusschliesslichkeitsvertreter
            // 
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.lblPflichteingabeHinweisAusschliesslichkeitsvertreter);
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.lblNameGesellschaftAusschliesslichkeitsvertreterStern);
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.lblBezeichnungAgenturAusschliesslichkeitsvertreterStern);
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter);
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter);
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.txtBezeichnungAgenturAusschliesslichkeitsvertreter);
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter);
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter);
            this.grpAusschliesslichkeitsvertreter.Controls.Add(this.txtNameGesellschaftAusschliesslichkeitsvertreter);
            this.grpAusschliesslichkeitsvertreter.Location = new Point(15, 11);
            this.grpAusschliesslichkeitsvertreter.Name = "grpAusschliesslichkeitsvertreter";
            this.grpAusschliesslichkeitsvertreter.Padding = new Padding(15, 20, 15, 20);
            this.grpAusschliesslichkeitsvertreter.Size = new Size(953, 200);
            this.grpAusschliesslichkeitsvertreter.TabIndex = 0;
            this.grpAusschliesslichkeitsvertreter.Text = "Ausschließlichkeitsvertreter";
            this.grpAusschliesslichkeitsvertreter.Visible = false;
            // 
            // lblPflichteingabeHinweisAusschliesslichkeitsvertreter
            // 
            this.lblPflichteingabeHinweisAusschliesslichkeitsvertreter.Location = new Point(18, 98);
            this.lblPflichteingabeHinweisAusschliesslichkeitsvertreter.Name = "lblPflichteingabeHinweisAusschliesslichkeitsvertreter";
            this.lblPflichteingabeHinweisAusschliesslichkeitsvertreter.Size = new Size(389, 21);
            this.lblPflichteingabeHinweisAusschliesslichkeitsvertreter.TabIndex = 44;
            this.lblPflichteingabeHinweisAusschliesslichkeitsvertreter.Text = "Die mit * gekennzeichneten Felder sind Pflichteingaben";
            // 
            // lblNameGesellschaftAusschliesslichkeitsvertreterStern
            // 
            this.lblNameGesellschaftAusschliesslichkeitsvertreterStern.Location = new Point(657, 34);
            this.lblNameGesellschaftAusschliesslichkeitsvertreterStern.Name = "lblNameGesellschaftAusschliesslichkeitsvertreterStern";
            this.lblNameGesellschaftAusschliesslichkeitsvertreterStern.Size = new Size(12, 21);
            this.lblNameGesellschaftAusschliesslichkeitsvertreterStern.TabIndex = 39;
            this.lblNameGesellschaftAusschliesslichkeitsvertreterStern.Text = "*";
            // 
            // lblBezeichnungAgenturAusschliesslichkeitsvertreterStern
            // 
            this.lblBezeichnungAgenturAusschliesslichkeitsvertreterStern.Location = new Point(312, 56);
            this.lblBezeichnungAgenturAusschliesslichkeitsvertreterStern.Name = "lblBezeichnungAgenturAusschliesslichkeitsvertreterStern";
            this.lblBezeichnungAgenturAusschliesslichkeitsvertreterStern.Size = new Size(12, 21);
            this.lblBezeichnungAgenturAusschliesslichkeitsvertreterStern.TabIndex = 38;
            this.lblBezeichnungAgenturAusschliesslichkeitsvertreterStern.Text = "*";
            // 
            // lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter
            // 
            this.lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter.AutoSize = true;
            this.lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter.Location = new Point(18, 37);
            this.lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter.Name = "lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter";
            this.lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter.Size = new Size(393, 13);
            this.lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter.TabIndex = 7;
            this.lblTextVorTextfeldGesellschaftenAusschliesslichkeitsvertreter.Text = "Meine Beratung erfolgte auf Grundlage der Informationen, Produkte und Tarife der";
            // 
            // lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter
            // 
            this.lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter.Location = new Point(325, 59);
            this.lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter.Name = "lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter";
            this.lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter.Size = new Size(183, 15);
            this.lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter.TabIndex = 6;
            this.lblTextNachTextfeldBezeichungAusschliesslichkeitsvertreter.Text = "(Bezeichnung, Agentur) tätig bin.";
            // 
            // txtBezeichnungAgenturAusschliesslichkeitsvertreter
            // 
            this.txtBezeichnungAgenturAusschliesslichkeitsvertreter.Location = new Point(127, 56);
            this.txtBezeichnungAgenturAusschliesslichkeitsvertreter.Name = "txtBezeichnungAgenturAusschliesslichkeitsvertreter";
            this.txtBezeichnungAgenturAusschliesslichkeitsvertreter.Size = new Size(184, 21);
            this.txtBezeichnungAgenturAusschliesslichkeitsvertreter.TabIndex = 2;
            this.txtBezeichnungAgenturAusschliesslichkeitsvertreter.Validated += new EventHandler(this.txtBezeichnungAgenturAusschliesslichkeitsvertreter_Validated);
            // 
            // lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter
            // 
            this.lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter.AutoSize = true;
            this.lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter.Location = new Point(18, 59);
            this.lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter.Name = "lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter";
            this.lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter.Size = new Size(89, 13);
            this.lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter.TabIndex = 4;
            this.lblTextVorTextfeldBezeichungAusschliesslichkeitsvertreter.Text = "ausschließlich als";
            // 
            // lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter
            // 
            this.lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter.Location = new Point(668, 34);
            this.lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter.Name = "lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter";
            this.lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter.Size = new Size(183, 21);
            this.lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter.TabIndex = 3;
            this.lblTextNachTextfeldGesellschaftenAusschliesslichkeitsvertreter.Text = "(Name, Gesellschaft), für die ich";
            // 
            // txtNameGesellschaftAusschliesslichkeitsvertreter
            // 
            this.txtNameGesellschaftAusschliesslichkeitsvertreter.Location = new Point(472, 34);
            this.txtNameGesellschaftAusschliesslichkeitsvertreter.Name = "txtNameGesellschaftAusschliesslichkeitsvertreter";
            this.txtNameGesellschaftAusschliesslichkeitsvertreter.Size = new Size(184, 21);
            this.txtNameGesellschaftAusschliesslichkeitsvertreter.TabIndex = 1;
            this.txtNameGesellschaftAusschliesslichkeitsvertreter.Validated += new EventHandler(this.txtNameGesellschaftAusschliesslichkeitsvertreter_Validated);
            // 
            // EingabeVermittlerStatus
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.pnlStatus);
            this.Name = "EingabeVermittlerStatus";
            this.Padding = new Padding(15);
            this.Size = new Size(980, 464);
            this.Load += new EventHandler(this.EingabeVermittlerStatusLoad);
            ((ISupportInitialize)(this.grpVermittlerStatus)).EndInit();
            this.grpVermittlerStatus.ResumeLayout(false);
            ((ISupportInitialize)(this.grpMehrfachagent)).EndInit();
            this.grpMehrfachagent.ResumeLayout(false);
            this.grpMehrfachagent.PerformLayout();
            this.pnlVertretung.ClientArea.ResumeLayout(false);
            this.pnlVertretung.ClientArea.PerformLayout();
            this.pnlVertretung.ResumeLayout(false);
            ((ISupportInitialize)(this.txtNamenGesellschaftenMehrfachagent)).EndInit();
            ((ISupportInitialize)(this.grpMakler)).EndInit();
            this.grpMakler.ResumeLayout(false);
            this.grpMakler.PerformLayout();
            ((ISupportInitialize)(this.txtNamenGesellschaftenMakler)).EndInit();
            ((ISupportInitialize)(this.chkRatMakler)).EndInit();
            this.pnlStatus.ClientArea.ResumeLayout(false);
            this.pnlStatus.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((ISupportInitialize)(this.gbVersicherungsvertreter341)).EndInit();
            this.gbVersicherungsvertreter341.ResumeLayout(false);
            this.gbVersicherungsvertreter341.PerformLayout();
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ClientArea.PerformLayout();
            this.panel3.ResumeLayout(false);
            ((ISupportInitialize)(this.txtNamenGesellschaftenVersicherungsvertreter341)).EndInit();
            ((ISupportInitialize)(this.grpVersicherungsvertreter)).EndInit();
            this.grpVersicherungsvertreter.ResumeLayout(false);
            this.grpVersicherungsvertreter.PerformLayout();
            this.pnlVertretungVersicherungsvertreter.ClientArea.ResumeLayout(false);
            this.pnlVertretungVersicherungsvertreter.ClientArea.PerformLayout();
            this.pnlVertretungVersicherungsvertreter.ResumeLayout(false);
            ((ISupportInitialize)(this.txtNamenGesellschaftenVersicherungsvertreter)).EndInit();
            ((ISupportInitialize)(this.grpVersicherungsberater)).EndInit();
            this.grpVersicherungsberater.ResumeLayout(false);
            this.grpVersicherungsberater.PerformLayout();
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ClientArea.PerformLayout();
            this.panel2.ResumeLayout(false);
            ((ISupportInitialize)(this.txtNamenGesellschaftenVersicherungsberater)).EndInit();
            ((ISupportInitialize)(this.grpAusschliesslichkeitsvertreter)).EndInit();
            this.grpAusschliesslichkeitsvertreter.ResumeLayout(false);
            this.grpAusschliesslichkeitsvertreter.PerformLayout();
            ((ISupportInitialize)(this.txtBezeichnungAgenturAusschliesslichkeitsvertreter)).EndInit();
            ((ISupportInitialize)(this.txtNameGesellschaftAusschliesslichkeitsvertreter)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
