/*
 * Shows one recommendation tab per person (VI and PA), each holding an EmpfehlungKVNR control.
 * When an application context exists, the constructor loads the scenario and shows a tab only if
 * that person's proposal is not NONE; the PA tab also requires a married customer. DataUpdated
 * fills the VI control, and the PA control for married customers, then validates, with a flag that
 * stops nested calls.
 */
#region Using Directives

using System.Windows.Forms;
using Tool_UI.KVNR.CustomControls.Empfehlung;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Tool_Core.KVNR.Types.Enums;
using Common_Base.Application;

#endregion

#region Namespace Directive

namespace Tool_UI.KVNR.ApplicationControls
{
#endregion

    public partial class Empfehlung : Common_UI.ApplicationImplementation.Base.UIBasis
    {
        
        #region Instance Fields

        /// <summary>
        /// Assigned only in customInitialization, so tab visibility reflects the scenario as it was
        /// when the control was built.
        /// </summary>
        private KVNRSzenario szenario;

        private bool updating = false;

        #endregion

        #region Public Constructors

        public Empfehlung()
        {
            //
            // The InitializeComponent() call is required for Windows Forms designer support.
            //
            InitializeComponent();

            // Without an application context, the constructor stops after building the controls,
            // so no key handler, style or tab visibility is applied.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
          
            registerKeyEventHandler(this);
           
            setVisualStyle();    

            this.customInitialization();
        }

        #endregion

        #region Private Methods

        //bei der Erstbelegung Zugriff auf potenzielle Controls einschränken Bsp. Partner wird nicht angezeigt, wenn der Kunde unverheiratet ist.
        private void customInitialization()
        {
            this.szenario = (KVNRSzenario) this.Kunde.getSzenario();

            if (this.szenario.getPersonendatenKVNR(VIPA.VI).getVorschlag() == Vorschlag.NONE)
            {
                this.ultraTabControl1.Tabs["VI"].Visible = false;
            }
            else
            {
                this.ultraTabControl1.Tabs["VI"].Visible = true;
            }

            // Marriage is checked first, so PA proposal data is only read for married customers.
            if (this.Kunde.isVerheiratet() && this.szenario.getPersonendatenKVNR(VIPA.PA).getVorschlag() != Vorschlag.NONE)
            {
                this.ultraTabControl1.Tabs["PA"].Visible = true;
            }
            else
            {
                this.ultraTabControl1.Tabs["PA"].Visible = false;
            }
        }

        #endregion

        #region Public Methods

        public override void DataUpdated()
        {
            // Do not update while we are updating...
            if (updating)
            {
                return;
            }
            // Set before the setData calls so that any DataUpdated reached through them returns at
            // once instead of recursing.
            updating = true;

            this.empfehlungKVNRVI.setData(VIPA.VI);
            if (this.Kunde.isVerheiratet())
            {
                // For unmarried customers the PA control is not refreshed.
                this.empfehlungKVNRPA.setData(VIPA.PA);
            }

            //flag, damit hier nicht unendlich durchlaufen wird, wenn Empfehlung waehlen aufgerufen wird.
            updating = false;
            this.checkValidation();
        }

        #endregion
    }
}
