/*
 * Adds an eligibility rule to the inherited retirement-need screen. fillGUI counts the whole
 * saving years of the recommended classic pension path and sets a flag for the VALBEREL case,
 * which hides the gap-coverage group. validateControl reads that flag: while the first startup is
 * still pending, a change of the flag to true shows an info dialog, and confirming it cancels
 * further filling and starts the "EBT" module. While the flag stays set and filling is not
 * cancelled, validation fails and navigation is capped at this screen. OnPaint runs the first
 * check once, and setControlsLocation places the need inputs by marital status.
 */
using System;
using System.Windows.Forms;
using Tool_UI.DRAMEVAN.ApplicationControls;
using DrateMex.ApplicationFrames;
using Common_UI.Mainframe;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using Common_Base.Config;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.Model.SzenarioDaten;

namespace DrateMex.DRAMEVANCustom
{
    public partial class Versorgungsbedarf : Tool_UI.DRAMEVAN.ApplicationControls.Versorgungsbedarf
    {
        /// <summary>
        /// Written by fillGUI and read by validateControl, so fillGUI must run before validation
        /// for the result to be current.
        /// </summary>
        private bool valberelUndUnter12JahreBeitrag;
        /// <summary>
        /// Flag value that the dialog was last shown for, so the dialog opens only when the flag
        /// switches to true; it is set back to false whenever that test fails.
        /// </summary>
        private bool valberelUndUnter12JahreBeitrag_old;
        /// <summary>
        /// Set while fillGUI runs, so any nested call to fillGUI returns at once instead of
        /// repeating the calculation.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Stays true until the first paint that has an application context; validateControl shows
        /// its dialog only while this is true.
        /// </summary>
        private bool firstStartup = true;

        public Versorgungsbedarf()
        {
            InitializeComponent();

            // With no application context the constructor stops after building the controls, so
            // the visual style is not set and the table is not brought to the front.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                return;

            setVisualStyle();
            versorgungsAuswertungTabelle1.BringToFront();
        }

        protected override void fillGUI()
        {
            // Once the module switch has cancelled filling, the screen is no longer recalculated.
            if (this.isCancelFillGui())
                return;

            if (updating)
                return;

            updating = true;

            base.fillGUI();

            ZenveLin currentSzenario = (ZenveLin)Kunde.getSzenario();

            // Saving period from the classic pension path's insurance start and pension-start
            // year, the configured saving-years setting and yearly payment.
            ZaldeNor.Zeitdaten.Input.IInputZeitdaten inputZeitdaten = new Common_Core.Model.Adapter.Zeitdaten.Input.InputZeitdaten
                (currentSzenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().getVersicherungsbeginnVI(), currentSzenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRenteOhneCleanup().getRentenbeginnJahr(), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Common_Base_Calc.Types.Enums.Zahlungsweise.Jaehrlich);

            Common_Core.Model.Adapter.Zeitdaten.ZeitdatenService zeitdatenService = new Common_Core.Model.Adapter.Zeitdaten.ZeitdatenService(inputZeitdaten);

            int anzahlJahreAnsparphase = zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

            // The flag is true only for the VALBEREL advice type with fewer than 12 whole saving years;
            // e.g. 11 years hides the gap-coverage section and blocks navigation, 12 does not.
            valberelUndUnter12JahreBeitrag = (currentSzenario.getBeratungsauswahl() == Common_Base_Calc.Types.Enums.eBeratungsauswahl.VALBEREL && anzahlJahreAnsparphase < 12);

            // A flag of true, for example 11 saving years under VALBEREL, hides the coverage
            // section.
            grpDeckungderVersorgungsluecke.Visible = !valberelUndUnter12JahreBeitrag;

            updating = false;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);

            if (firstStartup)
            {
                if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                    return;

                // Validation waits for the first paint, because the dialog needs the control to be
                // placed in its parent form.
                checkValidation();

                firstStartup = false;
            }
        }

        public override ValidationErgebnis validateControl()
        {
            ValidationErgebnis ergebnis = new ValidationErgebnis();
            ergebnis.setErrorMessage(string.Empty);

            if (valberelUndUnter12JahreBeitrag && valberelUndUnter12JahreBeitrag_old != valberelUndUnter12JahreBeitrag)
            {
                // This is a direct cast, so the parent form must be a MainFrame or null.
                MainFrame mainframe = (MainFrame)ParentForm;
                if (mainframe != null && firstStartup)
                {
                    valberelUndUnter12JahreBeitrag_old = valberelUndUnter12JahreBeitrag;
                    var result = new InfoBoxVersorgungsbedarf().ShowDialog();

                    if (result == System.Windows.Forms.DialogResult.OK)
                    {
                        // Filling is cancelled before the module starts, so later fillGUI calls
                        // return at once and the test below no longer fails validation.
                        this.setCancelFillGui(true);
                        mainframe.startProgrammModul("EBT");

                    }
                }
            }
            else
            {
                valberelUndUnter12JahreBeitrag_old = false;
            }

            // If the flag is true and the dialog was dismissed without OK, navigation is capped at
            // this screen's index and the result is invalid.
            if (valberelUndUnter12JahreBeitrag && !this.isCancelFillGui())
            {
                Kunde.getSzenario().setMaxValidNavigationIndex(this.NavigationsEintrag.getIndex());
                ergebnis.setIsValid(false);
            }
            else
                ergebnis.setIsValid(true);

            return ergebnis;
        }

        #region Spezifische Exits

        private void InfoVersorgungsbedarfAufschubdauer_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoVersorgungsbedarfAufschubdauer", "Rentenbeginn und Aufschubdauer", "Info");
        }

        protected override void calcButtonBestehendeVersorgung_Click(object sender, EventArgs e)
        {
            ErfassungBruttoVersorgung brutto = new ErfassungBruttoVersorgung();
            brutto.setData();
            // The dialog is modal with this control as owner, so DataUpdated runs only after it
            // closes.
            brutto.ShowDialog(this);
            DataUpdated();
        }


        #endregion

        #region SizeAndLocation

        protected override void setControlsLocation()
        {
            base.setControlsLocation();

            // Verschieben der Einzelement auf den konkreten Positionen 
            if (Kunde.isVerheiratet())
            {
                this.neNettoeinkommen.Location = new System.Drawing.Point(290, 82);
                this.infoRentenbedarf.Location = new System.Drawing.Point(265, 111);
                this.neRentenbedarfinProzent.Location = new System.Drawing.Point(290, 111);
                this.neRentenbedarfInEuro.Location = new System.Drawing.Point(290, 141);
                this.label1.Location = new System.Drawing.Point(5, 171);
                this.btnDetailInfoInflation.Location = new System.Drawing.Point(265, 170);
                this.neInflation.Location = new System.Drawing.Point(290, 171);
                this.neRentenbedarfRentenbeginn.Location = new System.Drawing.Point(290, 201);
            }
            else
            {
                this.neNettoeinkommen.Location = new System.Drawing.Point(290, 58);
                this.infoRentenbedarf.Location = new System.Drawing.Point(265, 87);
                this.neRentenbedarfinProzent.Location = new System.Drawing.Point(290, 87);
                this.neRentenbedarfInEuro.Location = new System.Drawing.Point(290, 117);
                this.label1.Location = new System.Drawing.Point(5, 147);
                this.btnDetailInfoInflation.Location = new System.Drawing.Point(265, 146);
                this.neInflation.Location = new System.Drawing.Point(290, 147);
                this.neRentenbedarfRentenbeginn.Location = new System.Drawing.Point(290, 177);
            }
        }

        #endregion
    }
}
