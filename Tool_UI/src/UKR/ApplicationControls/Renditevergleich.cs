using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Enums;

using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;

using Common_UI.ApplicationImplementation.Base;

using ChartingFactory.Interfaces.InputInterfaces;

using Infragistics.Win.UltraWinTabControl;

using Tool_Core.UKR.Model.Adapter.KapitalAuszahlung;
using Tool_Core.UKR.Model.Adapter.Rendite;
using Tool_Core.UKR.Model.Adapter.RenditeVergleich;
using Tool_Core.UKR.Model.SzenarioDaten;
using Tool_Core.UKR.Types.Enums;



namespace Tool_UI.UKR.ApplicationControls
{
    /// <summary>
    /// Zeigt die Renditen eines <see cref="ApplicationInterfaces.ISzenario">Szenarios</see> an.
    /// </summary>
    public partial class Renditevergleich : UIBasis
    {
        #region Private Properties

        /// <summary>
        /// Referenz auf das Renditethermometer.
        /// </summary>
        private readonly IChartRenditevergleich chart;


        /// <summary>
        /// Referenz auf das berechnete <see cref="ISzenario"/>.
        /// </summary>
        private readonly UKRSzenario szenario;


        /// <summary>
        /// Referenz auf den Versorgungsweg BAV Unterstützungskasse des Szenarios.
        /// </summary>
        private readonly VersorgungsWegBAVUnterstuetzungskasse versorgungsWegBavUnterstuetzungskasse;

        /// <summary>
        /// Ursprünglicher Text des Labels zur Renditeminderung mit Platzhalter für den Steuersatz.
        /// </summary>
        private readonly string renditeminderungVorlage;

        /// <summary>
        /// Set while controls are filled from code so that the CheckedChanged and ValueChanged
        /// handlers return early and do not write back to the scenario or call DataUpdated again.
        /// </summary>
        private bool updating;
        #endregion

        #region Konstruktor

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public Renditevergleich()
        {
            // Set before InitializeComponent because the designer sets Checked = true on the radio
            // buttons, which raises CheckedChanged while szenario is still null.
            updating = true;
            InitializeComponent();
            setVisualStyle();

            // Keep the label text with its {0} placeholder before DataUpdated overwrites it, so
            // each update formats from the template and not from the last result.
            renditeminderungVorlage = lblRenditeminderung.Text;

            //Eventhandler für Keyevents registrieren
            registerKeyEventHandler(this);

            if (AppContextProvider.getApplicationContext() == null)
            {
                // Without an application context the fields stay null and updating stays true, so
                // the guarded handlers keep returning early.
                return;
            }
           
            szenario = (UKRSzenario)Kunde.getSzenario();

            chart = chartingContainer1.getChart<IChartRenditevergleich>();

            versorgungsWegBavUnterstuetzungskasse = szenario.getVersorgungsWegBAVUnterstuetzungskasse();

            cbRenditevorschlag.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Renditevorschlag));
            
