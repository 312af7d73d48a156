/*
 * Shows the income input for the Interessent and, for a married customer whose scenario includes
 * spouse advice, for the partner, each on its own tab holding a UCEinkommen control. DataUpdated
 * loads the current scenario, rebuilds the notice text, shows a person's tab only when that person
 * is lohnsteuerpflichtig and BAV-förderfähig, hands the person to that tab's control, and then
 * calls checkValidation. validateControl applies the same eligibility test: if no relevant person
 * passes, it swaps the tabs for the notice label and reports invalid. Both read szenario, which
 * only DataUpdated assigns, so DataUpdated has to run first.
 */
using Tool_Core.BAVGR2.Model;
using Common_UI.ApplicationImplementation.Base;
using Tool_UI.BAVGR2.CustomControls;
using Common_Base_Calc.Types.Enums;
using Tool_Core.BAVGR2.Model.SzenarioDaten;

namespace Tool_UI.BAVGR2.ApplicationControls
{
    /// <summary>
    /// Einkommen von Interessent und Partner
    /// </summary>
    public partial class Einkommen : UIBasis
    {        
        /// <summary>
        /// true, wenn gerade ein DataUpdated ausgeführt wird
        /// </summary>
        private bool updating = false;

        /// <summary>
        /// aktuelles Szenario
        /// </summary>
        private BAVGRSzenario2 szenario;

        /// <summary>
        /// Default-Konstruktor
        /// </summary>
        public Einkommen()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
        }

        /// <summary>
        /// aktualiert die Daten des UI-Objekts 
        /// </summary>
        public override void DataUpdated()
        {           
            // Re-entry guard: a nested call made while an update is running returns here and does
            // nothing.
            if (updating)
            {
                return;
            }
            updating = true;

            // Fetched before setTextFoerderung, because that method and validateControl both read
            // szenario.
            szenario = (BAVGRSzenario2)Kunde.getSzenario();

            setTextFoerderung();

            //Interessent
            if(!Kunde.getInteressent().isLohnsteuerpflichtig() || !Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
            {
                // Failing either test hides the tab, and setData is then not called, so the
                // control keeps whatever it showed before.
                this.ultraTabControl1.Tabs["utabVI"].Visible = false;
            }
            else
            {
                this.ultraTabControl1.Tabs["utabVI"].Visible = true;
                this.ucEinkommenVI.setData(VIPA.VI);
            }
            

            //Ehepartner
            if (Kunde.isVerheiratet() && szenario.isEhepartnerberatung())
            {
                // The partner is only considered when married and the scenario is spouse advice;
                // otherwise the else branch hides the partner tab regardless of the partner's
                // data.
                if (!Kunde.getEhegatte().isLohnsteuerpflichtig() || !Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                {
                    this.ultraTabControl1.Tabs["uTabPA"].Visible = false;
                }
                else
                {
                    this.ultraTabControl1.Tabs["uTabPA"].Visible = true;
                    this.ucEinkommenPA.setData(VIPA.PA);
                }
            }
            else
            {
                this.ultraTabControl1.Tabs["uTabPA"].Visible = false;
            }

            // Runs only after both tabs' visibility is settled, and before the guard is released.
            checkValidation();
            updating = false;
        }

        /// <summary>
        /// setzt Hinweis bei nicht-Förderung
        /// </summary>
        private void setTextFoerderung()
        {
            // Reset to the base sentence on every call so that the hints appended below do not
            // pile up over repeated updates.
            this.lblHinweis.Text = "Sie sind nicht förderfähig. Eine Analyse ist somit nicht möglich.";
            
            //Ehepartner-Beratung und mindestens einer geringfügig beschäftigt
            if (Kunde.isVerheiratet() && szenario.isEhepartnerberatung())
            {
                // In spouse advice the hint appears if either person is geringfügig angestellt;
                // outside it only the Interessent's Berufsgruppe is read.
                if (Kunde.getPerson(VIPA.VI).getBerufsgruppe() == Berufsgruppe.GERINGFUEGIG_ANGESTELLT ||
                    Kunde.getPerson(VIPA.PA).getBerufsgruppe() == Berufsgruppe.GERINGFUEGIG_ANGESTELLT)
                {
                    this.lblHinweis.Text += "\n\nFalls einer Ihrer Kunden geringfügig Beschäftigter ist und eine betriebliche Altersversorgung abschließen möchte, gehen Sie bitte folgendermaßen vor:\nStellen Sie bei \"Persönliche Daten\" die Berufsgruppe auf \"Arbeitnehmer, Angestellter\". Insofern sich Ihr Kunde von der Versicherungspflicht in der Rentenversicherung hat befreien lassen, stellen Sie die gesetzliche Altersversorgung auf \"Versicherungsfreiheit\", ansonsten belassen Sie die Einstellung auf \"gesetzl. Rentenversicherung\".";
                }
            }
            //nur Interessent und geringfügig beschäftigt
            else if (Kunde.getPerson(VIPA.VI).getBerufsgruppe() == Berufsgruppe.GERINGFUEGIG_ANGESTELLT)
            {
                this.lblHinweis.Text += "\n\nFalls Ihr Kunde geringfügig Beschäftigter ist und eine betriebliche Altersversorgung abschließen möchte, gehen Sie bitte folgendermaßen vor:\nStellen Sie bei \"Persönliche Daten\" die Berufsgruppe auf \"Arbeitnehmer, Angestellter\". Insofern sich Ihr Kunde von der Versicherungspflicht in der Rentenversicherung hat befreien lassen, stellen Sie die gesetzliche Altersversorgung auf \"Versicherungsfreiheit\", ansonsten belassen Sie die Einstellung auf \"gesetzl. Rentenversicherung\".";
            }
        }

        /// <summary>
        /// überprüft, ob benötigte Daten in diesem Control gesetzt sind
        /// ist so bestimmt, dass das Data-Update kaskadisch von übergeordneten Controls erfolgen kann
        /// </summary>
        /// ergebnis.valid == true, falls die benötigten Daten alle gesetzt sind
        /// ergebnis.errormessage enthält die Meldung, falls die Daten fehlen (ansonsten leer)
        public override ValidationErgebnis validateControl()
        {
            // The message, label and tab visibility are reset first, so an earlier invalid result
            // does not persist once the data makes someone eligible.
            var ergebnis = base.validateControl();
            ergebnis.setErrorMessage(string.Empty);
            lblHinweis.Visible = false;
            this.ultraTabControl1.Visible = true;

            //es ist mindestens 1x eine Person förderfähig
            if (Kunde.isVerheiratet() && szenario.isEhepartnerberatung())
            {
                // Invalid only when both people fail. Example: the Interessent is not
                // lohnsteuerpflichtig but the partner is förderfähig, so the first clause is true
                // and the second false; the result stays valid and only the partner tab is shown.
                if (((!Kunde.getInteressent().isLohnsteuerpflichtig() || !Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI)) &&
                     (!Kunde.getEhegatte().isLohnsteuerpflichtig() || !Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))))
                {
                    lblHinweis.Visible = true;
                    this.ultraTabControl1.Visible = false;
                    ergebnis.setIsValid(false);
                }
            }
            else
            {
                // Without spouse advice the Interessent alone decides validity.
                if (!Kunde.getInteressent().isLohnsteuerpflichtig() || !Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
                {
                    lblHinweis.Visible = true;
                    this.ultraTabControl1.Visible = false;
                    ergebnis.setIsValid(false);
                }
            }
            return ergebnis;
        }
    }
}
