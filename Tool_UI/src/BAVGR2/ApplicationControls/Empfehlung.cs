/*
 * Shows the benefit plan pages for two people, the prospect (VI) and the partner (PA), on one tab
 * control, each person with variant, employer-view and payroll tabs. DataUpdated reads the
 * customer and scenario, decides which tabs are visible, and fills only the controls behind the
 * tabs it shows. It runs when either recommendation control raises updateGUI and whenever the
 * selected tab changes. The updating field keeps these triggers from running it again while a pass
 * is still in progress.
 */
using BaseUIPrint;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using System.Windows.Forms;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Print.BAVGR2;
using Tool_UI.BAVGR2.CustomControls;

namespace Tool_UI.BAVGR2.ApplicationControls
{
    public partial class Empfehlung : UIBasis
    {
        /// <summary>
        /// Re-entrance guard for DataUpdated: while it is true, any further call returns at once,
        /// for example one raised by a tab change or updateGUI event during a pass.
        /// </summary>
        bool updating = false;


        /// <summary>
        /// InitializeComponent must run first because it creates the controls that are styled and
        /// wired below.
        /// </summary>
        public Empfehlung()
        {
            InitializeComponent();
            setVisualStyle();

            registerKeyEventHandler(this);

            // Only the two recommendation controls report changes through updateGUI; the other
            // variant controls are filled by DataUpdated but not listened to here.
            ucEmpfehlungVI.updateGUI += new UIBasisControl.UpdateGUI(DataUpdated);
            ucEmpfehlungPA.updateGUI += new UIBasisControl.UpdateGUI(DataUpdated);
        }

        /// <summary>
        /// Handles the prospect first, then the partner, and validates last; each person's tab set
        /// is switched as a whole before the variant decides which single variant page stays
        /// visible.
        /// </summary>
        public override void DataUpdated()
        {
            if (updating)
            {
                return;
            }

            updating = true;

            // The scenario must be a BAVGRSzenario2; any other type makes this cast throw before
            // the guard is reset.
            BAVGRSzenario2 szenario = (BAVGRSzenario2)Kunde.getSzenario();

            // If the prospect is not liable to wage tax or not eligible for support, all six
            // prospect tabs are hidden and none of their controls is filled.
            if ((!Kunde.getInteressent().isLohnsteuerpflichtig()) || (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI)))
            {
                ultraTabControl1.Tabs["utabVI"].Visible = false;
                ultraTabControl1.Tabs["utabVI2"].Visible = false;
                ultraTabControl1.Tabs["utabVI3"].Visible = false;
                ultraTabControl1.Tabs["uTabVI_AG"].Visible = false;
                ultraTabControl1.Tabs["utabAGVI"].Visible = false;
                ultraTabControl1.Tabs["utabGehaltVI"].Visible = false;
            }
            else
            {
                // All tabs are made visible first and the switch then hides the three variant tabs
                // that do not match, so one variant tab stays next to the employer and payroll
                // tabs; e.g. ENTGELTUMWANDLUNG leaves only the second variant page and fills
                // ucEntgeldtumwandlungVI2. A variant not covered by the switch leaves every
                // variant tab visible and fills none.
                ultraTabControl1.Tabs["utabVI"].Visible = true;
                ultraTabControl1.Tabs["utabVI2"].Visible = true;
                ultraTabControl1.Tabs["utabVI3"].Visible = true;
                ultraTabControl1.Tabs["uTabVI_AG"].Visible = true;
                ultraTabControl1.Tabs["utabAGVI"].Visible = true;
                ultraTabControl1.Tabs["utabGehaltVI"].Visible = true;
                switch (szenario.getPersonBAVGRVI().getBAVGR2Variante())
                {
                    case BAVGR2Variante.EMPFEHLUNG:

                        ultraTabControl1.Tabs["utabVI2"].Visible = false;
                        ultraTabControl1.Tabs["utabVI3"].Visible = false;
                        ultraTabControl1.Tabs["uTabVI_AG"].Visible = false;

                        ucEmpfehlungVI.setData(VIPA.VI, baseController, Kunde, true, true, true);
                        break;
                    case BAVGR2Variante.ENTGELTUMWANDLUNG:

                        ultraTabControl1.Tabs["utabVI"].Visible = false;
                        ultraTabControl1.Tabs["utabVI3"].Visible = false;
                        ultraTabControl1.Tabs["uTabVI_AG"].Visible = false;

                        // The second and third variant controls get null in place of Kunde and two
                        // flags instead of three.
                        ucEntgeldtumwandlungVI2.setData(VIPA.VI, baseController, null, true, true);
                        break;
                    case BAVGR2Variante.ENTGELTUMWANDLUNG_EZLO:

                        ultraTabControl1.Tabs["utabVI"].Visible = false;
                        ultraTabControl1.Tabs["utabVI2"].Visible = false;
                        ultraTabControl1.Tabs["uTabVI_AG"].Visible = false;

                        ucEntgeldtumwandlungVI3.setData(VIPA.VI, baseController, null, true, true);
                        break;
                    case BAVGR2Variante.ARBEITGEBER_FINANZIERT:

                        ultraTabControl1.Tabs["utabVI"].Visible = false;
                        ultraTabControl1.Tabs["utabVI2"].Visible = false;
                        ultraTabControl1.Tabs["utabVI3"].Visible = false;

                        ucAGFinanziert.setData(VIPA.VI, baseController, Kunde, true, true, true);
                        break;
                }

                // The employer view and the payroll tab are filled for every variant once the
                // prospect qualifies.
                ucEmpfehlungArbeitgeberVI.setData(VIPA.VI, Kunde);

                ucGehatlsabrechnungVI.setData(VIPA.VI, Kunde);
            }

