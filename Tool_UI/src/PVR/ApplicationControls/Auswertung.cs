/*
 * Evaluation control for the PVR tool, built on the shared evaluation base. The constructor hides
 * the table tab and sets the labels. initAuswertung then picks the report text generator, builds
 * the default document names from the prospect's surname, first name and calculation date, and
 * shows the scenario's consultation date. When the user leaves the date editor, the entered date
 * is written back to the scenario.
 */
using System.Windows.Forms;
using Common_Base.Application;
using System;
using Tool_Print.PVR.Print;
using Common_Print.Interfaces;
using EvraRia.Util;

namespace Tool_UI.PVR.ApplicationControls
{
    public partial class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        #region Constructor  =======================================================

        /// <summary>
        /// Default-Konstruktor
        /// </summary>
        public Auswertung()
        {
            InitializeComponent();

            setVisualStyle();
            registerKeyEventHandler(this);

            //für die Parameterübersicht Tab nicht anzeigen,
            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;

            chkPersEinkommen.Text = "Persönliche Daten";

            // Under the AUSKUNFT program identifier the date label reads "Beratung vom" instead of
            // "Analyse vom".
            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getProgrammkennung()
                == Common_Base_Calc.Types.Enums.Programmkennung.AUSKUNFT)
            {
                label3.Text = "Beratung vom";
            }
            
        }

        #endregion


        protected override void initAuswertung()
        {
            // The base runs first, so the assignments below come after its initialisation.
            base.initAuswertung();
            TextGenerator = getTXTextGenReport();

            // Names follow Name_Vorname_Kind_Datum, e.g. surname "A", first name "B" gives
            // "A_B_PflegeVersicherung_" followed by the short date.
            DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname()
                + "_PflegeVersicherung_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            beratungsprotokoll1.DefaultDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname()
               + "_Vermittlerprotokoll_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            beratungsprotokoll1.DocumentTitel = "Vermittler-Protokoll";

            Beratungsdatum.Value = Kunde.getSzenario().getBeratungsDatum().getDateTime();
        }

        /// <summary>
        /// Gibt die tool-spezifische <see cref="TXTextGenReport"/>-Instanz zurück.
        /// </summary>
        private TXTextGenReport getTXTextGenReport()
        {
            return new TXTextGenReport();
        }

        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
            // The editor's text, not its Value, is parsed into a DateTimeJN and stored on the
            // customer's scenario.
            base.Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(Beratungsdatum.Text));
        }

        
    }
}
