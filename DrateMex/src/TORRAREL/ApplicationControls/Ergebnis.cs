/*
 * A result screen with two tabs, each holding a ctrlErgebnis. The first is filled for VIPA.VI and
 * the second for VIPA.PA. The scenario is fetched once at construction. Each data update
 * re-evaluates whether the second tab is visible, always refills the first, and refills the second
 * only when the scenario holds PA person data.
 */
using Common_Base.Application;
using Common_UI.ApplicationControls;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using DrateMex.TORRAREL.CustomControls;

using Infragistics.Win.Misc;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using Common_UI.Interfaces;

namespace DrateMex.TORRAREL.ApplicationControls
{
    public partial class Ergebnis : UIBasis
    {
        #region Variables

        private readonly TORRARELSzenario szenario;

        #endregion

        #region Constructor

        public Ergebnis()
        {
            InitializeComponent();
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            setVisualStyle();
            registerKeyEventHandler(this);
            // The scenario is assigned only when an application context exists, because the early
            // return above skips this line.
            szenario = (TORRARELSzenario)Kunde.getSzenario();
            customInitialization();
        }
        #endregion

        #region Methods

        /// <summary>
        /// The partner tab (index 1) is shown only if partner data exists when the screen is
        /// constructed or its data is updated.
        /// </summary>
        private void customInitialization()
        {
            //PA Tab Visibility
            ultraTabControl1.Tabs[1].Visible = szenario.getPersonenDatenTORRAREL_PA() != null;
        }

        public override void DataUpdated()
        {
            checkValidation();
            customInitialization();

            ctrlErgebnis_VI.setData(Common_Base_Calc.Types.Enums.VIPA.VI);

            // This is the same check that drives the tab's visibility, so a hidden partner tab is
            // never filled.
            if (szenario.getPersonenDatenTORRAREL_PA() != null)
            {
                ctrlErgebnis_PA.setData(Common_Base_Calc.Types.Enums.VIPA.PA);
            }
        }

        #endregion
    }
}
