/*
 * Read-only dialog showing monthly net income, monthly child benefit and their sum, computed once
 * in the constructor from the tax service's output.
 */
using System;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.Misc;

using Common_Base_Calc.Types.Enums;

using EvraRia.Collection;

using Common_Core.Model.Kundendaten;
using Common_Core.Model.Adapter.Steuer;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;

namespace Common_UI.ApplicationFrames {
    public partial class InfoNettoKindergeld : UIDetailmasken {
        public InfoNettoKindergeld(SteuerService service1)
            : base() {
            InitializeComponent();

            // The service must be stored before fillGUI, which reads its output.
            this.service = service1;

            fillGUI();

            setVisualStyle();
        }

        private void fillGUI() {
            // Both annual figures are divided by 12 and then rounded separately; for example, an
            // annual net income of 30000 shows as 2500.
            decimal netto = EvraRia.Util.MathUtilsJN.roundDefault(
                (Common_Core.Module.ModulEinkommen.getNettoEinkommen(this.Kunde, service.getOutput().getSteuerngesamt()) / 12));
            decimal kindergeld = EvraRia.Util.MathUtilsJN.roundDefault(
                (service.getOutput().getKindergeld() / 12));

            this.neSummeNettoeinnahmen.Value = netto;
            this.neSummeKindergeld.Value = kindergeld;
            // The total adds the two already-rounded values, so it always matches the sum of the
            // two fields above.
            this.neSummeNettoeinnahmenInklKindergeld.Value = (netto + kindergeld);
        }

        private void btnOk_Click(object sender, EventArgs e) {
            this.Close();
        }
    }
}
