/*
 * Displays the investor-type panel. setData stores the question set and investment data, sets the
 * explanatory label and then calls fillGUI, which shows the investor type the person chose
 * individually. The button opens the AnlegertypAnpassen dialog with the same two objects and calls
 * fireUpdateGUI after it closes. setData must run before fillGUI or a button click, because both
 * dereference investmentFragen, which starts as null.
 */
namespace DrateMex.CustomControls.INVEST
{
    using Common_UI.ApplicationImplementation.Base;
    using EvnoTo.INVEST.Model.Szenariodaten;
    using DrateMex.ApplicationFrames.INVEST;
    using EvraRia.Util;
    using System;
    using System.Windows.Forms;

    public partial class ctrlAnlegertypBestimmen : UIBasisControl
    {
        #region Struktur
        private InvestmentFragen investmentFragen = null;
        private InvestmentData investmentData = null;
        public ctrlAnlegertypBestimmen()
        {
            InitializeComponent();
        }
        #endregion

        #region Öffentliche Methode
        public void setData(InvestmentFragen investmentFragen1, InvestmentData investmentData1, DateTimeJN versicherungsbeginn, bool isAPM)
        {
            investmentFragen = investmentFragen1;
            investmentData = investmentData1;
            lblAnlegertyp.Text = investmentFragen.getTextAnlegertyp(isAPM, versicherungsbeginn);
            // When not all questions are answered for the isAPM variant, the text set just above
            // is replaced and the button is relabelled for direct determination.
            if (!investmentFragen.isAlleFragenBeantwortet(isAPM))
            {
                btnAnlegertypAnpassen.Text = "Anlegertyp direkt bestimmen";
                lblAnlegertyp.Text = "Zur Bestimmung Ihres Anlegertyps beantworten Sie bitte die Fragen zur Anlegermentalität.";
            }
            fillGUI();
        }

        /// <summary>
        /// Anlegertypverschiedenheit
        /// </summary>
        public override void fillGUI()
        {
            // The German adjective fills {0}; for example, DYNAMISCH yields "Sie haben sich
            // persönlich als dynamischen Anlegertyp eingestuft."
            string anlegertypverschiedenheit = "Sie haben sich persönlich als {0} Anlegertyp eingestuft.";
            switch (investmentFragen.getAnlegertypIndividuell())
            {
                case EvnoTo.INVEST.Model.Types.Enums.Anlegertyp.DYNAMISCH:
                    anlegertypverschiedenheit = string.Format(anlegertypverschiedenheit, "dynamischen");
                    break;
                case EvnoTo.INVEST.Model.Types.Enums.Anlegertyp.SICHERHEITSORIENTIERT:
                    anlegertypverschiedenheit = string.Format(anlegertypverschiedenheit, "sicherheitsorientierten");
                    break;
                case EvnoTo.INVEST.Model.Types.Enums.Anlegertyp.AUSGEWOGEN:
                    anlegertypverschiedenheit = string.Format(anlegertypverschiedenheit, "ausgewogenen");
                    break;
                // Any other type value empties the label instead of showing the unfilled template.
                default:
                    anlegertypverschiedenheit = string.Empty;
                    break;
            }
            this.lblAuswahlAnlegertyp.Text = anlegertypverschiedenheit;
        }
        #endregion

        #region Ereignismethoden
        private void btnAnlegertypAnpassen_Click(object sender, EventArgs e)
        {
            AnlegertypAnpassen dlg = new AnlegertypAnpassen(investmentFragen, investmentData);
            // ShowDialog blocks until the dialog closes, so fireUpdateGUI runs only afterwards,
            // however the dialog was closed.
            dlg.ShowDialog();
            this.fireUpdateGUI();
        }
        #endregion
    }
}
