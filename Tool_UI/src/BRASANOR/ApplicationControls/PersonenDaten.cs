/*
 * Shows and edits the advisor and prospect data of the current customer's scenario. DataUpdated
 * copies model values into the controls, and the event handlers write edited values back into the
 * model, most of them then calling DataUpdated to refresh the view. The updating flag is set while
 * the controls are filled, so the handlers that check it ignore values assigned by code rather
 * than typed by the user. On load, an RTF info text is shown in the read-only text box.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;

using Common_Base;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base.Enums;
using Common_Base.Types;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;
using Common_UI.ApplicationFrames;

using EvraRia;
using EvraRia.Collection;
using EvraRia.IO;
using EvraRia.Util;

using Tool_Core.BRASANOR.Model.SzenarioDaten;


using Infragistics.Win.UltraWinMaskedEdit;

namespace Tool_UI.BRASANOR.ApplicationControls
{
    public partial class PersonenDaten : UIBasis
    {
        /// <summary>
        /// True while DataUpdated fills the controls; checked to block re-entry and to keep
        /// handlers from writing filled values back into the model.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Reloaded from the customer on every DataUpdated and null before the first one; the
        /// advisor Anrede handler skips writing while it is null.
        /// </summary>
        private BRASANORSzenario szenario;

        public PersonenDaten()
        {
            // InitializeComponent must run first, because customInitialisation binds data to the
            // controls it creates.
            InitializeComponent();
            customInitialisation();
            setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        #region initialisation

        /// <summary>
        /// Binds both Anrede combos to enum/text pairs, with the enum as Key and its display text
        /// as Value, and fills the Bundesland binding source.
        /// </summary>
        private void customInitialisation()
        {
            #region Berater und Interessent


            this.cmbAnredeBerater.DisplayMember = "Value";
            this.cmbAnredeBerater.ValueMember = "Key";
            this.cmbAnredeBerater.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Anrede));


            this.cmbAnredeInteressent.DisplayMember = "Value";
            this.cmbAnredeInteressent.ValueMember = "Key";
            this.cmbAnredeInteressent.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Anrede));

            // The SortedList is keyed by display text, so the states are added in alphabetical
            // order of their text; two states with the same text would make Add throw.
            SortedList<string, KeyValuePairJN<System.Enum, string>> list = new SortedList<string, KeyValuePairJN<System.Enum, string>>();
            foreach (KeyValuePairJN<System.Enum, string> kvp in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Bundesland)))
            {
                list.Add(kvp.Value, kvp);
            }
            foreach (KeyValuePair<string, KeyValuePairJN<System.Enum, string>> kvp in list)
            {
                this.bindingBundesland.Add(kvp.Value);
            }
            #endregion
        }
        #endregion

        #region update

        /// <summary>
        /// Returns at once if a refresh is already running, since the fill methods raise change
        /// events whose handlers call back into DataUpdated.
        /// </summary>
        public override void DataUpdated()
        {
            if (this.updating)
                return;

            this.updating = true;
            // The scenario is fetched again on each call, so the cached field always matches the
            // current customer.
            szenario = (BRASANORSzenario)base.Kunde.getSzenario();
            fillBeraterDaten();
            fillKundenDaten();
            checkValidation();
            this.updating = false;
        }

        private void fillBeraterDaten()
        {
            this.cmbAnredeBerater.Value = this.szenario.getBerater().getAnrede();
            this.txtVornameBerater.Text = this.szenario.getBerater().getVorname();
            this.txtNameBerater.Text = this.szenario.getBerater().getName();
            this.txtTelefonnummerBerater.Text = this.szenario.getBerater().getKontaktdaten().getTelefon1();
            this.txtFaxnummerBerater.Text = this.szenario.getBerater().getKontaktdaten().getFax();
        }

        private void fillKundenDaten()
        {

            this.cmbAnredeInteressent.Value = base.Kunde.getInteressent().getAnrede();
            this.txtVornameInteressent.Text = base.Kunde.getInteressent().getVorname();
            this.txtNameInteressent.Text = base.Kunde.getInteressent().getName();
            this.GeburtsdatumInteressent.Value = base.Kunde.getInteressent().getGeburtsdatum().getDateTime();
            this.chkVerheiratet.Checked = base.Kunde.isVerheiratet();
            this.chkFirmenkunde.Checked = this.szenario.getIstFirmenkunde();
            this.chkKirchensteuerpflichtig.Checked = base.Kunde.getInteressent().isKirchensteuerpflichtig();
            this.cbBundesland.Value = base.Kunde.getBundesland();
            // The customer name is set only when both first and last name are non-empty, as the
            // Anrede text plus a space plus the last name; Anrede text X and name Y give "X Y".
            if (!base.Kunde.getInteressent().getName().Equals(string.Empty) && !base.Kunde.getInteressent().getVorname().Equals(string.Empty))
            {
                this.baseController.SetKundenName(EnumTextPairProvider.getEnumTextPair(base.Kunde.getInteressent().getAnrede()).getText() + " " + base.Kunde.getInteressent().getName());
            }
        }

        #endregion

        #region events
        #region berater
        /// <summary>
        /// Wired to ValueChanged, not to a selection event; writes the chosen Anrede and then
        /// refreshes the whole view.
        /// </summary>
        private void cmbAnredeBerater_SelectedIndexChanged(object sender, EventArgs e)
        {

            if ((this.updating == false) && (this.szenario != null))
            {
                this.szenario.getBerater().setAnrede((Anrede)this.cmbAnredeBerater.Value);
                DataUpdated();
            }
        }

        /// <summary>
        /// Validated fires after the editor loses focus and passes validation, so the model changes
        /// once per edit rather than per keystroke.
        /// </summary>
        private void txtVornameBerater_Validated(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                this.szenario.getBerater().setVorname(this.txtVornameBerater.Text);
                DataUpdated();
            }
        }

        private void txtNameBerater_Validated(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                this.szenario.getBerater().setName(this.txtNameBerater.Text);
                DataUpdated();
            }
        }

        private void txtTelefonnummerBerater_Validated(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                this.szenario.getBerater().getKontaktdaten().setTelefon1(this.txtTelefonnummerBerater.Text);
                DataUpdated();
            }
        }

        private void txtFaxnummerBerater_Validated(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                this.szenario.getBerater().getKontaktdaten().setFax(this.txtFaxnummerBerater.Text);
                DataUpdated();
            }
        }
        #endregion

        #region interessent
        private void cmbAnredeInteressent_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                base.Kunde.getInteressent().setAnrede((Anrede)this.cmbAnredeInteressent.Value);
                DataUpdated();
            }
        }

        private void txtVornameInteressent_Validated(object sender, EventArgs e)
        {
            if ((this.updating == false) && (base.Kunde != null))
            {
                base.Kunde.getInteressent().setVorname(this.txtVornameInteressent.Text);
                DataUpdated();
            }
        }

        private void txtNameInteressent_Validated(object sender, EventArgs e)
        {
            if ((this.updating == false) && (base.Kunde != null))
            {
                base.Kunde.getInteressent().setName(this.txtNameInteressent.Text);
                DataUpdated();
            }
        }

        private void GeburtsdatumInteressent_Validated(object sender, EventArgs e)
        {
            if ((this.updating == false) && (base.Kunde != null))
            {
                base.Kunde.getInteressent().setGeburtsdatum(validateGeburtsdatum(this.GeburtsdatumInteressent.Text));
                DataUpdated();
            }
        }
        /// <summary>
        /// Writes only the married flag; unlike the name handlers it does not call DataUpdated
        /// afterwards.
        /// </summary>
        private void chkVerheiratet_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                base.Kunde.setVerheiratet(this.chkVerheiratet.Checked);
            }
        }
        /// <summary>
        /// Has no updating check, so it also runs during DataUpdated and writes back the value that
        /// was just read.
        /// </summary>
        private void chkFirmenkunde_CheckedChanged(object sender, EventArgs e)
        {
            szenario.setIstFirmenkunde(this.chkFirmenkunde.Checked);
        }

        /// <summary>
        /// Parses the entered birth date and falls back to the calculation date if parsing throws.
        /// It then limits the date to at most 79 years before the calculation date. Example: with
        /// calculation year Y and a birth on 15 March of year Y-80, the limit is 15 March of Y-79;
        /// the birth date is earlier, so a message names year Y-80 and the limit is returned.
        /// </summary>
        private DateTimeJN validateGeburtsdatum(string strGeburtsdatum)
        {
            DateTimeJN geburtsdatum;
            try
            {
                geburtsdatum = DateTimeJN.tryParse(strGeburtsdatum);

            }
            catch
            {
                geburtsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            }
            int newDay = geburtsdatum.getDay();
            // 29 February becomes 28 so that the day exists in the calculation year, which need
            // not be a leap year.
            if (geburtsdatum.getMonth() == 2 && geburtsdatum.getDay() == 29)
                newDay = 28;
            DateTimeJN minDate = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), geburtsdatum.getMonth(), newDay);
            minDate = minDate.addYears(-79);
            int result = geburtsdatum.compareDate(minDate);
            // A compareDate result of -1 is treated as the birth date lying before the limit.
            if (result == -1)
            {
                new CustomMessageBox("Die weiteren Berechnungen können erst ab einem Geburtsjahr größer " + (minDate.getYear() - 1) + " durchgeführt werden.", "Hinweis").ShowDialog();
                // If the limit falls in a leap year, 29 February is restored so that the returned
                // date keeps the entered day.
                if (DateTimeJN.isLeapYear(minDate.getYear()) && geburtsdatum.getMonth() == 2 && geburtsdatum.getDay() == 29)
                    minDate = DateTimeJN.newValidatedDateTime(minDate.getYear(), geburtsdatum.getMonth(), geburtsdatum.getDay());
                return minDate;
            }
            return geburtsdatum;
        }
        #endregion
        #endregion


        /// <summary>
        /// Returns true only when both name and first name are non-null and non-empty.
        /// </summary>
        private bool checkDaten(string name, string vorname)
        {
            if (StringUtilJN.isNullOrEmpty(name) ||
               StringUtilJN.isNullOrEmpty(vorname))
            {
                return false;
            }

            return true;
        }



        private void PersonenDaten_Load(object sender, EventArgs e)
        {
            // Fills the advisory note box once, when the control is loaded.
            loadrtf(this.richTextBox1);
            this.Refresh();
        }
        /// <summary>
        /// Builds the file path from the configured help folder and a fixed file name; loads it as
        /// RTF if the file exists, otherwise shows a plain fallback sentence.
        /// </summary>
        protected void loadrtf(RichTextBox rtf)
        {
            string path = ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "InfoStarthinweisBRASANOR.rtf";
            if (FileUtilJN.existsFile(path))
            {
                rtf.LoadFile(path);
                return;
            }

            rtf.Text = "Zu diesem Thema sind leider keine weiteren Informationen verfügbar.";
        }

        private void cbBundesland_ValueChanged(object sender, EventArgs e)
        {
            // Skips writing while there is no customer or no state is selected, so a null value
            // never reaches the enum cast.
            if (base.Kunde == null || this.cbBundesland.Value == null)
            {
                return;
            }
            Bundesland b = (Bundesland)cbBundesland.Value;
            base.Kunde.setBundesland(b);
        }

        /// <summary>
        /// Sets the church tax flag on the prospect and, if the customer is married, copies it to
        /// the spouse too; there is no updating check, so this also runs when DataUpdated sets the
        /// box.
        /// </summary>
        private void chkKirchensteuerpflichtig_CheckedChanged(object sender, EventArgs e)
        {
            base.Kunde.getInteressent().setKirchensteuerpflichtig(this.chkKirchensteuerpflichtig.Checked);
            if (base.Kunde.isVerheiratet())
            {
                base.Kunde.getEhegatte().setKirchensteuerpflichtig(this.chkKirchensteuerpflichtig.Checked);
            }
        }
    }
}