            // Partner tabs are only considered for a married customer whose scenario includes
            // spouse advice.
            if ((Kunde.isVerheiratet()) && (szenario.isEhepartnerberatung()))
            {
                // Same rule as for the prospect, checked for the spouse with VIPA.PA.
                if ((!Kunde.getEhegatte().isLohnsteuerpflichtig()) || (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA)))
                {
                    ultraTabControl1.Tabs["uTabPA"].Visible = false;
                    ultraTabControl1.Tabs["uTabPA2"].Visible = false;
                    ultraTabControl1.Tabs["utabPA3"].Visible = false;
                    ultraTabControl1.Tabs["uTabPA_AG"].Visible = false;
                    ultraTabControl1.Tabs["uTabAGPA"].Visible = false;
                    ultraTabControl1.Tabs["utabGehaltPA"].Visible = false;
                }
                else
                {
                    ultraTabControl1.Tabs["uTabPA"].Visible = true;
                    ultraTabControl1.Tabs["uTabPA2"].Visible = true;
                    ultraTabControl1.Tabs["utabPA3"].Visible = true;
                    ultraTabControl1.Tabs["uTabPA_AG"].Visible = true;
                    ultraTabControl1.Tabs["uTabAGPA"].Visible = true;
                    ultraTabControl1.Tabs["utabGehaltPA"].Visible = true;
                    switch (szenario.getPersonBAVGRPA().getBAVGR2Variante())
                    {
                        // Mirrors the prospect's switch, filling the partner-side control for the
                        // chosen variant.
                        case BAVGR2Variante.EMPFEHLUNG:

                            ultraTabControl1.Tabs["utabPA2"].Visible = false;
                            ultraTabControl1.Tabs["utabPA3"].Visible = false;
                            ultraTabControl1.Tabs["uTabPA_AG"].Visible = false;

                            ucEmpfehlungPA.setData(VIPA.PA, baseController, Kunde, true, true, true);
                            break;
                        case BAVGR2Variante.ENTGELTUMWANDLUNG:

                            ultraTabControl1.Tabs["utabPA"].Visible = false;
                            ultraTabControl1.Tabs["utabPA3"].Visible = false;
                            ultraTabControl1.Tabs["uTabPA_AG"].Visible = false;

                            ucEntgeldtumwandlungPA2.setData(VIPA.PA, baseController, null, true, true);
                            break;
                        case BAVGR2Variante.ENTGELTUMWANDLUNG_EZLO:

                            ultraTabControl1.Tabs["utabPA"].Visible = false;
                            ultraTabControl1.Tabs["utabPA2"].Visible = false;
                            ultraTabControl1.Tabs["uTabPA_AG"].Visible = false;

                            ucEntgeldtumwandlungPA3.setData(VIPA.PA, baseController, null, true, true);
                            break;
                        case BAVGR2Variante.ARBEITGEBER_FINANZIERT:

                            ultraTabControl1.Tabs["utabPA"].Visible = false;
                            ultraTabControl1.Tabs["utabPA2"].Visible = false;
                            ultraTabControl1.Tabs["utabPA3"].Visible = false;

                            ucAGFinanziertPA.setData(VIPA.PA, baseController, Kunde, true, true, true);
                            break;
                    }

                    ucEmpfehlungArbeitgeberPA.setData(VIPA.PA, Kunde);

                    ucGehatlsabrechnungPA.setData(VIPA.PA, Kunde);
                }
            }
            else
            {
                // Reached when the customer is not married or spouse advice is off, so every
                // partner tab is hidden without touching the partner controls.
                ultraTabControl1.Tabs["uTabPA"].Visible = false;
                ultraTabControl1.Tabs["uTabPA2"].Visible = false;
                ultraTabControl1.Tabs["uTabPA3"].Visible = false;
                ultraTabControl1.Tabs["uTabPA_AG"].Visible = false;
                ultraTabControl1.Tabs["uTabAGPA"].Visible = false;
                ultraTabControl1.Tabs["utabGehaltPA"].Visible = false;
            }

            // Validation runs only after visibility and data of both people have been set.
            this.checkValidation();

            // Clears the guard so the next event can trigger a new pass.
            updating = false;
        }

        /// <summary>
        /// Each tab switch refreshes the page data; calls made while DataUpdated is already running
        /// are turned away by the updating flag.
        /// </summary>
        private void ultraTabControl1_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
        {
            this.DataUpdated();
        }
        
    }
}
