/*
 * Extends the shared evaluation control with a report view docked into the report tab. On load it
 * checks the customer's person data, copies the user's cover-page and chart-colour choices into
 * the global print settings, and then builds and shows a report from a fresh text generator. The
 * constructor hides the tables tab and applies the visual style, but only when an application
 * context exists.
 */
using System;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinTabControl;
using Tool_Print.KVNR.Print;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Common_Base.Application;
using System.Windows.Forms;
using Common_UI.ApplicationFrames;

namespace Tool_UI.KVNR.ApplicationControls
{
    public partial class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        #region Konstruktoren

        public Auswertung()
        {
            InitializeComponent();

           
            // Without an application context the control keeps only its designer layout, so tab
            // hiding and styling run solely at runtime.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            //Tabs individuell anpassen
            this.utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;

            //Setzen der VisualStyles
            this.setVisualStyle();
        }

        #endregion

        protected override void initAuswertung()
        {
            // Pending window messages are processed before the base initialisation starts.
            System.Windows.Forms.Application.DoEvents();
            base.initAuswertung();
        }

        protected override void Auswertung_Load(object sender, EventArgs e)
        {
            // The base load runs first, so everything below works on the customer state it has
            // prepared.
            base.Auswertung_Load(sender, e);

            //Prüfung, ob die Personendaten fehlerfrei sind
            DetailMaskePersonendaten.CheckPersonendaten(this.Kunde);
   
            //Dokumentenansicht verstecken und erneut anzeigen lassen um evtl. kundenspezifische einstellungen zu übernehmen
            this.dokumentenAnsicht1.Visible = false;

            //neue Auswahl für Deckblatt
            Common_Base.Print.PrintSettings.getInstance().setDeckblattVariante(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            //neue Grafikeinstellung
            Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

            //Settinmgs
            this.dokumentenAnsicht1.TextGenerator = this.GetTXTextGenReport();
            // Joins the interested party's name and the current program name with an underscore,
            // so name "A" and program "B" give "A_B".
            this.dokumentenAnsicht1.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getAktuellesProgramm().getProgrammName();  
            this.dokumentenAnsicht1.UseDisclaimer = true;
            // The generator, name and disclaimer flag are set before this call, while the view is
            // still hidden. It is shown again only after the report is built.
            this.dokumentenAnsicht1.GenerateReport();
            this.dokumentenAnsicht1.Visible = true;
        }


        /// <summary>
        /// Each call creates a new generator, so every load gets its own instance.
        /// </summary>
        private Tool_Print.KVNR.Print.TXTextGenReport GetTXTextGenReport()
        {
            return new Tool_Print.KVNR.Print.TXTextGenReport();
        }


    }
}
