/*
 * Shows read-only yearly social insurance contributions (pension, unemployment, health/care) for
 * the Interessent and, when Kunde is married, for the spouse. The constructor first builds the
 * designer controls, then fillGUI fills them, then setVisualStyle runs. fillGUI creates one
 * InputSozialversicherung and SozialversicherungService per person and copies the service results
 * into the matching CurrencyInput fields. The window width follows the marital status, so the
 * spouse group box only shows when there are spouse values.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Base_Calc.Types.Enums;

namespace Common_UI.ApplicationFrames
{
    public partial class InfoSozialversicherungsDaten : UIDetailmasken
    {
        #region Initialize
        public InfoSozialversicherungsDaten()
        {
            InitializeComponent();
            // Must run after InitializeComponent, because it writes into the controls created
            // there.
            fillGUI();
            setVisualStyle();
        }
        #endregion

        #region Private Member
        /// <summary>
        /// Sozialversicherungs-Services
        /// </summary>
        private void fillGUI() 
        {
            #region Sozialversicherung Interessent
            Common_Core.Model.Adapter.Sozialversicherung.Input.IInputSozialversicherung input = 
                new InputSozialversicherung(Kunde, VIPA.Interessent);
            SozialversicherungService service = new SozialversicherungService(input);
            
            setLabelRentenversicherung(lblRentenversicherungVI, Kunde.getInteressent().getPflichtversorgung());
            // Each service amount is multiplied by 12, so a getBeitragAN of 150 shows as 1800.
            neRentenversicherungVI.Value = service.getOutputRV().getBeitragAN() * 12;
            neArbeitslosenversicherungVI.Value = service.getOutputAV().getBeitragAN() * 12;
            neKrankenPflegeversicherungVI.Value = service.getBeitragKrankenPflegeVersicherung() * 12;
            #endregion

            #region Sozialversicherung Ehegatte
            // The service is rebuilt with VIPA.Ehepartner, so the spouse values never mix with the
            // Interessent's results.
            if (Kunde.isVerheiratet())
            {
                grpEhepartner.Visible = true;

                input = new InputSozialversicherung(Kunde, VIPA.Ehepartner);
                service = new SozialversicherungService(input);

                setLabelRentenversicherung(lblRentenversicherungPA, Kunde.getEhegatte().getPflichtversorgung());
                neRentenversicherungPA.Value = service.getOutputRV().getBeitragAN() * 12;
                neArbeitslosenversicherungPA.Value = service.getOutputAV().getBeitragAN() * 12;
                neKrankenPflegeversicherungPA.Value = service.getBeitragKrankenPflegeVersicherung() * 12;
                this.Size = new System.Drawing.Size(611, 222); 
            }
            else
            {
                grpEhepartner.Visible = false;
                // 310 wide keeps only the first group box (x 12, width 282, ending at 294) in
                // view.
                this.Size = new System.Drawing.Size(310, 222); 
            }
            #endregion
            btnOk.Focus();
        }

        private void setLabelRentenversicherung(Infragistics.Win.Misc.UltraLabel l, Pflichtversorgung? versorgung)
        {
            // A null versorgung, or any other value, falls through to the default
            // "Rentenversicherung" text.
            if (versorgung == Pflichtversorgung.Versorgungswerk_Arrgeordnet)
                l.Text = "Versorgungswerk";
            else if (versorgung == Pflichtversorgung.Alterskasse)
                l.Text = "Alterskasse";
            else
                l.Text = "Rentenversicherung";
        }
        #endregion

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
