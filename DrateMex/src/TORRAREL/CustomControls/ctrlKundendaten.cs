/*
 * Edits the salutation, title, first name, last name and birth date of one person taken from
 * Kunde, chosen by the VIPA value held in vipa. The constructor sets text length limits and fills
 * the salutation list, and setData stores vipa and control and loads the fields through fillGUI.
 * Each edit handler writes a changed value back to that person and then calls control.DataUpdated.
 * A birth date first passes through validateGeburtsdatum, which clamps it into an age range
 * measured from the application's calculation date and shows a notice dialog when it clamps.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.ApplicationContext;
using EvraRia.Collection;
using EvraRia.Util;
using Common_UI.Application.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.TORRAREL.CustomControls
{
    public class ctrlKundendaten : UIBasisControl
    {
        /// <summary>
        /// Selects which person of Kunde every getter and setter in this control addresses; only
        /// setData assigns it.
        /// </summary>
        private VIPA vipa;
        /// <summary>
        /// Receives DataUpdated after each edit handler runs; only setData assigns it.
        /// </summary>
        private IControl control;
        private IContainer components;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtVornameKunde;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtNameKunde;
        private Infragistics.Win.Misc.UltraPanel panel5;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deGeburtsdatumKunde;
        private Infragistics.Win.Misc.UltraLabel label5;
        private ExclamationMark exclamationMarkTitelVorname;
        private ExclamationMark exclamationMarkName;
        /// <summary>
        /// Holds KeyValuePairJN&lt;Enum, string&gt; entries. cbAnrede shows their Value text and
        /// returns their Key.
        /// </summary>
        private BindingSource bindingAnrede;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnrede;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtTitel;

        public ctrlKundendaten()
        {
            this.InitializeComponent();
            // Without an application context, as in the designer, no length limits or salutation
            // entries are loaded.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            if (AppContextProvider.getApplicationContext() != null)
            {
                IAppContextData applicationContext = (IAppContextData)AppContextProvider.getApplicationContext();
                this.txtVornameKunde.MaxLength = applicationContext.getMaxLengthForString("Vorname");
                this.txtVornameKunde.MaxLength = applicationContext.getMaxLengthForString("Vorname");
                this.txtNameKunde.MaxLength = applicationContext.getMaxLengthForString("Name");
                this.txtNameKunde.MaxLength = applicationContext.getMaxLengthForString("Name");
                this.txtTitel.MaxLength = applicationContext.getMaxLengthForString("Titel");
                this.txtTitel.MaxLength = applicationContext.getMaxLengthForString("Titel");
            }
            // Each Anrede value with its display text becomes one entry of bindingAnrede and so
            // one item in cbAnrede.
            foreach (KeyValuePairJN<Enum, string> availableEnumsWithText in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Anrede)))
                this.bindingAnrede.Add(availableEnumsWithText);
        }

        /// <summary>
        /// setData must be called before any edit event fires, because the handlers read vipa and
        /// control.
        /// </summary>
        public void setData(VIPA vipa, IControl control)
        {
            this.vipa = vipa;
            this.control = control;
            // For the insured person the salutation is shown but cannot be changed here.
            if (vipa == VIPA.Versicherter)
                this.cbAnrede.Enabled = false;
            this.fillGUI();
        }

        public override void fillGUI()
        {
            // All five fields are read from the same person, the one selected by vipa, so vipa
            // must be set before this runs.
            this.cbAnrede.Value = this.Kunde.getPerson(new VIPA?(this.vipa)).getAnrede();
            this.txtTitel.Value = this.Kunde.getPerson(new VIPA?(this.vipa)).getTitel();
            this.txtVornameKunde.Value = this.Kunde.getPerson(new VIPA?(this.vipa)).getVorname();
            this.txtNameKunde.Value = this.Kunde.getPerson(new VIPA?(this.vipa)).getName();
            // The stored DateTimeJN is converted with getDateTime because the editor takes a
            // DateTime.
            this.deGeburtsdatumKunde.Value = this.Kunde.getPerson(new VIPA?(this.vipa)).getGeburtsdatum().getDateTime();
            // The warning marks are only set here. Editing a name afterwards does not show or hide
            // them until fillGUI runs again.
            this.exclamationMarkTitelVorname.Visible = string.IsNullOrEmpty(this.txtVornameKunde.Text);
            this.exclamationMarkName.Visible = string.IsNullOrEmpty(this.txtNameKunde.Text);
        }

        /// <summary>
        /// Wired to ValueChanged in InitializeComponent, so it runs whenever the combo's Value
        /// changes, not only when the user picks an item.
        /// </summary>
        private void cbAnrede_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.Kunde == null || this.cbAnrede.Value == null)
                return;
            // The combo's values are the Key entries of the binding list, so they hold Anrede enum
            // values.
            Anrede enumFromComboBox = (Anrede)this.cbAnrede.Value;
            this.Kunde.getPerson(new VIPA?(this.vipa)).setAnreden(enumFromComboBox);
            this.control.DataUpdated();
        }

        /// <summary>
        /// Validated is raised after the editor loses focus and validation succeeds, so the person
        /// is updated once per visit to the field rather than per keystroke.
        /// </summary>
        private void txtVornameKunde_Validated(object sender, EventArgs e)
        {
            if (this.Kunde != null)
            {
                string text = this.txtVornameKunde.Text;
                // The setter is called only when the text differs. DataUpdated is still raised
                // either way.
                if (!this.Kunde.getPerson(new VIPA?(this.vipa)).getVorname().Equals(text))
                    this.Kunde.getPerson(new VIPA?(this.vipa)).setVorname(this.txtVornameKunde.Text);
            }
            this.control.DataUpdated();
        }

        private void txtNameKunde_Validated(object sender, EventArgs e)
        {
            if (this.Kunde != null)
            {
                string text = this.txtNameKunde.Text;
                if (!this.Kunde.getPerson(new VIPA?(this.vipa)).getName().Equals(text))
                    this.Kunde.getPerson(new VIPA?(this.vipa)).setName(text);
            }
            this.control.DataUpdated();
        }

        private void deGeburtsdatumKunde_Validated(object sender, EventArgs e)
        {
            // This handler uses Kunde without the null check the text handlers have.
            DateTimeJN geburtsdatum = this.validateGeburtsdatum(this.deGeburtsdatumKunde.Text, 0, 79);
            // When the birth date really changes, the person's basic data is reset and marked
            // dirty before the new date is stored. Re-entering the same date leaves them
            // untouched.
            if (geburtsdatum.compareDate(this.Kunde.getPerson(new VIPA?(this.vipa)).getGeburtsdatum()) != 0)
            {
                // init is called before setDirty(true), so the reset basic data ends up marked
                // dirty.
                this.Kunde.getPerson(new VIPA?(this.vipa)).getGrunddaten().init();
                this.Kunde.getPerson(new VIPA?(this.vipa)).getGrunddaten().setDirty(true);
            }
            this.Kunde.getPerson(new VIPA?(this.vipa)).setGeburtsdatum(geburtsdatum);
            // The editor is written back from the stored value so it shows the clamped date rather
            // than what was typed.
            this.deGeburtsdatumKunde.Value = this.Kunde.getPerson(new VIPA?(this.vipa)).getGeburtsdatum().getDateTime();
            // Refresh repaints the control after the editor is written back and before listeners
            // are notified.
            this.Refresh();
            this.control.DataUpdated();
        }

        /// <summary>
        /// Returns the parsed date when it lies within the range from maxAlter years before the
        /// calculation date to minAlter years before it. Otherwise it returns the nearer bound and
        /// shows a notice.
        /// </summary>
        private DateTimeJN validateGeburtsdatum(string strGeburtsdatum, int minAlter, int maxAlter)
        {
            DateTimeJN date;
            try
            {
                date = DateTimeJN.tryParse(strGeburtsdatum);
            }
            catch (Exception ex)
            {
                // An unparsable entry is only logged at debug level. The calculation date then
                // takes its place and passes both bounds with minAlter 0, so it is returned
                // without any dialog.
                AppContextProvider.getApplicationContext().getLogger().debug("TORRAREL ctrlKundendaten validateGeburtsdatum: " + ex.Message);
                date = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            }
            int day = date.getDay();
            // 29 February is turned into the 28th before building a date in the calculation year,
            // because that year may not be a leap year.
            if (date.getMonth() == 2 && date.getDay() == 29)
                day = 28;
            // For example, a birth date of 29 February 1960 with a calculation year of 2023 gives
            // 28 February 2023 here and 28 February 1944 as the limit below, so 1960 is not
            // clamped.
            DateTimeJN dateTimeJn1 = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), date.getMonth(), day);
            // The upper age limit is measured against this year's calculation date moved back
            // maxAlter years. For example, with a calculation date in 2024 and maxAlter 79, a
            // birth date before the same month and day in 1945 is raised to that date.
            DateTimeJN date1 = dateTimeJn1.addYears(maxAlter * -1);
            // Both range checks test compareDate for exactly -1 and exactly 1.
            if (date.compareDate(date1) == -1)
            {
                // The message shows the year before the limit. For a limit of 28 February 1945 it
                // names 1944, meaning any birth year greater than 1944.
                new CustomMessageBox(string.Concat(new object[3]
                {
          "Die weiteren Berechnungen können erst ab einem Geburtsjahr größer ",
          date1.getYear() - 1,
          " durchgeführt werden."
                }), "Hinweis").ShowDialog();
                // A 29 February birth date keeps its day only when the limit year is a leap year;
                // otherwise the clamped date stays on the 28th.
                if (DateTimeJN.isLeapYear(date1.getYear()) && date.getMonth() == 2 && date.getDay() == 29)
                    date1 = DateTimeJN.newValidatedDateTime(date1.getYear(), date.getMonth(), date.getDay());
                // The upper age check returns here, so a date is clamped by at most one bound.
                return date1;
            }
            // With minAlter 0 this bound is the calculation date itself, so a birth date after it
            // is pulled back to the calculation date.
            DateTimeJN dateTimeJn2 = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(minAlter * -1);
            if (date.compareDate(dateTimeJn2) == 1)
            {
                new CustomMessageBox(string.Concat(new object[3]
                {
          "Die weiteren Berechnungen können nur bis zu einem Geburtsjahr kleiner oder gleich ",
          dateTimeJn2.getYear(),
          " durchgeführt werden."
                }), "Hinweis").ShowDialog();
                // The returned bound is the full calculation date moved back minAlter years, not
                // just its year.
                return dateTimeJn2;
            }
            return date;
        }

        private void txtTitel_Validated(object sender, EventArgs e)
        {
            if (this.Kunde != null)
            {
                string text = this.txtTitel.Text;
                if (!this.Kunde.getPerson(new VIPA?(this.vipa)).getTitel().Equals(text))
                    this.Kunde.getPerson(new VIPA?(this.vipa)).setTitel(text);
            }
            this.control.DataUpdated();
        }

        /// <summary>
        /// Disposing components also disposes bindingAnrede, which was created with that container.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
                this.components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out four panels stacked at vertical offsets 0, 27, 53 and 79. The edit handlers are
        /// subscribed here, and nowhere else.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.txtTitel = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.cbAnrede = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAnrede = new BindingSource(this.components);
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.exclamationMarkTitelVorname = new ExclamationMark();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.txtVornameKunde = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.exclamationMarkName = new ExclamationMark();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.txtNameKunde = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.deGeburtsdatumKunde = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.panel2.SuspendLayout();
            this.txtTitel.BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.bindingAnrede).BeginInit();
            this.panel3.SuspendLayout();
            this.txtVornameKunde.BeginInit();
            this.panel4.SuspendLayout();
            this.txtNameKunde.BeginInit();
            this.panel5.SuspendLayout();
            this.deGeburtsdatumKunde.BeginInit();
            this.SuspendLayout();
            this.panel2.ClientArea.Controls.Add(this.txtTitel);
            this.panel2.ClientArea.Controls.Add(this.cbAnrede);
            this.panel2.ClientArea.Controls.Add(this.label2);
            this.panel2.Location = new Point(0, 0);
            this.panel2.Margin = new Padding(0, 0, 0, 4);
            this.panel2.Name = "panel2";
            this.panel2.Size = new Size(370, 23);
            this.panel2.TabIndex = 1;
            this.txtTitel.Location = new Point(247, 1);
            this.txtTitel.Margin = new Padding(0);
            this.txtTitel.Name = "txtTitel";
            this.txtTitel.Size = new Size(97, 20);
            this.txtTitel.TabIndex = 1;
            this.txtTitel.Tag = null;
            this.txtTitel.Validated += new EventHandler(this.txtTitel_Validated);
            this.cbAnrede.BackColor = SystemColors.Window;
            this.cbAnrede.DataSource = this.bindingAnrede;
            this.cbAnrede.DisplayMember = "Value";
            this.cbAnrede.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAnrede.Location = new Point(146, 0);
            this.cbAnrede.Name = "cbAnrede";
            this.cbAnrede.Size = new Size(98, 21);
            this.cbAnrede.TabIndex = 2;
            this.cbAnrede.ValueMember = "Key";
            this.cbAnrede.ValueChanged += new EventHandler(this.cbAnrede_SelectedIndexChanged);
            this.bindingAnrede.DataSource = typeof(KeyValuePairJN<Enum, string>);
            this.label2.Location = new Point(18, 0);
            this.label2.Margin = new Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new Size(121, 23);
            this.label2.TabIndex = 0;
            this.label2.Text = "Anrede, Titel";
            this.panel3.ClientArea.Controls.Add(this.exclamationMarkTitelVorname);
            this.panel3.ClientArea.Controls.Add(this.label3);
            this.panel3.ClientArea.Controls.Add(this.txtVornameKunde);
            this.panel3.Location = new Point(0, 27);
            this.panel3.Margin = new Padding(0, 0, 0, 4);
            this.panel3.Name = "panel3";
            this.panel3.Size = new Size(370, 22);
            this.panel3.TabIndex = 2;
            this.exclamationMarkTitelVorname.Location = new Point(347, 2);
            this.exclamationMarkTitelVorname.Name = "exclamationMarkTitelVorname";
            this.exclamationMarkTitelVorname.Size = new Size(18, 18);
            this.exclamationMarkTitelVorname.TabIndex = 4;
            this.exclamationMarkTitelVorname.TabStop = false;
            this.label3.Location = new Point(18, 0);
            this.label3.Margin = new Padding(0);
            this.label3.Name = "label3";
            this.label3.Size = new Size(121, 22);
            this.label3.TabIndex = 4;
            this.label3.Text = "Vorname";
            this.txtVornameKunde.Location = new Point(146, 0);
            this.txtVornameKunde.Margin = new Padding(0);
            this.txtVornameKunde.Name = "txtVornameKunde";
            this.txtVornameKunde.Size = new Size(198, 20);
            this.txtVornameKunde.TabIndex = 2;
            this.txtVornameKunde.Tag = null;
            this.txtVornameKunde.Validated += new EventHandler(this.txtVornameKunde_Validated);
            this.panel4.ClientArea.Controls.Add(this.exclamationMarkName);
            this.panel4.ClientArea.Controls.Add(this.label4);
            this.panel4.ClientArea.Controls.Add(this.txtNameKunde);
            this.panel4.Location = new Point(0, 53);
            this.panel4.Margin = new Padding(0, 0, 0, 4);
            this.panel4.Name = "panel4";
            this.panel4.Size = new Size(370, 22);
            this.panel4.TabIndex = 3;
            this.exclamationMarkName.Location = new Point(347, 2);
            this.exclamationMarkName.Name = "exclamationMarkName";
            this.exclamationMarkName.Size = new Size(18, 18);
            this.exclamationMarkName.TabIndex = 9;
            this.exclamationMarkName.TabStop = false;
            this.label4.Location = new Point(18, 0);
            this.label4.Margin = new Padding(0);
            this.label4.Name = "label4";
            this.label4.Size = new Size(121, 22);
            this.label4.TabIndex = 6;
            this.label4.Text = "Name";
            this.txtNameKunde.Location = new Point(146, 0);
            this.txtNameKunde.Margin = new Padding(0);
            this.txtNameKunde.Name = "txtNameKunde";
            this.txtNameKunde.Size = new Size(198, 20);
            this.txtNameKunde.TabIndex = 3;
            this.txtNameKunde.Tag = null;
            this.txtNameKunde.Validated += new EventHandler(this.txtNameKunde_Validated);
            this.panel5.ClientArea.Controls.Add(this.deGeburtsdatumKunde);
            this.panel5.ClientArea.Controls.Add(this.label5);
            this.panel5.Location = new Point(0, 79);
            this.panel5.Margin = new Padding(0, 0, 0, 4);
            this.panel5.Name = "panel5";
            this.panel5.Size = new Size(370, 22);
            this.panel5.TabIndex = 4;
            this.deGeburtsdatumKunde.Location = new Point(146, 0);
            this.deGeburtsdatumKunde.Name = "deGeburtsdatumKunde";
            this.deGeburtsdatumKunde.Size = new Size(198, 20);
            this.deGeburtsdatumKunde.TabIndex = 4;
            this.deGeburtsdatumKunde.Tag = null;
            this.deGeburtsdatumKunde.Validated += new EventHandler(this.deGeburtsdatumKunde_Validated);
            this.label5.Location = new Point(18, 0);
            this.label5.Margin = new Padding(0);
            this.label5.Name = "label5";
            this.label5.Size = new Size(121, 22);
            this.label5.TabIndex = 8;
            this.label5.Text = "Geburtsdatum";
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.panel4);
            this.Controls.Add(this.panel5);
            this.Name = "ctrlKundendaten";
            this.Size = new Size(374, 103);
            this.panel2.ResumeLayout(false);
            this.txtTitel.EndInit();
            ((System.ComponentModel.ISupportInitialize)this.bindingAnrede).EndInit();
            this.panel3.ResumeLayout(false);
            this.txtVornameKunde.EndInit();
            this.panel4.ResumeLayout(false);
            this.txtNameKunde.EndInit();
            this.panel5.ResumeLayout(false);
            this.deGeburtsdatumKunde.EndInit();
            this.ResumeLayout(false);
        }
    }
}
