/*
 * Shows current and lifetime income for the Interessent and, if the customer is married, for the
 * spouse. A person whose Berufsgruppe is ONLY_RENTNER gets a notice group instead of the two
 * income groups. DataUpdated sets this visibility per person and passes VI or PA to SetData only
 * for groups that are shown. It then runs validation, with a flag that blocks nested updates.
 */
using System.Windows.Forms;

namespace Tool_UI.RALNODOR.ApplicationControls {
    public partial class Lebenseinkommen: Common_UI.ApplicationImplementation.Base.UIBasis {
        /// <summary>
        /// True while DataUpdated runs, so a nested call made during SetData or checkValidation
        /// returns at once instead of redoing the layout.
        /// </summary>
        private bool updating = false;

        public Lebenseinkommen() {
            InitializeComponent();
            setVisualStyle();

            this.registerKeyEventHandler(this);
        }
        public override void DataUpdated() {
            if(updating) {
                return;
            }
            updating = true;
      
            //------------------ Interessent -----------------------//
            if(this.Kunde.getInteressent().getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.ONLY_RENTNER) {
                grpEinkommenVI.Visible = false;
                grpLebenseinkommenVI.Visible = false;
                grpHinweisVI.Visible = true;
            }
            else {
                grpHinweisVI.Visible = false;
                grpEinkommenVI.Visible = true;
                grpLebenseinkommenVI.Visible = true;
                // Child controls are loaded only when shown, so a retiree's hidden controls keep
                // whatever data they last held.
                ucEinkommenVI.SetData(Common_Base_Calc.Types.Enums.VIPA.VI);
                ucLebenseinkommenVI.SetData(Common_Base_Calc.Types.Enums.VIPA.VI);
            }


            //------------------ Ehegatte -----------------------//
            if(this.Kunde.isVerheiratet()) {
                // getEhegatte is consulted only after isVerheiratet holds, so an unmarried
                // customer's spouse is never read.
                if(this.Kunde.getEhegatte().getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.ONLY_RENTNER) {
                    grpEinkommenPA.Visible = false;
                    grpLebenseinkommenPA.Visible = false;
                    grpHinweisPA.Visible = true;
                }
                else {
                    grpHinweisPA.Visible = false;
                    grpEinkommenPA.Visible = true;
                    grpLebenseinkommenPA.Visible = true;
                    ucEinkommenPA.SetData(Common_Base_Calc.Types.Enums.VIPA.PA);
                    ucLebenseinkommenPA.SetData(Common_Base_Calc.Types.Enums.VIPA.PA);
                }
            }
            else {
                grpEinkommenPA.Visible = false;
                grpLebenseinkommenPA.Visible = false;
            }

            // Validation runs after the visibility and data changes so it sees the final state.
            this.checkValidation();
            updating = false;
        }
    }
}
