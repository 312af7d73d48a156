/*
 * A user control that shows how a premium is split between the automatic portfolio management
 * (APM) and the FENTATIA fund, and lets that split be edited. setData stores the investment data,
 * investor questions, insurance start, pension path and three mode flags, then calls fillGUI,
 * which derives enablement, values, visibility and texts from them. User changes flow back into
 * investmentData through two handlers: the radio handler sets a default share, and the share
 * editor's Validated handler checks the range, writes the share and refills the form. While
 * fillGUI runs, the updating flag stops the radio handler from writing back.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinTabControl;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Common_UI.ApplicationFrames;

using Common_Core.Model;
using Common_Core.Util;
using EvnoTo.INVEST;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Input;
using EvnoTo.INVEST.Model.Szenariodaten;
using Common_UI.ButtonControls;
using Common_Core.Model.SzenarioDaten;
using Common_UI.Util;
using EvraRia.Util;
using EvnoTo.INVEST.Model.Types.Enums;
using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;
using Common_Base.Config;

namespace DrateMex.CustomControls.INVEST
{
    public partial class ctrlAPMInvestment : UIBasisControl
    {
        #region Felder

        /// <summary>
        /// Holds the FENTATIA share and preset flag. In standalone mode fillGUI reads the shown
        /// values from it and both handlers write to it.
        /// </summary>
        private InvestmentData investmentData;
        private InvestmentFragen investmentFragen;
        private Boolean isEBT;
        /// <summary>
        /// Marks a result view. It disables both radio buttons and forces the share editor to
        /// read-only.
        /// </summary>
        private Boolean isErgebnis;
        /// <summary>
        /// Chooses where the shown shares come from: investmentData when set, otherwise rente. The
        /// radio handler writes to investmentData only in this mode.
        /// </summary>
        private Boolean isStandalone;
        /// <summary>
        /// May be null. Every non-standalone branch of fillGUI checks it before use.
        /// </summary>
        private VersorgungswegRente rente;
        /// <summary>
        /// Set only for the duration of fillGUI, so that radio changes made by code are not taken
        /// as user choices.
        /// </summary>
        private Boolean updating;
        /// <summary>
        /// The reference date for the savings phase length, the customer's entry age and the
        /// investor type rules.
        /// </summary>
        private DateTimeJN versicherungsbeginn;

        #endregion Felder

        #region Konstruktoren

        /// <summary>
        /// Without an application context the constructor stops after layout, and no FENTATIA
        /// picture is loaded.
        /// </summary>
        public ctrlAPMInvestment()
        {           
            InitializeComponent();

            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                return;

            pcbFENTATIA.Image = ResourceHelper.getResourceImage("FENTATIA.jpg");
       }

        #endregion Konstruktoren

        #region Methoden

        /// <summary>
        /// These getters return what setData last stored, and null before the first call.
        /// </summary>
        public InvestmentData getInvestmentData()
        {
            return investmentData;
        }

        public InvestmentFragen getInvestmentFragen()
        {
            return investmentFragen;
        }

        public DateTimeJN getVersicherungsbeginn()
        {
            return versicherungsbeginn;
        }

        public VersorgungswegRente getRente()
        {
            return rente;
        }

        /// <summary>
        /// All fields are assigned before fillGUI runs, because fillGUI reads each of them,
        /// including investmentData and investmentFragen without a null check.
        /// </summary>
        public void setData(InvestmentData investmentData, InvestmentFragen investmentFragen, Boolean isErgebnis, DateTimeJN versicherungsbeginn, Boolean isStandalone, VersorgungswegRente rente, Boolean isEBT)
        {
            this.investmentData = investmentData;
            this.investmentFragen = investmentFragen;
            this.isErgebnis = isErgebnis;
            this.versicherungsbeginn = versicherungsbeginn;
            this.isStandalone = isStandalone;
            this.rente = rente;
            this.isEBT = isEBT;

            fillGUI();
        }

        /// <summary>
        /// Runs in phases: enabling the radio buttons (skipped for result views), then filling
        /// values, then visibility and texts by product. Each call starts from enabled buttons and
        /// hidden labels, so earlier fills leave no stale warning.
        /// </summary>
        public override void fillGUI()
        {           
            // While this flag is set, rdbFENTATIAFondsJa_CheckedChanged returns at once. Setting
            // Checked below therefore never writes back into investmentData, and the write in that
            // handler never retriggers fillGUI.
            updating = true;

            // A result view never lets the FENTATIA choice change. The branches below can only disable
            // the buttons further, except the 10–11 year case.
            rdbFENTATIAFondsJa.Enabled = !this.isErgebnis;
            rdbFENTATIAFondsNein.Enabled = !this.isErgebnis;

            this.lblFENTATIAWarning.Visible = false;
            this.lblFENTATIAHinweis.Visible = false;


            if (!isErgebnis)
            {
                if (isStandalone)
                {               
                    // The time data is built from the insurance start, the pension start, the
                    // configured savings years setting and yearly payment. Only its count of whole
                    // savings years is used.
                    IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
                    ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);

                    int anzahlGanzeJahreAnsparphase = zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

                    Produktauswahl produktauswahl = investmentData.getProduktauswahl();
             
                    // Only GNR and GNP products get term, age and investor type checks here. Other
                    // products keep both buttons enabled in standalone mode.
                    if (produktauswahl == Produktauswahl.GNR || produktauswahl == Produktauswahl.GNP)
                    {
                        if (produktauswahl == Produktauswahl.GNR)
                        {
                            int alter = Kunde.getInteressent().getAlterExakt(versicherungsbeginn);
                            // The age check takes priority in the text. With 8 savings years and
                            // age 70, the age warning is shown. With 8 years and age 40, the ten
                            // year warning is shown. Either way both buttons are disabled.
                            if (anzahlGanzeJahreAnsparphase < 10 || alter > 68)
                            {
                                if (alter > 68)
                                    this.lblFENTATIAWarning.Text = "Voraussetzung FENTATIA-Fonds: Höchsteintrittsalter 68 Jahre";
                                else
                                    this.lblFENTATIAWarning.Text = "Voraussetzung FENTATIA-Fonds: Mindestaufschubdauer 10 Jahre.";
                                this.lblFENTATIAWarning.Visible = true;
                                this.lblFENTATIAHinweis.Visible = false;
                                // A chained assignment that disables both radio buttons.
                                this.rdbFENTATIAFondsJa.Enabled = this.rdbFENTATIAFondsNein.Enabled = false;
                            }

                            // This block runs after the warning block and overrides it. With a 10
                            // or 11 year savings phase, an entry age of at most 68 and FENTATIA
                            // already preset, the warning is hidden, the hint is shown and both
                            // radio buttons are enabled again.
                            if (anzahlGanzeJahreAnsparphase >= 10 && anzahlGanzeJahreAnsparphase < 12 && alter <= 68 && investmentData.isFENTATIAVorgabe())
                            {
                                this.lblFENTATIAWarning.Visible = false;
                                this.lblFENTATIAHinweis.Visible = true;
                                this.rdbFENTATIAFondsJa.Enabled = true;
                                this.rdbFENTATIAFondsNein.Enabled = true;
                            }
                        }

                        // A chance-oriented investor type with no individually chosen type locks
                        // the FENTATIA choice. Both buttons stay disabled, whatever the term and age
                        // checks decided.
                        if (investmentFragen.getAnlegertyp(true, versicherungsbeginn) == Anlegertyp.DYNAMISCH && investmentFragen.getAnlegertypIndividuell() == null)
                        {
                            rdbFENTATIAFondsJa.Enabled = false;
                            rdbFENTATIAFondsNein.Enabled = false;
                        }
                    }


                }
                else
                {
                    // Outside standalone mode the FENTATIA choice comes from the pension path and
                    // cannot be changed here.
                    this.rdbFENTATIAFondsJa.Enabled = false;
                    this.rdbFENTATIAFondsNein.Enabled = false;
                }
            }
                

            // In standalone mode the APM share is read from investmentData as its own value rather
            // than derived from the FENTATIA share.
            if (isStandalone)
            {
                this.neFENTATIAAnteil.Value = investmentData.getFENTATIAFondsAnteil();
                // Setting Checked here can raise CheckedChanged, which the updating flag turns
                // into a no-op.
                this.rdbFENTATIAFondsJa.Checked = investmentData.isFENTATIAVorgabe();
                this.rdbFENTATIAFondsNein.Checked = !investmentData.isFENTATIAVorgabe();

                this.naAPMAnteil.Value = investmentData.getAPMAnteil();
            }
            else if (investmentData.getProduktauswahl() != Produktauswahl.FKP && rente != null)
            {
                this.neFENTATIAAnteil.Value = rente.getAnteilFENTATIAFonds();
                this.rdbFENTATIAFondsJa.Checked = rente.isFENTATIAFondsVorhanden();
                this.rdbFENTATIAFondsNein.Checked = !rente.isFENTATIAFondsVorhanden();

                // Shares are fractions of the premium, not percentages. A FENTATIA share of 0.3 gives
                // an APM share of 0.7.
                this.naAPMAnteil.Value = 1 - rente.getAnteilFENTATIAFonds();
            }

            // The share is editable only when FENTATIA is chosen, the screen is not a result view, and
            // the control is standalone or EBT. Tab stop follows, so the read-only field is
            // skipped.
            this.neFENTATIAAnteil.ReadOnly = this.rdbFENTATIAFondsNein.Checked || isErgebnis || (!isEBT && !isStandalone);
            this.neFENTATIAAnteil.TabStop = !this.neFENTATIAAnteil.ReadOnly; 

            ctrlAnlegertypBestimmen1.Visible = true;
            grpInvestmentloesung.Visible = true;
            grpZusatzinformationen.Visible = true;
            // Decides only whether the combination sentence is appended to the intro text at the
            // end. Only the GNP single premium or missing pension path case clears it again.
            bool showFENTATIA = false;
            // FKP shows the pie chart image and hides all FENTATIA controls. Other products show
            // the curve image.
            if (investmentData.getProduktauswahl() == Produktauswahl.FKP)
            {
                pcbAPM.Image = ResourceHelper.getResourceImage("APM_Torten.jpg");
                pnlFENTATIA.Visible = false;
                // "fentatia" is the tab key assigned in InitializeComponent.
                ultraTabControl1.Tabs["fentatia"].Visible = false;
            }
            else
            {
                pcbAPM.Image = ResourceHelper.getResourceImage("APM_Kurven.jpg");

                showFENTATIA = true; 

                // Outside standalone mode, EBT hides the FENTATIA panel and tab. Otherwise the
                // share stays visible, but the choice buttons do not.
                if (!this.isStandalone)
                {
                    if (this.isEBT)
                    {
                        pnlFENTATIA.Visible = false;
                        ultraTabControl1.Tabs["fentatia"].Visible = false;
                    }

                    else
                    {
                        lblFENTATIAWahl.Visible = false;
                        rdbFENTATIAFondsJa.Visible = false;
                        rdbFENTATIAFondsNein.Visible = false;
                        // Without the FENTATIA choice buttons, the label tells whether the shown share
                        // was chosen or only recommended.
                        if (rente != null && rente.isFENTATIAFondsVorhanden())
                            lblFENTATIAAnteil.Text = "gewünschter FENTATIA-Anteil in % des Beitrags";
                        else
                            lblFENTATIAAnteil.Text = "empfohlener FENTATIA-Anteil in % des Beitrags";
                        
                        if (investmentData.getProduktauswahl() == Produktauswahl.GNP)
                        {
                            // In a fund-based product, a single premium or a missing pension path
                            // hides the FENTATIA panel and tab. It also drops the combination sentence
                            // from the intro text.
                            if (rente == null || rente.getBeitragsvariante() == Beitragsvariante.EINMALBEITRAG)
                            {
                                showFENTATIA = false; 
                                pnlFENTATIA.Visible = false;
                                ultraTabControl1.Tabs["fentatia"].Visible = false;
                            }
                            else
                                pnlFENTATIA.Visible = true;
                        }
                        else
                            pnlFENTATIA.Visible = true;
                    }
                }
                else
                {
                    pnlFENTATIA.Visible = true;
                }


            }

            // The neutral intro sentence is used only for a dynamic investor type with no
            // individually chosen type. Every other case states that the investment matches the
            // investor type.
            if (investmentFragen.getAnlegertypIndividuell() == null &&  investmentFragen.calculateAnlagetyp(true, versicherungsbeginn) == Anlegertyp.DYNAMISCH)
                lblInvestmentloesung.Text = "Eine Kapitalanlage kann im Rahmen des Automatischen Portfolio Managements (APM) erfolgen.";
            else
                lblInvestmentloesung.Text = "Sie wünschen eine Ihrem Anlegertyp entsprechende Kapitalanlage. Diese erfolgt durch das Automatische Portfolio Management (APM).";

            if(showFENTATIA)
                lblInvestmentloesung.Text += " Eine Kombination mit dem FENTATIA-Fonds ist möglich.";


            // The embedded investor type control is refilled with the same objects on every fill,
            // so it reflects each share change.
            ctrlAnlegertypBestimmen1.setData(investmentFragen, investmentData, versicherungsbeginn, true);

            if (isErgebnis)
                this.neFENTATIAAnteil.ReadOnly = true;

            // Cleared last, so CheckedChanged events raised anywhere during the fill are ignored.
            updating = false;
        }


        #endregion Methoden

        #region Ereignisbehandlung

        /// <summary>
        /// Only this button is subscribed. Because the two radio buttons share a container,
        /// choosing "nein" unchecks "ja", which also raises this event, so both choices pass
        /// through here.
        /// </summary>
        private void rdbFENTATIAFondsJa_CheckedChanged(object sender, EventArgs e)
        {
                
            if (updating)
                return;

            if (isStandalone)
            {

                // Choosing yes presets a share of 0.05, the lowest accepted value. Choosing no
                // clears the share to 0 and the preset flag.
                if (rdbFENTATIAFondsJa.Checked)
                    investmentData.setFENTATIA((decimal)0.05, true);
                else
                    investmentData.setFENTATIA(0,false);
            }
        }

        private void neFENTATIAAnteil_Validated(object sender, EventArgs e)
        {
            // Read-only states come from fillGUI, so result views and locked modes never write
            // here.
            if (this.neFENTATIAAnteil.ReadOnly)
                return;

            // The editor holds fractions, not whole percentages. The "nnn%" mask only formats them
            // through the percentage filter.
            decimal alterWert = (decimal)this.neFENTATIAAnteil.Value;

            // Accepted are values from 0.05 to 0.95, and exactly 1. For example, 0.5 and 1 pass
            // unchanged, while 0.03 or 0.97 show the message and revert to the stored share.
            if (alterWert < 0.05m || alterWert > 0.95m)
            {
                if (alterWert != 1m)
                {
                    new CustomMessageBox("Der Prozentsatz muss zwischen 5 % und 95 % bzw. 100 % liegen.", "Hinweis").ShowDialog();
                    alterWert = investmentData.getFENTATIAFondsAnteil();
                }
           }

            // Only the share changes. The current FENTATIA preset flag is kept as it is.
            investmentData.setFENTATIA(alterWert, investmentData.isFENTATIAVorgabe());
            
            // The form is refilled so that the APM share and the read-only states reflect the new
            // FENTATIA share.
            fillGUI();
        }

        /// <summary>
        /// Opens the APM fund facts document through the external process starter.
        /// </summary>
        private void infoAPM_Click(object sender, EventArgs e)
        {
            ExternProzessStarter.openLink("https://www.nordstern-versicherung.example/media/fondsfakten-automatisches-portfolio-management.pdf");
        }

        /// <summary>
        /// Opens the FENTATIA document through the external process starter.
        /// </summary>
        private void infoFENTATIA_Click(object sender, EventArgs e)
        {
            ExternProzessStarter.openLink("http://www.nordstern-versicherung.example/getdownloadlatestversion/730");
        }

        /// <summary>
        /// Builds the request for the guarantee slider page. It takes the adviser data from the
        /// user configuration and the target address from the application settings, then passes
        /// them with a fixed identifier and the authorization constant to LockerUtil.
        /// </summary>
        private void btnGarantieschieber_Click(object sender, EventArgs e)
        {
            Beraterdaten beraterdaten = UserConfigManager.getInstance().getBeraterdaten();
            string nummer = "gnp-syranor";
            string daten = DatenAPFUtil.getDatenAPF(beraterdaten, null);
            string url = ConfigManager.getInstance().getApplicationSettings().getUrlGarantieschieber();

            LockerUtil.openUrlWithLocker(nummer, daten, url, LockerUtil.AUTHORIZATION_BASE64_SYRANOR);
        }

        #endregion Ereignisbehandlung




    }
}
