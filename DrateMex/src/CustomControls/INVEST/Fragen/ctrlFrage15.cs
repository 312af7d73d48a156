/*
 * Shows questions 15, 16 and 17 as three groups of three radio buttons and keeps them in step with
 * an InvestmentFragen model. The constructor replaces the designer's button texts with texts
 * looked up in the AntwortTexte singleton by answer type and value. setData stores the model and
 * two settings and then calls fillGUI, which asks FrageAntwort.fillAntwort to reflect the model in
 * each group. A button change runs its question's handler, which writes back through
 * FrageAntwort.setAntwort and then calls fireUpdateGUI. The handlers read the stored fields, so
 * setData has to run before the buttons are used.
 */
using System;
using System.Windows.Forms;
using BriroBex;
using Common_UI.ApplicationImplementation;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.INVEST.Model.Szenariodaten;

namespace DrateMex.CustomControls.INVEST.Fragen
{
    public partial class ctrlFrage15 : UIBasisControl
    {
        #region private 

        /// <summary>
        /// Model read by fillGUI and written by the handlers; it stays null until setData assigns
        /// it.
        /// </summary>
        private InvestmentFragen investmentFragen = null;
        
        /// <summary>
        /// Passed unchanged to every setAntwort call.
        /// </summary>
        private bool isStandalone = false;

        /// <summary>
        /// Passed unchanged to every setAntwort call; 0 until setData assigns it.
        /// </summary>
        private int anzahlProdukte = 0;

        #endregion

        #region public ctrlFrage15()

        public ctrlFrage15()
        {
            InitializeComponent();

            rdbAW_15_1.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage15)][InvestmentFragen.AntwortenFrage15.AW1];
            rdbAW_15_2.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage15)][InvestmentFragen.AntwortenFrage15.AW2];
            rdbAW_15_3.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage15)][InvestmentFragen.AntwortenFrage15.AW3];

            // Question 16 maps its buttons in the opposite order to questions 15 and 17: the first
            // button shows the AW3 text and the third button shows the AW1 text.
            rdbAW_16_1.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage16)][InvestmentFragen.AntwortenFrage16.AW3];
            rdbAW_16_2.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage16)][InvestmentFragen.AntwortenFrage16.AW2];
            rdbAW_16_3.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage16)][InvestmentFragen.AntwortenFrage16.AW1];

            rdbAW_17_1.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage17)][InvestmentFragen.AntwortenFrage17.AW1];
            rdbAW_17_2.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage17)][InvestmentFragen.AntwortenFrage17.AW2];
            rdbAW_17_3.Text = DrateMex.INVEST.AntwortTexte.getInstance().getAntwortTexte()[typeof(InvestmentFragen.AntwortenFrage17)][InvestmentFragen.AntwortenFrage17.AW3];
        }

        #endregion

        #region public void setData()

        public void setData(InvestmentFragen investmentFragen, bool isStandalone, int anzahlProdukte)
        {
            this.investmentFragen = investmentFragen;
            this.isStandalone = isStandalone;
            this.anzahlProdukte = anzahlProdukte;

            // The GUI is refilled right after the fields are set, so a second setData call
            // replaces what the earlier model showed.
            fillGUI();
        }

        #endregion


        #region public override void fillGUI()

        public override void fillGUI()
        {
            fillFrage15();
            fillFrage16();
            fillFrage17();            
        }

        #endregion

        #region private void fillFrage()

        private void fillFrage15()
        {
            // Button order here (first, second, third) matches the order used in the question 15
            // handler.
            FrageAntwort.fillAntwort(15, investmentFragen, null,
                rdbAW_15_1, rdbAW_15_2, rdbAW_15_3,
                null, null, null, null, null);
        }

        private void fillFrage16()
        {
            FrageAntwort.fillAntwort(16, investmentFragen, null,
                rdbAW_16_1, rdbAW_16_2, rdbAW_16_3,
                null, null, null, null, null);
        }

        private void fillFrage17()
        {
            FrageAntwort.fillAntwort(17, investmentFragen, null,
                rdbAW_17_1, rdbAW_17_2, rdbAW_17_3,
                null, null, null, null, null);
        }

        #endregion

        #region private void rdbAW_15_1_CheckedChanged()

        /// <summary>
        /// The designer wires all three question 15 buttons to this handler, so it passes the whole
        /// group to setAntwort instead of using sender.
        /// </summary>
        private void rdbAW_15_1_CheckedChanged(object sender, EventArgs e)
        {
            FrageAntwort.setAntwort(15, isStandalone, investmentFragen, anzahlProdukte, null,
                rdbAW_15_1, rdbAW_15_2, rdbAW_15_3,
                null, null, null, null, null);

            // Called after setAntwort, so listeners see the model with the new answer already
            // written.
            fireUpdateGUI();
        }

        #endregion

        #region private void rdbAW_16_1_CheckedChanged()

        private void rdbAW_16_1_CheckedChanged(object sender, EventArgs e)
        {
            FrageAntwort.setAntwort(16, isStandalone, investmentFragen, anzahlProdukte, null,
                rdbAW_16_1, rdbAW_16_2, rdbAW_16_3,
                null, null, null, null, null);

            fireUpdateGUI();
        }
        
        #endregion

        #region private void rdbAW_17_1_CheckedChanged()

        private void rdbAW_17_1_CheckedChanged(object sender, EventArgs e)
        {
            FrageAntwort.setAntwort(17, isStandalone, investmentFragen, anzahlProdukte, null,
                rdbAW_17_1, rdbAW_17_2, rdbAW_17_3,
                null, null, null, null, null);

            fireUpdateGUI();
        }

        #endregion

    }
}
