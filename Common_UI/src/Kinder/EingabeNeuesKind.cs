/*
 * Shows a dialog for creating or editing one child of a customer, working on a Kind object that
 * the controls write into. The create constructor starts from a new child; the edit constructor
 * starts from a clone, so the customer's data changes only when OK is pressed. Each change handler
 * stores a control value in the working child and calls DataUpdated, which pushes the whole model
 * back into the controls and re-evaluates whether OK is enabled. The updating flag guards against
 * re-entry, because setting control values there raises the same ValueChanged handlers again.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Core.Model.Personendaten;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using Common_Base.Application;

namespace Common_UI.Kinder
{
    public partial class EingabeNeuesKind : UIDetailmasken
    {
        protected Kind kind;
        /// <summary>
        /// Set only by the edit constructor; btnOk_Click passes it to updateKind together with the
        /// edited copy.
        /// </summary>
        protected Kind kindOriginal;
        private bool nameIsMandatory = true;

        /// <summary>
        /// True while DataUpdated writes into the controls, so that the handlers it triggers, which
        /// call DataUpdated again, return at once instead of recursing.
        /// </summary>
        private bool updating;

        public EingabeNeuesKind(Common_Core.Model.Kundendaten.Kunde kunde, UIDialogMode dialogMode, bool nameIsMandatory) : base(dialogMode)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            // Runs before kind is assigned, and setting cbbAnrede.SelectedIndex fires its
            // ValueChanged handler; this is why the handlers check kind for null.
            customInitialization();

            setVisualStyle();

            registerKeyEventHandler(this);
            mKunde = kunde;
            kind = new Kind();
            // A new child starts with the last name of the customer's Interessent.
            kind.setName(Kunde.getInteressent().getName());

            SetNameMandatory(nameIsMandatory);

            DataUpdated();
        }

        public EingabeNeuesKind(Kind kind, Common_Core.Model.Kundendaten.Kunde kunde, UIDialogMode dialogMode, bool nameIsMandatory) : base(dialogMode)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            customInitialization();

            setVisualStyle();

            registerKeyEventHandler(this);
            mKunde = kunde;

            kindOriginal = kind;
            // Edits go to a clone, so cancelling leaves the original child untouched.
            this.kind = (Kind) kind.Clone();

            SetNameMandatory(nameIsMandatory);

            DataUpdated();
        }

        /// <summary>
        /// Passing false clears the "inputMandatory" tag and resets the background of first name,
        /// last name and birth date; passing true leaves tags and colours as they are. In both
        /// cases the OK button state is recomputed.
        /// </summary>
        public void SetNameMandatory(bool value)
        {
            nameIsMandatory = value;
            if (!value)
            {
                txtVorname.Tag = string.Empty;
                txtName.Tag = string.Empty;
                deGeburtsdatum.Tag = string.Empty;
                txtVorname.BackColor = System.Drawing.SystemColors.Window;
                txtName.BackColor = System.Drawing.SystemColors.Window;
                deGeburtsdatum.BackColor = System.Drawing.SystemColors.Window;
            }
            validateControl(); 
            
        }

        private void customInitialization()
        {
            cbbAnrede.DisplayMember = "Value";
            cbbAnrede.ValueMember = "Key";
            cbbAnrede.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Anrede));
            cbbAnrede.SelectedIndex = 0;

            // Runs before SetNameMandatory, so nameIsMandatory still has its default of true here.
            if (nameIsMandatory && AppContextProvider.getApplicationContext()!=null)
            {
                deGeburtsdatum.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
            }
        }

        protected void DataUpdated()
        {
            if (updating)
                return;

            updating = true;

            cbbAnrede.Value = kind.getAnrede();
            // Rebuilds the age list with the 26 values 15 to 40 on every call, before the child's
            // stored age is selected.
            cbAusbildungsende.Items.Clear();
            for (int i = 15; i <= 40; i++)
                cbAusbildungsende.Items.Add(i);

            txtVorname.Text = kind.getVorname();
            txtName.Text = kind.getName();

            // Maps the factor to a list position by dividing by 0.5: 0 gives 0, 0.5 gives 1 and 1
            // gives 2, matching the three designer items.
            cbKinderfreibetraegeP1.SelectedIndex = Convert.ToInt32(kind.getKinderfreibetragFaktorP1()/0.5m);

            // For a customer who is not married, the partner selector is hidden and its selection
            // is left unset; nothing in this class makes it visible again.
            if (Kunde.isVerheiratet())
                cbKinderfreibetraegeP2.SelectedIndex = Convert.ToInt32(kind.getKinderfreibetragFaktorP2() / 0.5m);
            else
            {
                lblKinderfreibetraegeP2.Visible = false;
                cbKinderfreibetraegeP2.Visible = false;
            }

            cbAusbildungsende.Value = kind.getAusbildungsEndeAlter();

            deGeburtsdatum.Value = kind.getGeburtsdatum().getDateTime();

            validateControl();

            updating = false;
        }

        private void cbbAnrede_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (kind != null)
            {
                kind.setAnrede((Anrede)cbbAnrede.Value);
            }
        }

        private void cbKinderfreibetraegeP1_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (kind != null)
            {
                // Convert.ToDecimal parses with the current culture, so the item text "0,5" reads
                // as 0.5 only where the comma is the decimal separator.
                kind.setKinderfreibetragFaktorP1(Convert.ToDecimal(((UltraComboEditor)sender).Value.ToString()));
            }
            DataUpdated();
        }

        private void txtVorname_Validated(object sender, EventArgs e)
        {
            kind.setVorname(txtVorname.Text);
            DataUpdated();
        }

        private void txtName_Validated(object sender, EventArgs e)
        {
            kind.setName(txtName.Text);
            DataUpdated();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
        }

        /// <summary>
        /// In AENDERN mode the original child is replaced by the edited copy; in every other mode
        /// the working child is added to the customer.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            if (DialogMode == UIDialogMode.AENDERN)
            {
                Kunde.updateKind(kindOriginal, kind);
            }
            else
            {
                mKunde.addKind(kind);
            }
            
            DialogResult = DialogResult.OK;
        }

        private void deGeburtsdatum_Validated(object sender, EventArgs e)
        {
            try
            {
                kind.setGeburtsdatum(validateGeburtsdatum(deGeburtsdatum.Text));
                // The end of training is the day before the birthday at the chosen age: a child
                // born on 10 March of year Y with age 25 ends on 9 March of year Y+25. Any
                // exception, for example from unboxing an empty age value, is swallowed, and the
                // steps before it stay applied.
                kind.setAusbildungsende(kind.getGeburtsdatum().addYears((int)cbAusbildungsende.Value).addDays(-1));

                DataUpdated();
            }
            catch {}
        }

        /// <summary>
        /// OK is disabled only when input is mandatory and last name, first name or the date text
        /// is empty; subclasses may extend this rule.
        /// </summary>
        protected virtual bool validateControl()
        {
            bool retVal = !(nameIsMandatory && (kind.getName().Equals(string.Empty) ||
                                                kind.getVorname().Equals(string.Empty) ||
                                                deGeburtsdatum.Text.Equals(string.Empty)));
            btnOk.Enabled = retVal;
            return retVal;
        }

        private DateTimeJN validateGeburtsdatum(string strGeburtsdatum)
        {
            DateTimeJN geburtsdatum;
            try
            {
                // Text that cannot be parsed falls back to the calculation date.
                geburtsdatum = DateTimeJN.tryParse(strGeburtsdatum);
            }
            catch
            {
                geburtsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            }
            // The lower bound keeps the birth month and day but uses the calculation year minus
            // 85; with calculation year Y, any date before that day in year Y-85 is replaced by
            // the bound after a notice.
            DateTimeJN minDate = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), geburtsdatum.getMonth(), geburtsdatum.getDay());
            minDate = minDate.addYears(-85);
            if (geburtsdatum.compareDate(minDate) == -1)
            {
                new CustomMessageBox("Die weiteren Berechnungen können nur bis zu einem Geburtsjahr kleiner oder gleich " + minDate.getYear() + " durchgeführt werden.", "Hinweis").ShowDialog();

                return minDate;
            }
            else
            {
                 // Dates after the calculation date are replaced by the calculation date itself
                 // after a notice; all other dates pass through unchanged.
                 minDate = AppContextProvider.getApplicationContext().getBerechnungsdatum();

                if (geburtsdatum.compareDate(minDate) == 1)
                {
                    new CustomMessageBox("Die weiteren Berechnungen können erst ab einem Geburtsjahr größer " + (minDate.getYear() - 1) + " durchgeführt werden.", "Hinweis").ShowDialog();

                    return minDate;
                }
                else
                {
                    return geburtsdatum;      
                }           
            }
        }

        private void cbKinderfreibetraegeP2_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (kind != null)
            {
                kind.setKinderfreibetragFaktorP2(Convert.ToDecimal(((UltraComboEditor)sender).Value.ToString()));
            }
            DataUpdated();
        }

        private void cbAusbildungsende_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (kind != null)
            {
                // Uses the same birthday-minus-one-day rule as the birth date handler, with the
                // newly chosen age.
                kind.setAusbildungsende(kind.getGeburtsdatum().addYears(Convert.ToInt32(((UltraComboEditor) sender).Value.ToString())).addDays(-1));
            }
            DataUpdated(); 
        }
    }
}
#pragma warning restore 1591
