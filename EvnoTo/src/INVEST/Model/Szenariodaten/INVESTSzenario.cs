/*
 * Extends the base scenario with an investment data object and an investment questions object,
 * which initSzenario creates and deinitSzenario drops. addEvents and removeEvents link both
 * objects' data-changed notifications to the scenario's own doDataChangedEvent. They dereference
 * both fields without a null check, so the objects must exist first. initKunde passes the
 * scenario's customer to both objects before the base runs. When the customer data changes, the
 * scenario works out a calculation date and the whole years of the saving phase, and for product
 * GNR it may switch the FENTATIA off.
 */
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;

using EvnoTo.INVEST.Model.Types.Enums;

namespace EvnoTo.INVEST.Model.Szenariodaten
{
    public class INVESTSzenario : Szenario
    {
        private InvestmentData investmentData;
        private InvestmentFragen investmentFragen;

        public INVESTSzenario()
        {
        }

        public void setInvestmentData(InvestmentData value)
        { 
            this.investmentData = value; 
        }
        
        public InvestmentData getInvestmentData() 
        { 
            return this.investmentData; 
        }
        
        public void setInvestmentFragen(InvestmentFragen value)
        { 
            this.investmentFragen = value; 
        }
        
        public InvestmentFragen getInvestmentFragen() 
        { 
            return this.investmentFragen; 
        }

        /// <summary>
        /// Initialisieren des Szenarios.
        /// </summary>
        protected override void initSzenario()
		{
			// Basis
			base.initSzenario();

			// Basisdaten
			this.investmentData = new InvestmentData();

			// Fragen
			this.investmentFragen = new InvestmentFragen();
		}

        /// <summary>
        /// Deinitialisieren des Szenarios
        /// </summary> 
		public override void deinitSzenario()
		{
			// Base
			base.deinitSzenario();

			// Szenariodaten
			if (this.investmentData != null)
			{
			    // After deinitSzenario, addEvents, removeEvents, initKunde and
			    // Kunde_DataChangedEvent throw a NullReferenceException until initSzenario runs
			    // again.
			    this.investmentData = null;
			}
            
            if (this.investmentFragen != null)
            {
                this.investmentFragen = null;
            }
		}

        public override void addEvents()
        {
            base.addEvents();

            // Investment-Daten
            this.investmentData.registerDataChangedEvent(this.doDataChangedEvent);				
            // Investment-Fragen
            this.investmentFragen.registerDataChangedEvent(this.doDataChangedEvent);
        }

        public override void removeEvents()
        {
            base.removeEvents();

            // Investment-Daten
            this.investmentData.deregisterDataChangedEvent(this.doDataChangedEvent);			
            // Investment-Fragen
            this.investmentFragen.deregisterDataChangedEvent(this.doDataChangedEvent);
        }

        /// <summary>
		/// Setzen der Kunden Referenz.
		/// Gesetzte Objekte muessen expliziet pro Szenario uebergeben werden.
        /// </summary>
		public override void initKunde()
		{
            // Besides storing the customer, InvestmentData.setKunde hands it to each selected fund
            // that has none yet and registers that fund's data-changed event.
            this.investmentData.setKunde(this.getKunde());
            this.investmentFragen.setKunde(this.getKunde());
            
			// Basis
			base.initKunde();
		}

        /// <summary>
        /// Kunden DataChanged Event.
        /// </summary>
        public override void Kunde_DataChangedEvent()
        {
            //Grunddaten aktualisieren.
            base.Kunde_DataChangedEvent();
            // The calculation date is the application context's Berechnungsdatum, passed through
            // getVersicherungsbeginn together with the two configured Versicherungsbeginn
            // settings; both the saving-phase length and the age below use this date.
            DateTimeJN Berechnungsdatum = Common_Base_Calc.Util.DateUtil.getVersicherungsbeginn(Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum(), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
            // The time input combines that date, the customer's pension start date for the default
            // VIPA value, the configured saving-years setting and the default payment mode.
            ZaldeNor.Zeitdaten.Input.IInputZeitdaten inputZeitdaten = new Common_Core.Model.Adapter.Zeitdaten.Input.InputZeitdaten(Berechnungsdatum, this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(default(Common_Base_Calc.Types.Enums.VIPA)), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), default(Common_Base_Calc.Types.Enums.Zahlungsweise));
            Common_Core.Model.Adapter.Zeitdaten.ZeitdatenService zeitdatenService = new Common_Core.Model.Adapter.Zeitdaten.ZeitdatenService(inputZeitdaten);
            int AnzahlGanzeJahreAnsparphase = zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

            // Other products leave the investment data unchanged here, even when the saving phase
            // is short.
            if (investmentData.getProduktauswahl() == EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNR)
            {
                // The exact age is taken on the same calculation date as the saving phase.
                int iAlter = this.getKunde().getInteressent().getAlterExakt(Berechnungsdatum);

                // For GNR, fewer than 10 whole saving years or an exact age above 68 switches the
                // FENTATIA off and removes it from the selection. Example: 9 years → removed; 10 years
                // at age 68 → kept.
                if (AnzahlGanzeJahreAnsparphase < 10 || iAlter > 68)
                {
                    // setFENTATIA(0, false) clears the flag, removes the FENTATIA fund from the
                    // selection if present, and resets the stored share to 0.05.
                    investmentData.setFENTATIA(new decimal(0), false);
                }
            }
        }


        public InvestmentData InvestmentData
        {
            get { return this.getInvestmentData(); }
            // The setter only swaps the reference; the new object is not registered for events and
            // gets no customer until addEvents and initKunde run again.
            set { this.setInvestmentData(value); }

        }

        public InvestmentFragen InvestmentFragen
        {
            get { return this.getInvestmentFragen(); }
            // The same as for InvestmentData applies: assigning here skips event registration and
            // the customer hand-over.
            set { this.setInvestmentFragen(value); }
        }
    }
}
