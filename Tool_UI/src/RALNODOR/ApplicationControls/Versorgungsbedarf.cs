/*
 * Shows the Versorgungsbedarf per person on an Interessent tab and a Partner tab, or a single
 * notice label when nobody qualifies. DataUpdated first resets the view to tabs visible and label
 * hidden. For each person it then either hides their tab (ONLY_RENTNER) or loads VI or PA data
 * into the embedded control. When every relevant person is ONLY_RENTNER, the label replaces the
 * whole tab control. A flag stops nested updates, and validation runs last.
 */
using System.Windows.Forms;

namespace Tool_UI.RALNODOR.ApplicationControls {
    public partial class Versorgungsbedarf: Common_UI.ApplicationImplementation.Base.UIBasis {
        /// <summary>
        /// Set for the whole of DataUpdated so a nested call returns immediately; being protected,
        /// derived classes can read it.
        /// </summary>
        protected bool updating = false;

        public Versorgungsbedarf() {
            InitializeComponent();

            registerKeyEventHandler(this);
            setVisualStyle();
        }
        public override void DataUpdated() {
            if(updating) {
                return;
            }
            updating = true;

            // Reset on every call because an earlier call may have swapped the tabs for the label.
            lblHinweis.Visible = false;
            ultraTabControl1.Visible = true;

            if(this.Kunde.isVerheiratet()) {
                // Example: married, Interessent ONLY_RENTNER, spouse not; this fails, the
                // Interessent tab is hidden and only the Partner tab is loaded with PA.
                if(this.Kunde.getInteressent().getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.ONLY_RENTNER &&
                   this.Kunde.getEhegatte().getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.ONLY_RENTNER) {
                    lblHinweis.Visible = true;
                    ultraTabControl1.Visible = false;
                }
                else {
                    if(this.Kunde.getInteressent().getBerufsgruppe() != Common_Base_Calc.Types.Enums.Berufsgruppe.ONLY_RENTNER) {
                        ultraTabControl1.Tabs["uTabInteressent"].Visible = true;
                        versorgungsbedarfVI.setData(Common_Base_Calc.Types.Enums.VIPA.VI);
                    }
                    else {
                        ultraTabControl1.Tabs["uTabInteressent"].Visible = false;
                    }
                    if(this.Kunde.getEhegatte().getBerufsgruppe() != Common_Base_Calc.Types.Enums.Berufsgruppe.ONLY_RENTNER) {
                        ultraTabControl1.Tabs["uTabEhegatte"].Visible = true;
                        versorgungsbedarfPA.setData(Common_Base_Calc.Types.Enums.VIPA.PA);
                    }
                    else {
                        ultraTabControl1.Tabs["uTabEhegatte"].Visible = false;
                    }
                }
            }
            else {
                // Unmarried: the partner tab is hidden.
                ultraTabControl1.Tabs["uTabEhegatte"].Visible = false;
                // Single retiree: the whole tab control is hidden, so the Interessent tab's own
                // visibility does not matter.
                if(this.Kunde.getInteressent().getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.ONLY_RENTNER) {
                    lblHinweis.Visible = true;
                    ultraTabControl1.Visible = false;

                }
                else {
                    // Set explicitly because the designer creates both tabs hidden.
                    ultraTabControl1.Tabs["uTabInteressent"].Visible = true;
                    versorgungsbedarfVI.setData(Common_Base_Calc.Types.Enums.VIPA.VI);
                }
            }

            // Runs after all visibility and data changes so validation sees the final view.
            this.checkValidation();
            updating = false;
        }
    }
}
