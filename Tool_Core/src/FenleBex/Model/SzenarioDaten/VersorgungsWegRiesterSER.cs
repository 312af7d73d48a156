/*
 * Computes the first-year savings amount for the Riester path by running the Riester mapper once
 * with a fixed yearly amount of 3600 and reading the Sparleistung of the first entry in the
 * overall savings phase. The time data is built from the insurance start, the pension start year
 * and the configured savings-year setting, and its output is handed to the mapper twice. If the
 * mapper returns null or an empty savings phase, the base class computes the value instead.
 */
namespace Tool_Core.FenleBex.Model.SzenarioDaten
{
    using Common_Base.Application;
    using Common_Base.Config;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Finance;
    using Common_Core.Model.Adapter.Zeitdaten;
    using Common_Core.Model.Adapter.Zeitdaten.Input;
    using Common_Core.Model.SzenarioDaten;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Util;
    using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
    using ZaldeNor.Zeitdaten.Input;

    public class VersorgungsWegRiesterSER : VersorgungsWegRiester
    {
        public override decimal getSparleistungBeginnJahr(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            // The amount runs from the calculation date to that date plus the contribution
            // duration minus one year. A duration of 10 starting in year Y therefore ends in Y+9,
            // covering ten payment years inclusive.
            Betrag myBetrag = new Betrag(
                3600.0m,
                0.0m,
                AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(this.getBeitragsZahlungsdauerVI() - 1)
             );

            // The time data always uses monthly payment here, while the mapper itself receives
            // getZahlungsweise.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(this.getVersicherungsbeginnVI(), this.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);

            // Only the total savings at insurance start and the per-date tax savings list reach
            // the mapper; the two averaged values are used solely by the base fallback.
            VersorgungswegeOutput versorgungswegoutput = this.getRiesterMapper().berechneRiester(
                VIPA.BREMEN_1,
                myBetrag,
                this.getZinsAnsparphase(),
                this.getZinsLeistungsphase(),
                0,
                this,
                this.getRentenbeginnJahr(),
                this.getVerwaltungskostenSatz(),
                this.getAbschlusskostenSatz(),
                this.getAnzahlVerteiljahre(),
                this.getZahlungsweise(),
                this.getAusgabeaufschlagSatz(),
                this.getBeitragsZahlungsdauerVI(),
                this.getVersicherungsbeginnVI(),
                ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                zeitdatenService.getOutputZeitdaten(),
                zeitdatenService.getOutputZeitdaten(),
                false,
                new ListJN<BetragDatum>(),
                gesamtErsparnisZuVersicherungsbeginn,
                steuerersparnisAlterseinkuenftegesetz,
                0,
                this.getBruttobeitrag(),
                null,
                null
             );
            if (versorgungswegoutput != null && versorgungswegoutput.getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                return versorgungswegoutput.getVersorgungGesamt().getAnsparphase().get(0).getSparleistung();
            }
            else
            {
                return base.getSparleistungBeginnJahr(
                    gesamtErsparnisZuVersicherungsbeginn, 
                    steuerersparnisAlterseinkuenftegesetzSchnitt, 
                    steuerersparnisAlterseinkuenftegesetz, 
                    gesamtErsparnisSchnitt);
            }
        }
    }
}
