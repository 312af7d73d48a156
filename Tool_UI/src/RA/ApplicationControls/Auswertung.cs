/*
 * Drives the risk analysis evaluation view on top of a shared evaluation control: it hides the
 * tables tab and relabels captions by configured Programmkennung. On initialization it sets the
 * text generator, builds both document names from the interessent's getName, getVorname and the
 * calculation date, and loads the consultation date from the szenario. Validating the date editor
 * writes the date back to the szenario.
 */
using System;
using System.Windows.Forms;

using Common_Base.Config;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Print.Interfaces;
using EvraRia.Util;
using Tool_Print.RA.Print;

namespace Tool_UI.RA.ApplicationControls
{
    public partial class Auswertung : Common_UI.ApplicationControls.Auswertung
    {

        public Auswertung()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

            // Hides the inherited tables tab so only the other evaluation tabs show here.
            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            
            chkPersEinkommen.Text = "Persönliche Daten";
            // Only Vorsorgeanalyse gets "Beratung vom"; every other program keeps the designer
            // caption "Analyse vom".
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.Vorsorgeanalyse)
            {
                label3.Text = "Beratung vom";
            }
        }

        protected override void initAuswertung()
        {
            // Runs first, so values set below win over any the base assigns to the same members.
            base.initAuswertung();

            TextGenerator = getTXTextGenReport();

            // Example: getName "Muster", getVorname "Anna" gives "Muster_Anna_Risikoanalyse_" plus
            // the short date string.
            DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Risikoanalyse_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            beratungsprotokoll1.DefaultDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Vermittlerprotokoll_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            beratungsprotokoll1.DocumentTitel = "Vermittler-Protokoll";

            Beratungsdatum.Value = Kunde.getSzenario().getBeratungsDatum().getDateTime();
        }

        private TXTextGenReport getTXTextGenReport()
        {
            return new TXTextGenReport();
        }

        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
            // Parses the editor's text, not its Value, and stores whatever tryParse returns.
            Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(Beratungsdatum.Text));
        }
    }
}
