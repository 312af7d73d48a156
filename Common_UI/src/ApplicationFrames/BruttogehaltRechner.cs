/*
 * A dialog for entering current gross salary: the monthly amount and the number of monthly
 * salaries give the annual gross, shown read-only, and the dialog also takes a yearly salary
 * increase and professional expenses. State lives in the m-prefixed fields and
 * anzahlMonatsGehaelter. Property setters and the Validated handlers write that state, then call
 * fillGUI to push it back into the controls. The mUpdating flag stops re-entry, because setting a
 * control's Value inside fillGUI can raise the ValueChanged handler, which calls fillGUI again.
 * Callers read the properties after the dialog closes with OK.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using EvraRia.Util;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_UI.Components.Input;
using Common_UI.ButtonControls;
using Common_UI.ApplicationFrames.Zusatzinformationen;

namespace Common_UI.ApplicationFrames {

    public partial class BruttogehaltRechner : UIDetailmasken {

        private decimal mBruttoGehaltProJahr;
        private decimal mGehaltssteigerung;

        private decimal mBeruflicheWerbungskosten;

        /// <summary>
        /// Divisor used by the BruttoGehaltProJahr setter and multiplier in fillGUI. It starts at
        /// 12 until the caller or the spin control changes it.
        /// </summary>
        private decimal anzahlMonatsGehaelter = 12;

        private bool mUpdating;

        public BruttogehaltRechner()
            : base() {

            InitializeComponent();

            var appContext = AppContextProvider.getApplicationContext();
            // Uses the calculation year from the application context, or today's year when there
            // is no context.
            decimal minimum = KernparameterSV.getKernparameter( appContext != null ? appContext.getBerechnungsdatum().getYear() : DateTime.Today.Year ).getMinijobgrenze();

            var validator = new UltraValidator( components );
            validator.GetValidationSettings( neBruttoGehaltProMonat ).DataType = typeof( decimal );
            validator.GetValidationSettings( neBruttoGehaltProMonat ).RetainFocusOnError = true;
            var group = new ConditionGroup();
            // Accepts exactly 0 or any amount at or above the minimum. With the trigger set to
            // OnValidating, Validated and so fillGUI run only after a value passes, and
            // RetainFocusOnError keeps the field focused after a failure.
            group.Add( new OperatorCondition( ConditionOperator.Equals, 0, true, typeof( decimal ) ) );
            group.Add( new OperatorCondition( ConditionOperator.GreaterThanOrEqualTo, minimum, true, typeof( decimal ) ) );
            group.CombineOperator = LogicalOperator.Or;
            validator.GetValidationSettings( neBruttoGehaltProMonat ).Condition = group;
            validator.GetValidationSettings( neBruttoGehaltProMonat ).NotificationSettings.Caption = "Hinweis";
            validator.GetValidationSettings( neBruttoGehaltProMonat ).NotificationSettings.Text = String.Format( "Bruttogehalt muss größer {0:C0} oder gleich 0 sein.", minimum );
            validator.GetValidationSettings( neBruttoGehaltProMonat ).NotificationSettings.Action = NotificationAction.MessageBox;
            validator.ValidationTrigger = ValidationTrigger.OnValidating;

            Text = "Erfassung Einkommen";

            setVisualStyle();

            registerKeyEventHandler( this );

            // The increase controls are hidden only when an application context exists and the UI
            // setting turns them off. Without a context they stay visible.
            if ( AppContextProvider.getApplicationContext() != null &&
                !ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBruttoGehaltRechnerGehaltsteigerung() ) {

                label4.Visible = false;
                btnDetailInfoEinkommen.Visible = false;
                neGehaltssteigerung.Visible = false;
            }
        }

        public decimal BruttoGehaltProJahr {
            get { return mBruttoGehaltProJahr; }
            set {
                mBruttoGehaltProJahr = value;
                // Only the monthly field is set here. The annual figure is recalculated by fillGUI
                // later, so rounding can shift it: with 13.5 salaries, 40000 gives a monthly
                // 2962.96, and 13.5 × 2962.96 = 39999.96. Set AnzahlMonatsGehaelter first, because
                // the current count is the divisor.
                neBruttoGehaltProMonat.Value = MathUtilsJN.round( mBruttoGehaltProJahr / anzahlMonatsGehaelter, 2 );
            }
        }

        public decimal Gehaltssteigerung {
            get { return mGehaltssteigerung; }
            set {
                mGehaltssteigerung = value;
                fillGUI();
            }
        }

        public decimal BeruflicheWerbungskosten {
            get { return mBeruflicheWerbungskosten; }
            set {
                mBeruflicheWerbungskosten = value;
                fillGUI();
            }
        }

        public decimal AnzahlMonatsGehaelter {
            get { return anzahlMonatsGehaelter; }
            set {
                anzahlMonatsGehaelter = value;
                fillGUI();
            }
        }

        private void fillGUI() {

            // Set while fillGUI runs, so nested calls triggered by control events return at once.
            if ( mUpdating ) {
                return;
            }

            mUpdating = true;

            neAnzahlGehaelter.Value = anzahlMonatsGehaelter;
            // The annual gross is recomputed from the controls, not taken from the stored field.
            // For example, 14 × 3000 = 42000.
            mBruttoGehaltProJahr = Convert.ToDecimal( neAnzahlGehaelter.Value ) * neBruttoGehaltProMonat.Value;
            neBruttogehaltProJahr.Value = mBruttoGehaltProJahr;

            neGehaltssteigerung.Value = mGehaltssteigerung;
            neBeruflicheWerbungskosten.Value = mBeruflicheWerbungskosten;

            mUpdating = false;
        }

        private void neBruttoGehaltProMonat_Validated( object sender, EventArgs e ) {
            fillGUI();
        }

        private void neAnzahlGehaelter_Validated( object sender, EventArgs e ) {

            try {
                // The cast throws if Value is not a boxed decimal. The empty catch then keeps the
                // previous count and skips the refresh.
                decimal anzahlGehaelter = ( decimal )neAnzahlGehaelter.Value;
                this.anzahlMonatsGehaelter = anzahlGehaelter;
                fillGUI();
            } catch {
            }
        }

        private void neGehaltssteigerung_Validated( object sender, EventArgs e ) {
            mGehaltssteigerung = ( decimal )neGehaltssteigerung.Value;
            fillGUI();
        }

        private void neBeruflicheWerbungskosten_Validated( object sender, EventArgs e ) {
            mBeruflicheWerbungskosten = neBeruflicheWerbungskosten.Value;
            fillGUI();
        }

        private void btnOk_Click_1( object sender, EventArgs e ) {
            // Setting DialogResult before Close lets the caller of ShowDialog tell OK from cancel.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click_1( object sender, EventArgs e ) {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void btnDetailInfoEinkommen_Click( object sender, EventArgs e ) {
            DetailInfoLoehne infoDialog = new DetailInfoLoehne();
            // Opens modally, so this dialog stays blocked until the info window closes.
            infoDialog.ShowDialog();
        }
    }
}
