#region Using Directives

using System.Windows.Forms;
using Tool_UI.KVNR.CustomControls.Einkommen;
using Tool_UI.KVNR.CustomControls;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Application;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Types.Enums;

#endregion

#region Namespace Directive

namespace Tool_UI.KVNR.ApplicationControls
{
#endregion

    public partial class Einkommen : Common_UI.ApplicationControls.Einkommen
    {

        #region Instance Fields

        private bool updating = false;

        #endregion

        #region Public Constructors

        public Einkommen()
        {
            //
            // The InitializeComponent() call is required for Windows Forms designer support.
            //
            InitializeComponent();

            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
          
            registerKeyEventHandler(this);
        
            setVisualStyle(); 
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
            // Set before the base refresh, so a nested DataUpdated call triggered by it or by
            // setData returns at once.
            updating = true;

            //Einkommen VI und PA Aktualisieren (Daten aus Common)
            base.DataUpdated();

            // Filled after the shared income data from the base class.
            this.erfassungBasisrenteKVNRVI.setData(VIPA.VI);
            this.erfassungKVVI.setData(VIPA.VI);
            
            if (this.Kunde.isVerheiratet())
            {
                this.erfassungBasisrenteKVNR_PA.setData(VIPA.PA);
                this.erfassungKVPA.Visible = true;
                this.erfassungKVPA.setData(VIPA.PA);   
            }
            else
            {
                // For a single customer the partner health insurance capture is hidden and not
                // filled.
                this.erfassungKVPA.Visible = false;
            }

            //flag, damit hier nicht unendlich durchlaufen wird, wenn Empfehlung waehlen aufgerufen wird.
            updating = false;
            this.checkValidation();
        }

        #region Validation

        //Die Clientsetzungen basieren auf der Grundlage, wenn kein Vorschlag ausgewählt, dann wurde die Methode datenauswählen in BerImpl nicht angepasst, somit gibt es keine SKontenher, abwew und auch keine SZendekend, was die Auswertung erheblich einschränken würde. Grundlage vorläufig, somit gibt es den jetzigen Stand der Validierung.
        public override ValidationErgebnis validateControl()
        {
            // The cast requires a KVNRSzenario; any other scenario type throws here.
            KVNRSzenario szenario = (KVNRSzenario)this.Kunde.getSzenario();

            bool visibleVI = szenario.getPersonendatenKVNR(VIPA.VI).getVorschlag() != Vorschlag.NONE;
            //bei Ledigen besteht ein PA-Tab, obwohl der Kunde in diesem Szenario nicht existiert, deswegen auf die Spouse-Daten prüfen.
            bool visiblePA = this.Kunde.isVerheiratet() && szenario.getPersonendatenKVNR(VIPA.PA).getVorschlag() != Vorschlag.NONE;

            //zeige Hinweislabel
            bool showMessage = !visibleVI && !visiblePA;
            // The hint appears only when neither person has a proposal, e.g. a single customer
            // with NONE, or a married couple both with NONE.
            gbHinweis.Visible = showMessage;

            ValidationErgebnis ergebnis = new ValidationErgebnis();
            // Validity is the inverse of the hint and the message is always empty, so the hint box
            // is the only explanation shown.
            ergebnis.setIsValid(!showMessage);
            ergebnis.setErrorMessage(string.Empty);

            return ergebnis;
        }

        #endregion

        #endregion
    }
}
