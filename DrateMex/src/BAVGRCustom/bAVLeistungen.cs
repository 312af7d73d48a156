/*
 * Shows the benefit panels on the "Interessent" (VI) and "Partner" (PA) tabs, making each tab
 * visible only when the related person is liable for wage tax and the bAV check passes for that
 * VIPA value. Each visible panel is then filled through setData.
 */
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.BAVGR2.Model.SzenarioDaten;

namespace DrateMex.BAVGRCustom
{
    public partial class bAVLeistungen : UIBasis
    {
        /// <summary>
        /// Set while DataUpdated runs, so a nested call returns at once instead of refreshing the
        /// tabs again.
        /// </summary>
        private bool updating;

        public bAVLeistungen()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
        }

        public override void DataUpdated()
        {
            if (updating)
            {
                return;
            }

            updating = true;

            BAVGRSzenario2 szenario = (BAVGRSzenario2)Kunde.getSzenario();

            // A hidden tab skips setData, so its panel keeps whatever data it held before.
            if ( !Kunde.getInteressent().isLohnsteuerpflichtig() || !Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) )
            {
                ultraTabControl1.Tabs["utabVI"].Visible = false;
            }
            else
            {
                ultraTabControl1.Tabs["utabVI"].Visible = true;
                uCbAVLeistungenVI.setData(VIPA.VI);
            }

            // The partner tab needs both marriage and spouse advice in the scenario. Failing
            // either hides it without checking the spouse.
            if (Kunde.isVerheiratet() && szenario.isEhepartnerberatung())
            {
                if (!Kunde.getEhegatte().isLohnsteuerpflichtig() || !Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                {
                    ultraTabControl1.Tabs["uTabPA"].Visible = false;
                }
                else
                {
                    ultraTabControl1.Tabs["uTabPA"].Visible = true;
                    uCbAVLeistungenPA.setData(VIPA.PA);
                }
            }
            else
            {
                ultraTabControl1.Tabs["uTabPA"].Visible = false;
            }

            checkValidation();

            updating = false;
        }
    }
}