            updating = false;
        }
        #endregion

        #region Overrides

        /// <summary>
        /// Wird aufgerufen sobald neue Daten in dem Kunden oder <see cref="IComponentContext" /> vorhanden sind,
        /// und aktualisiert die Anzeige der Controls.
        /// </summary>
        public override void DataUpdated()
        {
            updating = true;

            decimal renditeNachSteuer;
            // For a pension payout the net return is read directly. For a lump-sum payout the net
            // capital is computed first and then turned into a return over the savings phase.
            if (szenario.getAuszahlungsart() == Auszahlungsart.Rente)
            {
                renditeNachSteuer = versorgungsWegBavUnterstuetzungskasse.getNettorendite();
            }
            else
            {
                var inputKapitalAuszahlung = new InputKapitalAuszahlung(Kunde, Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.V1).getYear(), versorgungsWegBavUnterstuetzungskasse.getAngespartesKapitalVI());
                var kaService = new KapitalAuszahlungService(inputKapitalAuszahlung);
                kaService.calculate();

                var inputRendite = new InputRendite(versorgungsWegBavUnterstuetzungskasse.getVersorgungswegeOutput().getVersorgungVI().getAnsparphase(), kaService.getOutputKapitalAuszahlung().getKapitalNetto());
                var renditeService = new RenditeService(inputRendite);
                renditeNachSteuer = renditeService.getOutputRendite().getRendite();
            }

            naRenditeGesamt1.Value = renditeNachSteuer;

            var inputRenditeVergleich = new InputRenditeVergleich(Kunde, renditeNachSteuer, szenario.getRenditevorgabe(), szenario.getIndividuelleRenditeVorSteuer());
            var renditeService2 = new RenditeServiceVergleich(inputRenditeVergleich);

            neRenditeVorSteuer.Value = renditeService2.getOutputRendite().getRenditeVorSteuer();
            naRenditeMinderungSteuer.Value = renditeService2.getOutputRendite().getRenditeMinderungSteuer();

            decimal renditeNettoSparprodukt = renditeService2.getOutputRendite().getRenditeNachSteuer();
            
            ((Control)chart).Visible = true;
            //Negative Rendite wird als Nullrendite interpretiert
            if (renditeNachSteuer < 0)
            {
                renditeNettoSparprodukt = 0;
                ((Control)chart).Visible = false;
            }
           
            naRenditeGesamt2.Value = renditeNettoSparprodukt;

            // Zum Aufrufzeitpunkt der DataUpdated-Methode existiert keine Results-Instanz, ist aber für 
            // die Abgeltungssteuer notwendig. Daher wird der Abgeltungsteuersatz direkt ermittelt.

            var inputSteuer = new InputSteuer(Kunde);
            var steuerService = new SteuerService(inputSteuer);
            var abgeltungsteuersatz = steuerService.getOutput().getAbgeltungsteuersatz();
            
            // "P" formats a rate as a percentage in the current culture, so a rate of 0.25 shows
            // as about "25.00 %".
            lblRenditeminderung.Text = string.Format(renditeminderungVorlage, abgeltungsteuersatz.ToString("P"));


            if (szenario.getRenditevorgabe() == Renditevorgabe.SparproduktNoetig)
            {
                lblIndividuelleVorgabe.Text = "Nötige Rendite vor Steuer eines Sparproduktes";
                lblRenditeNachSteuer.Text = "= Rendite nach Steuer eines Sparproduktes";

                // Setting Checked raises CheckedChanged on both buttons; the updating flag keeps
                // this from calling DataUpdated again.
                rdbSparprodukt.Checked = true;
                rdbIndividuell.Checked = false;
                lblSparprodukt.Visible = true;
                lblSparprodukt.Text = "Das alternative Sparprodukt müsste eine Rendite von " + FormatJN.ProzentWert(renditeService2.getOutputRendite().getRenditeVorSteuer()) + " vor Steuer erwirtschaften, um die identische Rendite nach Steuer wie die U-Kasse zu erreichen.";                
                // In this mode the pre-tax return is a computed result, so the field is read-only.
                // It is only editable in the individual mode.
                neRenditeVorSteuer.ReadOnly = true;
                cbRenditevorschlag.Visible = false;
                infoRenditeVorSteuer.Visible = false;
            }
            else
            {
                // Setting Value raises ValueChanged; the updating flag keeps the handler from
                // writing the same value back.
                cbRenditevorschlag.Value = szenario.getRenditevorschlag();
                string vorschlag = EnumTextPairProvider.getEnumTextPair(szenario.getRenditevorschlag()).getText();
                lblIndividuelleVorgabe.Text = "Rendite vor Steuer";
                lblRenditeNachSteuer.Text = string.Format("= Rendite nach Steuer {0}", vorschlag);

                rdbSparprodukt.Checked = false;
                rdbIndividuell.Checked = true;
                lblSparprodukt.Visible = false;
                
                neRenditeVorSteuer.ReadOnly = false;
                cbRenditevorschlag.Visible = true;
                infoRenditeVorSteuer.Visible = true;
            }

            
            //Setze Daten für Thermometer
            chart.setData(ChartDataGenerator.generateChartDataRenditevergleich(renditeNachSteuer, szenario.getRenditevorgabe(), szenario.getRenditevorschlag(), renditeService2.getOutputRendite().getRenditeNachSteuer(), renditeService2.getOutputRendite().getRenditeMinderungSteuer()));
            // Runs after all values are set so validation sees the current state.
            checkValidation();

            // Reset only at the end so every programmatic change above stays guarded.
            updating = false;
        }

        #endregion

        #region Events

        /// <summary>
        /// Öffnet den Infotext zur Verfügung.
        /// </summary>
        /// <param name="sender">Der Auslöser des Events.</param>
        /// <param name="e">Die Event-Argumente.</param>
        private void btnInfoNettorendite_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Rendite nach Steuer");
        }

       
        /// <summary>
        /// Öffnet den Infotext zur Verfügung.
        /// </summary>
        /// <param name="sender">Der Auslöser des Events.</param>
        /// <param name="e">Die Event-Argumente.</param>
        private void btnInfoRenditeminderung_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoUKRRenditeminderungAStAlternativSparprodukt", "Renditeminderung durch Abgeltungsteuer", "Renditeminderung durch Abgeltungsteuer");
        }

                    
        /// <summary>
        /// Sobald der Inhalt geändert wurde, wird der neue Wert ins Szenario gesetzt.
        /// Außerdem sorgt es beim Verlassen des Controls dafür, das die Oberfläche sich aktualisiert.
        /// </summary>
        /// <param name="sender">Der Auslöser des Events.</param>
        /// <param name="e">Die Event-Argumente.</param>
        private void cbRenditevorgabe_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // The cast relies on the DataSource items exposing a Renditevorschlag as Key, which
            // ValueMember selects.
            szenario.setVorschlagRendite((Renditevorschlag) cbRenditevorschlag.Value);
            DataUpdated();
        }

        /// <summary>
        /// Setzt die individuelle Rendite im Szenario.
        /// </summary>
        /// <param name="sender">Der Auslöser des Events.</param>
        /// <param name="e">Die Event-Argumente.</param>
        private void neRenditeVorSteuer_Validated(object sender, EventArgs e)
        {
            // The value is stored in the scenario before recalculating, because DataUpdated reads
            // the individual return back from the scenario.
            szenario.setIndividuelleRenditeVorSteuer((decimal)neRenditeVorSteuer.Value);
            DataUpdated();
        }
        
                   
        /// <summary>
        /// Sobald der Inhalt geändert wurde, wird der neue Wert ins Szenario gesetzt.
        /// Außerdem sorgt es beim Verlassen des Controls dafür, das die Oberfläche sich aktualisiert.
        /// </summary>
        /// <param name="sender">Der Auslöser des Events.</param>
        /// <param name="e">Die Event-Argumente.</param>
        private void rdbSparprodukt_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
            { 
                return;
            }

            // Both radio buttons share this handler. Reading rdbIndividuell decides the mode, so
            // it does not matter which button raised the event.
            Renditevorgabe vorgabe = Renditevorgabe.SparproduktNoetig;

            if (rdbIndividuell.Checked)
            {
                vorgabe = Renditevorgabe.Individuell;
            }

            szenario.setRenditevorgabe(vorgabe);
            DataUpdated();

        }

        /// <summary>
        /// Öffnet den Infotext zur Verfügung.
        /// </summary>
        /// <param name="sender">Der Auslöser des Events.</param>
        /// <param name="e">Die Event-Argumente.</param>
        private void infoRenditeVorSteuer_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoUKRRenditenSparprodukte", "Renditen Sparprodukte", "Renditen Sparprodukte");
        }
        #endregion
    }
}
