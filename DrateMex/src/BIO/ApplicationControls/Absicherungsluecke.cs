/*
 * Fills the insurance-gap tab control with data. On each data update or tab switch it asks the GRV
 * service for three pension amounts computed from the customer's data and passes them to the child
 * panels. DataUpdated is the main entry: it caches the scenario, uses the updating flag so a
 * nested call does not re-enter fillGUI, and always runs validation afterwards. Tab visibility is
 * decided only on the first fill.
 */
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinTabControl;
using System.Windows.Forms;

namespace DrateMex.BIO.ApplicationControls
{
    public partial class Absicherungsluecke : UIBasis
    {
        /// <summary>
        /// Pension amounts from the last GRV call. fillGUI overwrites all three each time and
        /// passes them to the severe-illness, death and table panels.
        /// </summary>
        private decimal rentenhoeheteilweiseBU = 0;
        private decimal teilweiseErwerbsminderungsrente = 0;
        private decimal volleErwerbsminderungsrente = 0;
        private BIOSzenario szenario;
        /// <summary>
        /// Set only while DataUpdated runs fillGUI, so a DataUpdated reached again during that fill
        /// skips the refill but still validates.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Cleared after the first fillGUI, so later scenario changes never re-show or hide tabs.
        /// </summary>
        private bool firstStart = true;
        public Absicherungsluecke()
        {
            InitializeComponent();
            this.setVisualStyle();
        }

        public override void DataUpdated()
        {
            szenario = (BIOSzenario)Kunde.getSzenario();

            if (!updating)
            {
                updating = true;
                this.fillGUI();
                updating = false;
            }
            this.checkValidation();
        }

        public void fillGUI()
        {
            IInputGRV inputGRV = new InputGRV(Kunde, VIPA.VI);
            IOutputGRV outputGRV = new GRVService(inputGRV).getOutputGRV();

            volleErwerbsminderungsrente = outputGRV.getVolleErwerbsminderungsrente();
            teilweiseErwerbsminderungsrente = outputGRV.getTeilweiseErwerbsminderungsrente();
            rentenhoeheteilweiseBU = outputGRV.getRentenhoeheteilweiseBU();

            // This block reads the szenario field, which only DataUpdated assigns, so DataUpdated
            // must run before the first fill.
            if (firstStart)
            {
                BIOSzenario kundenSzenario = (BIOSzenario)Kunde.getSzenario();
                if (kundenSzenario.isRentnerKindSchuelerStudent() || kundenSzenario.isBusSchuelerOderStudent())
                {
                    ultraTabControl1.Tabs["utabKrankengeldAbsicherung"].Visible = false;
                }

                if (szenario.getPunkteverteilung().getEignung().get(0) == Ampel.Grau)
                {
                    ultraTabControl1.Tabs["utabSKV"].Visible = false;
                }

                if (szenario.getPunkteverteilung().getEignung().get(6) == Ampel.Grau)
                {
                    // Key utabRLS belongs to the Tod tab (utabTodesfall), not to a page named RLS.
                    ultraTabControl1.Tabs["utabRLS"].Visible = false;
                }

                // The Arbeitskraftabsicherung tab is hidden only when status entries 2, 3 and 7
                // are all Grau; if any one is not Grau, it stays visible.
                if (szenario.getPunkteverteilung().getEignung().get(2) == Ampel.Grau && szenario.getPunkteverteilung().getEignung().get(3) == Ampel.Grau && szenario.getPunkteverteilung().getEignung().get(7) == Ampel.Grau)
                {
                    ultraTabControl1.Tabs["utabBUEU"].Visible = false;
                }

                firstStart = false;
            }

            this.unfallAbsicherung1.setData();
            this.buAbsicherung1.setData();
            this.krankentagegeldAbsicherung1.setData();
            this.schwereKrankheitenAbsicherung1.setData(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            this.todesfallAbsicherung1.setData(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            this.pflegefallAbsicherung1.setData();
            this.pyramideAbsicherung1.setData();
            this.tabelleAbsicherungsluecke1.setData(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);

            this.Refresh();
        }

        /// <summary>
        /// Refills every panel on each tab switch, outside the updating guard.
        /// </summary>
        private void ultraTabControl1_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
        {
            this.fillGUI();
        }
    }
}
