/*
 * Shows a read-only breakdown of the monthly maximum contribution for one pension product. The
 * constructor stores the product and consultation data, builds the controls, then fills them once.
 * Each figure is a yearly amount from the product or from the customer's existing contracts,
 * looked up for the product's insurance-start year and divided by 12.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;

using Common_UI;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components.Input;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Infos zum Höchstbeitrag BAV
    /// </summary>
    public partial class InfoBAVHoechstBeitrag : UIDetailmasken
    {
        /// <summary>
        /// Set once in the constructor and read only by fillGUI.
        /// </summary>
        private readonly VersorgungswegRente mRente;
        private readonly VIPA mVipa;

        /// <summary>
        /// Konstruktor für InfoBAVHoechstBeitrag
        /// </summary>
        /// <param name="rente">Der Versorgungsweg der Rente</param>
        /// <param name="vipa">Der Beratungsprozess</param>
        public InfoBAVHoechstBeitrag(VersorgungswegRente rente,VIPA vipa)
        {
            // Must run before fillGUI, because fillGUI writes into the controls created here.
            InitializeComponent();
            mRente = rente;
            mVipa = vipa;

            fillGUI();
            setVisualStyle();
        }


        #region Privates
        private void fillGUI()
        {
            string title = mRente.getProdukt();
            this.grpHoechstbeitragBAV.Text =  "Höchstbeitrag " + title;
            // The insurance-start year shown in the title is also the year passed to the three
            // existing-contract lookups below.
            this.lblTitel.Text = "Höchstbeitrag " + title + " " + mRente.getVersicherungsbeginn(mVipa).getYear();

            // Yearly amounts are shown per month, e.g. 3000 a year is shown as 250.
            this.neHoechstbeitragBAV.Value = mRente.getHoechstbeitrag(mVipa) / 12;

            this.neBestehendeDirektversicherung363.Value = Kunde.getVersorgungssituation()
                .getVorhandeneDirektversicherung363JahrI(mRente.getVersicherungsbeginn(mVipa).getYear(),mVipa) / 12;
            this.neBestehendePensionskasse.Value = Kunde.getVersorgungssituation()
                .getVorhandenePensionskasseJahrI(mRente.getVersicherungsbeginn(mVipa).getYear(),mVipa) / 12;
            this.neBestehenderPensionsfonds.Value = Kunde.getVersorgungssituation()
                .getVorhandenePensionsFondsJahrI(mRente.getVersicherungsbeginn(mVipa).getYear(),mVipa) / 12;


            // The remaining amount comes from getMaximaleSparleistung, not from subtracting the
            // fields above.
            this.neHoechstbeitragMonat.Value = mRente.getMaximaleSparleistung(mVipa) / 12;
        }
        #endregion

        #region Events
        private void btnOk_Click(object sender, EventArgs e)
        {
            // The designer hides btnAbbrechen, so this is the only visible way to close the form.
            Close();
        }
        private void btnInfo_Click(object sender, EventArgs e)
        {
            openInfoBox(
                "InfoErmittlungHoechstbeitrags",
                "Ermittlung des Höchstbeitrags",
                 "Info Höchstbeitrag");
        }

        #endregion

  
    }
}
