/*
 * Shows the investor-mentality questionnaire of the current customer's investment scenario inside
 * a single ctrlAnlegermentalitaet child. The constructor takes the scenario from Kunde, derives
 * the insurance start date once, and subscribes DataUpdated to the updateGUI events of the child,
 * its APM and EFA question panels and lists, and every question control in them. Whenever any of
 * these raises updateGUI, DataUpdated pushes the scenario's investment data and questions back
 * into the child and then runs validation. validateControl only sets the navigation index and
 * reports success.
 */
using System.ComponentModel;
using UpdateGUI = Common_UI.ApplicationImplementation.Base.UIBasisControl.UpdateGUI;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_Base.Application;
using Common_UI.ApplicationControls;
using Common_Base_Calc.Util;
using EvnoTo.INVEST.Model.Types.Enums;
using Common_Base.Config;
using EvnoTo.INVEST.Model.Szenariodaten;
using Common_Core;
using EvraRia.Util;
using Common_UI.Util;
using Common_Print.Interfaces;

namespace DrateMex.INVEST.ApplicationControls
{
    public class Anlegermentalitaet : UIBasis
    {
        /// <summary>
        /// Computed once in the constructor and readonly, so a later change of the calculation date
        /// or settings is not seen by this screen instance.
        /// </summary>
        private readonly DateTimeJN versicherungsbeginn;
        /// <summary>
        /// Supplies the investment data and question objects that DataUpdated passes to the child
        /// on every refresh.
        /// </summary>
        private readonly INVESTSzenario investSzenario;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// The only child control; all question panels and lists are reached through its public
        /// fields.
        /// </summary>
        private CustomControls.INVEST.ctrlAnlegermentalitaet ctrlAnlegermentalitaet1;

        public Anlegermentalitaet()
        {
            // Must run first, because the child control created here is used by the subscription
            // block below.
            InitializeComponent();
            this.setVisualStyle();
            registerKeyEventHandler(this);

            // Without a customer the constructor stops here, so investSzenario and
            // versicherungsbeginn stay null and no handlers are attached.
            if (Kunde == null) return;

            // Model für die UI-Komponenten setzen. 
            investSzenario = (INVESTSzenario)Kunde.getSzenario();
            // Passes the calculation date together with the use flag and the next-month day
            // threshold from the application settings.
            versicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                                                                  ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                                                                  ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());

            // Damit dieser Anweisungsblock nicht bei der erneuten Anzeige dieser Maske ausgeführt wird:
            if (ctrlAnlegermentalitaet1.isUpdateGUIUsed() == false)
            {
                // die unten aufgeführten Controls lösen ein updateGUI aus, daher wird dieses Event hier ´defniert
                ctrlAnlegermentalitaet1.updateGUI += new UpdateGUI(DataUpdated);
                
                // The APM panel and each of its question controls are subscribed separately, so a
                // change in any single question refreshes the screen; this set covers questions 1,
                // 2, 3, 4, 6 and 15.
                ctrlAnlegermentalitaet1.ctrlAPMFragen1.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage11.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage21.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage31.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage41.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage61.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage151.updateGUI += new UpdateGUI(DataUpdated);
               

                // Liste mit APM-Fragen
                ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.updateGUI += new UpdateGUI(DataUpdated);
                // APM-Frage 1.
                ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage11.updateGUI += new UpdateGUI(DataUpdated);
                // APM-Frage 2.
                ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage21.updateGUI += new UpdateGUI(DataUpdated);
                // APM-Frage 3.
                ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage31.updateGUI += new UpdateGUI(DataUpdated);
                // APM-Frage 4.
                ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage41.updateGUI += new UpdateGUI(DataUpdated);
                // APM-Frage 6.
                ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage61.updateGUI += new UpdateGUI(DataUpdated);
                // APM-Frage 15
                ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage151.updateGUI += new UpdateGUI(DataUpdated);


                // The EFA panel is wired the same way, covering its questions 1 to 14, and its
                // list follows below with the same questions.
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage11.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage21.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage31.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage41.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage51.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage61.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage71.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage81.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage91.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage101.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage111.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage121.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage131.updateGUI += new UpdateGUI(DataUpdated);
                ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage141.updateGUI += new UpdateGUI(DataUpdated);

                // Liste mit EFA-Fragen
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 1
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage11.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 2
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage21.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 3
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage31.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 4
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage41.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 5
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage51.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 6
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage61.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 7
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage71.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 8
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage81.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 9
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage91.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 10
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage101.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 11
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage111.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 12
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage121.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 13
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage131.updateGUI += new UpdateGUI(DataUpdated);
                // EFA-Frage 14
                ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage141.updateGUI += new UpdateGUI(DataUpdated);
            }
        }

        /// <summary>
        /// Runs for every subscribed updateGUI event as well as for refreshes requested through the
        /// base class.
        /// </summary>
        public override void DataUpdated()
        {
            // base zuerst, da es sicherstellt, dass ctrlAnlegermentalitaet1 nicht null bzw. Dispose ist.
            base.DataUpdated();

            // Pushes the current scenario state into the child each time any question changes, so
            // the panels and lists show the same answers; true and 1 are passed as fixed
            // arguments.
            ctrlAnlegermentalitaet1.setData(investSzenario.getInvestmentData(), investSzenario.getInvestmentFragen(),versicherungsbeginn, true, 1);
            // Runs after setData, so validation works on the state that was just pushed.
            checkValidation();
        }

        /// <summary>
        /// Never reports an error: the result is always valid with an empty message, and its only
        /// other effect is setting the navigation index from the scenario.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            //Navigationindex setzen, bevor ein messageBox aufgerufen wird, welches den Focus der Controls macht.
            SelectedFondValidator.setNavigationIndex(investSzenario);

            ValidationErgebnis validationErgebnis = new ValidationErgebnis();
            validationErgebnis.setErrorMessage(string.Empty);
            validationErgebnis.setIsValid(true);
            return validationErgebnis;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components is never assigned in InitializeComponent, so it stays null and this
            // branch is skipped; the child control is released by base.Dispose together with the
            // rest of Controls.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.ctrlAnlegermentalitaet1 = new DrateMex.CustomControls.INVEST.ctrlAnlegermentalitaet();
            this.SuspendLayout();
            // 
            // ctrlAnlegermentalitaet1
            // 
            this.ctrlAnlegermentalitaet1.Location = new System.Drawing.Point(8, 5);
            this.ctrlAnlegermentalitaet1.Name = "ctrlAnlegermentalitaet1";
            this.ctrlAnlegermentalitaet1.Size = new System.Drawing.Size(798, 528);
            this.ctrlAnlegermentalitaet1.TabIndex = 1;
            // 
            // Anlegermentalitaet
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ctrlAnlegermentalitaet1);
            this.Name = "Anlegermentalitaet";
            this.Size = new System.Drawing.Size(975, 574);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
