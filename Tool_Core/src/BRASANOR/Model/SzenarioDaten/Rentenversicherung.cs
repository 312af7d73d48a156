/*
 * Models the pension insurance that repays a loan in the BRASANOR scenario, and computes the
 * contribution it needs only when that result is asked for. Setters store inputs, most of them
 * raising data-changed events, and most getters call cleanUp first. When the object is dirty and a
 * customer is attached, cleanUp runs the whole calculation against the scenario's web connector
 * and the tax calculators. It finds the yearly contribution iteratively in calcBeitragUndKapital,
 * scales the required payout by the chosen calculation basis, then derives the tax figures, the
 * cash flow and the remaining shortfall against the loan amount. Results stay in fields that the
 * getters return, and subclasses can override the contribution limits, the error check and the
 * capital steps.
 */
using System;

using ZaldeNor.Calc_SteuerpflichtLV.Input;
using ZaldeNor.Calc_SteuerpflichtLV.Output;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Output;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.BRASANOR.Types;
using Tool_Core.BRASANOR.Types.Enums;
using Tool_Core.BRASANOR.Web.Interfaces;

namespace Tool_Core.BRASANOR.Model.SzenarioDaten {
    [Serializable]
    public class Rentenversicherung : AbstractBaseObject {

        private DateTimeJN beginnRentenversicherung = new DateTimeJN();
        /// <summary>
        /// The list instance is never replaced; berechneCashFlow clears and refills it, so a
        /// reference taken from getCashFlow shows each new result.
        /// </summary>
        private readonly IListJN<BetragDatum> cashFlow;
        private Auszahlungsoption auszahlungsoption = Auszahlungsoption.NOT_INITIALIZED;

        /// <summary>
        /// The number of contribution years, used while beitragsZahlungsDauerAnpassen is true; when
        /// it is false, getBeitragsZahlungsDauer returns the loan term instead.
        /// </summary>
        private int beitragsZahlungsDauer = 25;
        private bool beitragsZahlungsDauerAnpassen = true;
        /// <summary>
        /// The contribution the iteration starts from; setZahlungsweise resets it to 75000 for
        /// single premium or to 4000 otherwise whenever the payment mode changes.
        /// </summary>
        private decimal beitragFiktiv = 4000m;
        private decimal fondsanteil = 30m;

        /// <summary>
        /// Re-entrancy guard: the calculation calls getters that call cleanUp themselves, and this
        /// flag makes those nested calls return at once.
        /// </summary>
        private bool isBerechnungInProgress;
        protected Tarif tarif;
        private Zahlungsweise zahlungsweise;
        private decimal ablaufalter;
        private decimal steuerpflichtigerAnteil;
        protected decimal steuerabschlagLV;
        private decimal hoeheKapitalleistungLV;

        /** better: getIllustrierteKapitalabfindung() */
        protected decimal illustrierteKapitalabfindung;
        /// <summary>
        /// The capital payout the policy must reach; the loop sets it to loan / (1 - tax discount),
        /// and calcKapitalWithBerechnungsbasis later scales or replaces it.
        /// </summary>
        protected decimal noetigeAblaufleistungVersicherung;
        /// <summary>
        /// Holds the unscaled required payout once calcKapitalWithBerechnungsbasis has applied the
        /// calculation basis; berechneSteuerDatenLV subtracts the tax from it.
        /// </summary>
        protected decimal prognostiziertesKapitalVersicherung;
        protected decimal noetigeBeitraegeJahrVersicherung;
        private decimal summeNoetigeBeitraegeVersicherung;
        private decimal summeErtraegeVersicherung;
        private decimal steuerpflichtigerAnteilVersicherung;
        private decimal steuerpflichtigerErtragVersicherung;
        protected decimal steuerHoeheVersicherung;
        protected decimal prognostiziertesKapitalVersicherungNachSteuern;
        private decimal steuerAbschlagVersicherung;
        private decimal ablaufleistungNachSteuern;
        private decimal relevanterSteuersatz;
        /// <summary>
        /// Loan amount minus (required payout minus tax) after a run; it is zero when the
        /// calculation basis is the enum's zero value.
        /// </summary>
        private decimal fehlBetrag;
        private decimal zuzahlungZuBeginn;
        private string versionTarifsoftware = string.Empty;

        protected StatusBerechnung statusBerechnung;
        protected BerechnungsbasisBRASANOR berechnungsBasisBRASANOR;
        private decimal wertsteigerung = 0.06m;
        private IListJN<String> errorMessages = new ListJN<String>();

        /// <summary>
        /// Capital values from the last illustration the connector returned; the
        /// minimum-contribution check can replace them.
        /// </summary>
        protected KapitalWerte kapitalWerteFinal;

        /// <summary>
        /// When true, cleanUp copies the payment mode from the scenario's pension insurance and
        /// takes its connector from getFakeGesamtkapitalWebConnector instead of the scenario.
        /// </summary>
        private bool fakeGesamtkapitalRentenversicherung;

        /// <summary>
        /// The start date and the fictitious contribution take their defaults here; the results
        /// stay empty until a getter triggers cleanUp on a dirty object.
        /// </summary>
        public Rentenversicherung() {
            cashFlow = new ListJN<BetragDatum>();
            beginnRentenversicherung = getDefaultBeginnDatum();
            beitragFiktiv = getDefaultFiktiverBeitrag();
            kapitalWerteFinal = new KapitalWerte();
        }

        /// <summary>
        /// A calculation date that is not on the 1st moves to the 1st of the following month, so
        /// the 15th gives the 1st of the next month. A date already on the 1st is used as it is.
        /// </summary>
        public DateTimeJN getDefaultBeginnDatum() {
            DateTimeJN berechnungsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(1);
            if(AppContextProvider.getApplicationContext().getBerechnungsdatum().getDay() != 1)
                return new DateTimeJN(berechnungsdatum.getYear(), berechnungsdatum.getMonth(), 1);
            return AppContextProvider.getApplicationContext().getBerechnungsdatum();
        }

        public virtual void setTarif(Tarif value) { Tarif temp = tarif; tarif = value; doDataChangedEvent(temp, tarif); }
        /// <summary>
        /// Runs any pending calculation first; getTarifWithoutCleanUp reads the field without doing
        /// so.
        /// </summary>
        public virtual Tarif getTarif() { cleanUp(); return tarif; }
        public Tarif getTarifWithoutCleanUp() { return tarif; }

        public void setBeginnRentenversicherung(DateTimeJN value) { DateTimeJN tmpOld = beginnRentenversicherung; beginnRentenversicherung = value; doDataChangedEvent(tmpOld, beginnRentenversicherung);}
        public DateTimeJN getBeginnRentenversicherung(){ cleanUp(); return beginnRentenversicherung; }
        public IListJN<BetragDatum> getCashFlow() { cleanUp(); return cashFlow; }

   

        public void setZahlungsweise(Zahlungsweise value) {
            Zahlungsweise temp = zahlungsweise;
            zahlungsweise = value;
            // Only a real change of payment mode resets the fictitious contribution, so setting
            // the same mode again keeps the current value; the reset happens before the change
            // event.
            if(temp != value) {
                if(value == Zahlungsweise.EINMALZAHLUNG) {
                    setBeitragFiktiv(getDefaultFiktiverEinmalBeitrag());
                } else {
                    setBeitragFiktiv(getDefaultFiktiverBeitrag());
                }
            }
            doDataChangedEvent(temp, zahlungsweise);
        }

        public Zahlungsweise getZahlungsweise() { cleanUp(); return zahlungsweise; }

        public void setAuszahlungsoption(Auszahlungsoption value) { Auszahlungsoption temp = auszahlungsoption; auszahlungsoption = value; doDataChangedEvent(temp, auszahlungsoption);}
        public Auszahlungsoption getAuszahlungsoption() { cleanUp(); return auszahlungsoption; }

        /// <summary>
        /// With the flag off, the loan term is used. Only that path runs cleanUp, and during a
        /// calculation the guard makes it return at once.
        /// </summary>
        public int getBeitragsZahlungsDauer() { if(beitragsZahlungsDauerAnpassen) { return beitragsZahlungsDauer; } else { cleanUp(); return getSzenario().getDarlehensangaben().getLaufzeit(); } }
        public void setBeitragsZahlungsDauer(int dauer) { int tmp = beitragsZahlungsDauer; beitragsZahlungsDauer = dauer; doDataChangedEvent(tmp, beitragsZahlungsDauer); }

        public bool isBeitragsZahlungsDauerAnpassen() { return beitragsZahlungsDauerAnpassen; }
        /// <summary>
        /// Raises no change event, unlike most setters here.
        /// </summary>
        public void setBeitragsZahlungsDauerAnpassen(bool value) { beitragsZahlungsDauerAnpassen = value; }

        public void setBeitragFiktiv(decimal value) { beitragFiktiv = value; }

        /// <summary>
        /// The connector parameter is not read; the stored value is returned.
        /// </summary>
        public decimal getBeitragFiktiv(IWebServiceConnector connector) { return beitragFiktiv; }

        public void setAblaufalter(decimal value) { ablaufalter = value; }
        public decimal getAblaufalter() { cleanUp(); return ablaufalter; }

        public void setSteuerpflichtigerAnteil(decimal value) { steuerpflichtigerAnteil = value; }
        public decimal getSteuerpflichtigerAnteil() { cleanUp(); return steuerpflichtigerAnteil; }

		public decimal getIllustrierteKapitalabfindung() { cleanUp(); return illustrierteKapitalabfindung; }

        public void setSteuerabschlagLV(decimal value) { steuerabschlagLV = value; }
        public decimal getSteuerabschlagLV() { cleanUp(); return steuerabschlagLV; }

        public void setHoeheKapitalleistungLV(decimal value) { hoeheKapitalleistungLV = value; }
        public decimal getHoeheKapitalleistungLV() { cleanUp(); return hoeheKapitalleistungLV; }

        public void setNoetigeAblaufleistungVersicherung(decimal value) { noetigeAblaufleistungVersicherung = value; }
        public decimal getNoetigeAblaufleistungVersicherung() { cleanUp(); return noetigeAblaufleistungVersicherung; }

        public decimal getPrognostiziertesKapitalVersicherung() { cleanUp(); return prognostiziertesKapitalVersicherung; }
        public void setPrognostiziertesKapitalVersicherung(decimal value) { decimal temp = prognostiziertesKapitalVersicherung; prognostiziertesKapitalVersicherung = value; doDataChangedEvent(temp, prognostiziertesKapitalVersicherung); }

        public virtual decimal getNoetigeBeitraegeJahrVersicherung() { cleanUp(); return noetigeBeitraegeJahrVersicherung; }
        public virtual void setNoetigeBeitraegeJahrVersicherung(decimal value) { decimal temp = noetigeBeitraegeJahrVersicherung; noetigeBeitraegeJahrVersicherung = value; doDataChangedEvent(temp, noetigeBeitraegeJahrVersicherung); }

        /// <summary>
        /// The per-year form that berechneSteuerDatenLV and berechneCashFlow call; here every year
        /// gets the same yearly contribution, and overrides may vary it by year.
        /// </summary>
        public virtual decimal getNoetigeBeitraegeJahrVersicherung(int laufzeitJahr) { return getNoetigeBeitraegeJahrVersicherung(); }

        public void setSummeNoetigeBeitraegeVersicherung(decimal value) { summeNoetigeBeitraegeVersicherung = value; }
        public decimal getSummeNoetigeBeitraegeVersicherung() { cleanUp(); return summeNoetigeBeitraegeVersicherung; }

        public decimal getFehlbetrag() { cleanUp(); return fehlBetrag; }

        public void setSummeErtraegeVersicherung(decimal value) { summeErtraegeVersicherung = value; }
        public decimal getSummeErtraegeVersicherung() { cleanUp(); return summeErtraegeVersicherung; }

        public void setSteuerpflichtigerAnteilVersicherung(decimal value) { steuerpflichtigerAnteilVersicherung = value; }
        public decimal getSteuerpflichtigerAnteilVersicherung() { cleanUp(); return steuerpflichtigerAnteilVersicherung; }

        public void setSteuerpflichtigerErtragVersicherung(decimal value) { steuerpflichtigerErtragVersicherung = value; }
        public decimal getSteuerpflichtigerErtragVersicherung() { cleanUp(); return steuerpflichtigerErtragVersicherung; }

        public void setSteuerHoeheVersicherung(decimal value) { steuerHoeheVersicherung = value; }
        public decimal getSteuerHoeheVersicherung() { cleanUp(); return steuerHoeheVersicherung; }

        public decimal getPrognostiziertesKapitalVersicherungNachSteuern() { cleanUp(); return prognostiziertesKapitalVersicherungNachSteuern; }
        public void setPrognostiziertesKapitalVersicherungNachSteuern(decimal value) { prognostiziertesKapitalVersicherungNachSteuern = value; }

        public void setSteuerAbschlagVersicherung(decimal value) { steuerAbschlagVersicherung = value; }
        public decimal getSteuerAbschlagVersicherung() { cleanUp(); return steuerAbschlagVersicherung; }


        /// <summary>
        /// Required payout minus tax, which is what the policy pays toward the loan after tax.
        /// </summary>
        public decimal getTilgungDarlehen() { return getNoetigeAblaufleistungVersicherung() - getSteuerHoeheVersicherung(); }

        /// <summary>
        /// Total contributions less the top-up paid at the start.
        /// </summary>
        public decimal getSummeGezahltenBeitraegenOhneZuzahlung() { return getSummeNoetigeBeitraegeVersicherung() - getZuzahlungZuBeginn(); }

        /// <summary>
        /// After-tax projected capital minus the loan amount; it is negative when the policy falls
        /// short.
        /// </summary>
        public decimal getUeberschussRVNachSteuern() { return getPrognostiziertesKapitalVersicherungNachSteuern() - getSzenario().getDarlehensangaben().getDarlehensbetrag(); }


        /// <summary>
        /// The aliases share values with the first five names, so default(StatusBerechnung),
        /// Initial and BerechnungOk are all ERFOLGREICH and a fresh object reads as successful. A
        /// switch can hold only one name per value.
        /// </summary>
        public enum StatusBerechnung { ERFOLGREICH, NICHT_ERFOLGREICH, VERBINDUNG_FEHLGESCHLAGEN, LESEFEHLER_FILE_REQUEST_XML, ERRORCODE,
            // Further names for the values above, as the screens (Tool_UI, BRASANOR_UI_CustSyraNor) use them.
            BerechnungOk = ERFOLGREICH, Initial = ERFOLGREICH, FehlerInBerechnung = NICHT_ERFOLGREICH, ErrorBerechnung = NICHT_ERFOLGREICH,
            LoesungImpossible = NICHT_ERFOLGREICH, KeineNetzverbindung = VERBINDUNG_FEHLGESCHLAGEN, UngueltigeEingabe = LESEFEHLER_FILE_REQUEST_XML,
            ErrorPrivateCosts = ERRORCODE }


        public void setBerechnungsStatus(StatusBerechnung value) { statusBerechnung = value; }
        public StatusBerechnung getBerechnungsStatus() { cleanUp(); return statusBerechnung; }

        public void setRelevanterSteuersatz(decimal value) { relevanterSteuersatz = value; }
        /// <summary>
        /// Returns the field without running cleanUp, as do the other getters here that lack the
        /// call.
        /// </summary>
        public decimal getRelevanterSteuersatz() { return relevanterSteuersatz; }

        public void setBerechnungsbasisBRASANOR(BerechnungsbasisBRASANOR value) { BerechnungsbasisBRASANOR temp = berechnungsBasisBRASANOR; berechnungsBasisBRASANOR = value; doDataChangedEvent(temp, berechnungsBasisBRASANOR); }
        public BerechnungsbasisBRASANOR getBerechnungsbasisBRASANOR() { cleanUp(); return berechnungsBasisBRASANOR; }

        /// <summary>
        /// Each percentage basis maps to its factor, so prognostiziertesGesamtkapital95 gives 0.95.
        /// Any other basis, the guaranteed one included, gives -1, which
        /// calcKapitalWithBerechnungsbasis turns into 1 through Math.Abs.
        /// </summary>
        public decimal getBerechnungsbasisBRASANORFaktor() {
            switch(getBerechnungsbasisBRASANOR()) {

                case BerechnungsbasisBRASANOR.prognostiziertesGesamtkapital100:
                    return 1;

                case BerechnungsbasisBRASANOR.prognostiziertesGesamtkapital95:
                    return 0.95m;

                case BerechnungsbasisBRASANOR.prognostiziertesGesamtkapital90:
                    return 0.9m;

                case BerechnungsbasisBRASANOR.prognostiziertesGesamtkapital85:
                    return 0.85m;

                case BerechnungsbasisBRASANOR.prognostiziertesGesamtkapital80:
                    return 0.8m;

                case BerechnungsbasisBRASANOR.prognostiziertesGesamtkapital70:
                    return 0.7m;

                default:
                    return -1;

            }
        }

        public void setAblaufleistungNachSteuern(decimal value) { decimal temp = ablaufleistungNachSteuern; ablaufleistungNachSteuern = value; doDataChangedEvent(temp, ablaufleistungNachSteuern); }

        public decimal getAblaufleistungNachSteuern() {
            return ablaufleistungNachSteuern;
        }

        public void setFondsanteil(decimal value) { decimal tmp = fondsanteil; fondsanteil = value; doDataChangedEvent(tmp, fondsanteil); }
        public decimal getFondsanteil() { return fondsanteil; }


        public void setZuzahlungZuBeginn(decimal value) { decimal tmp = zuzahlungZuBeginn; zuzahlungZuBeginn = value; doDataChangedEvent(tmp, zuzahlungZuBeginn); }
        public decimal getZuzahlungZuBeginn() { return zuzahlungZuBeginn; }

        public void setWertsteigerung(decimal value) { decimal tmp = wertsteigerung; wertsteigerung = value; doDataChangedEvent(tmp, wertsteigerung); }
        public decimal getWertsteigerung() { return wertsteigerung; }

        public void setErrorMessages(IListJN<String> value) { errorMessages = value; }
        public IListJN<String> getErrorMessages() { return errorMessages; }

        public string getErrorText() {
            string result = String.Empty;
            // Each message is appended, and a space follows it whenever the text so far is
            // non-empty.
            foreach (string message in getErrorMessages()) {
                result += message;
                result += StringUtilJN.isNullOrEmpty(result) ? "" : " ";
            }

            return result;
        }

        public void setVersionTarifsoftware(string value) { versionTarifsoftware = value; }
        public string getVersionTarifsoftware() { return versionTarifsoftware; }

        /// <summary>
        /// Three guards leave the stored results as they are: a nested call during a run, no
        /// customer, or no change since the last run.
        /// </summary>
        protected override void cleanUp() {
            if(isBerechnungInProgress) return;
            if(getKunde() == null) return;
            if(!isDirty()) return;

            isBerechnungInProgress = true;
            // Cleared before the run and again at its end, so the results count as current once it
            // finishes.
            setDirty(false);

            IWebServiceConnector connector = null;
            bool berechnungGestartet = false;
            try {
            BRASANORSzenario szenario = getSzenario();
            // The payment mode is copied before the connector is chosen, so the fictitious
            // contribution default follows that mode.
            if(fakeGesamtkapitalRentenversicherung) {
                setZahlungsweise(szenario.getRentenversicherung().getZahlungsweise());
                connector = getFakeGesamtkapitalWebConnector();
            } else {
                connector = szenario.getWebConnector();
            }
            decimal fiktiverBeitrag = getBeitragFiktiv(connector);

            // berechnungGestartet lets the catch block stop the connector only after it was
            // started.
            connector.startBerechnung();
            berechnungGestartet = true;
            connector.setData();

            //// Steuercheck
            IInputSteuer steuerInput = new InputSteuer(getKunde());
            SteuerService steuerService = new SteuerService(steuerInput);

            decimal grenzsteuersatz;
            // The marginal rate comes from the customer's entered capital-payout rate, adjusted by
            // SteuerUtil. Failing that, it is today's computed rate if the scenario asks for it,
            // or else the overridden rate from the scenario's income data.
            if(getKunde().getSteuerdatenAllgemein().isGrenzsteuersatzKapitalauszahlungEingegeben()) {
                grenzsteuersatz = SteuerUtil.getGrenzsteuersatzKapitalauszahlung(getKunde(), steuerService.getOutput().getGrenzsteuersatz());
            } else if(szenario.getBRASANOREinkommensdaten().isGrenzsteuersatzHeuteBerechnen()) {
                grenzsteuersatz = steuerService.getOutput().getGrenzsteuersatz();
            } else {
                grenzsteuersatz = szenario.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben();
            }
            decimal abschlagsSteuersatzGesamt = steuerService.getOutput().getAbgeltungsteuersatz();
            // A false return means hasErrors has already stopped the connector and reset the
            // flags, so returning here skips the normal ending.
            if(!calcBeitragUndKapital(fiktiverBeitrag, connector, grenzsteuersatz, abschlagsSteuersatzGesamt))
                return;

            // Scaling by the basis changes the required payout, so the tax discount, the tax data
            // and the cash flow are computed again from the scaled figures.
            calcKapitalWithBerechnungsbasis(connector);
            berechneSteuerabschlagLV(fiktiverBeitrag, grenzsteuersatz, abschlagsSteuersatzGesamt);
            berechneSteuerDatenLV(grenzsteuersatz, abschlagsSteuersatzGesamt);

            //// Der Cash Flow wird in den versch. BerechnungsbasisBRASANOR gleich berechnet
            berechneCashFlow();

            // For example, a loan of 100000, a scaled payout of 95000 and a tax of 3000 leave a
            // shortfall of 8000.
            if(berechnungsBasisBRASANOR != 0) {
                fehlBetrag = szenario.getDarlehensangaben().getDarlehensbetrag() - (getNoetigeAblaufleistungVersicherung() - getSteuerHoeheVersicherung());
            } else {
                fehlBetrag = 0m;
            }

            setDirty(false);
            isBerechnungInProgress = false;
            connector.stopBerechnung();
            } catch {
                isBerechnungInProgress = false;
                setDirty(true);
                if(berechnungGestartet) connector.stopBerechnung();
                throw;
            }
        }

        /// <summary>
        /// For the guaranteed basis, the connector's guaranteed capital for the required payout
        /// becomes the new payout. Otherwise the payout is multiplied by the basis factor, so
        /// 125000 at 90 % becomes 112500. Both paths keep the unscaled value in
        /// prognostiziertesKapitalVersicherung.
        /// </summary>
        protected virtual void calcKapitalWithBerechnungsbasis(IWebServiceConnector connector) {
            if(berechnungsBasisBRASANOR == BerechnungsbasisBRASANOR.garantiertesGesamtkapital) {
                KapitalWerte kapitalWerteGarantiert = connector.getNoetigerBeitrag(noetigeAblaufleistungVersicherung, getBeginnRentenversicherung());
                prognostiziertesKapitalVersicherung = noetigeAblaufleistungVersicherung;
                noetigeAblaufleistungVersicherung = kapitalWerteGarantiert.getGarantiertesKapital();
            } else {
                prognostiziertesKapitalVersicherung = noetigeAblaufleistungVersicherung;
                noetigeAblaufleistungVersicherung *= Math.Abs(getBerechnungsbasisBRASANORFaktor());
            }
        }

        /**
	     * The user may have changed the payment due to a rounding correction
	     * 
	     * @param noetigeBeitraegeJahrVersicherung
	     */
        protected virtual decimal getValidBeitragMinMax(decimal noetigeBeitraegeJahrVersicherung, Zahlungsweise zahlungsw)
        {
            // Returns the contribution unchanged. Overrides can move it to allowed bounds, and a
            // result of 0 ends the loop as not successful.
            return noetigeBeitraegeJahrVersicherung;
        }

        /// <summary>
        /// A fixed-point search. Each pass illustrates the capital for a contribution and derives
        /// the tax discount and the payout that nets the loan amount. It then asks the connector
        /// for the contribution that reaches that payout and feeds it into the next pass. It
        /// returns false only when hasErrors fires.
        /// </summary>
        protected virtual bool calcBeitragUndKapital(decimal fiktiverBeitrag, IWebServiceConnector connector, decimal steuersatz, decimal abschlagsSteuersatzGesamt) {
            BRASANORSzenario szenario = getSzenario();
            decimal berechnungstoleranz = getBerechnungstoleranz();

            bool exitCondition = false;
            int ctr = 0;
            decimal oldNoetigerBeitrag = 0;

            do {
                if(ctr > 0) {
                    // From the second pass on, the contribution found in the previous pass, after
                    // getValidBeitragMinMax, replaces the fictitious start value.
                    fiktiverBeitrag = getValidBeitragMinMax(noetigeBeitraegeJahrVersicherung, zahlungsweise);
                }
                kapitalWerteFinal = connector.getIllustrierteKapitallabfindung(fiktiverBeitrag, getBeginnRentenversicherung());
                illustrierteKapitalabfindung = kapitalWerteFinal.getPrognostiziertesKapital();

                // Checked right after the first illustration, so collected error messages end the
                // run before any tax call.
                if (hasErrors(connector)) return false;

                KapitalWerte kapitalWerteNoetigerBeitrag;
                if(connector.getStatus() != WebServiceConnectionStatus.CONNECTION_FAILURE) {

                    // The discount comes from the illustrated capital, and the payout that nets
                    // the loan after it is loan / (1 - discount). For example, 100000 at a
                    // discount of 0.2 gives 125000.
                    berechneSteuerabschlagLV(fiktiverBeitrag, steuersatz, abschlagsSteuersatzGesamt);
                    // Step 2: Die erforderliche Kapitalauszahlung berechnen
                    noetigeAblaufleistungVersicherung = MathUtilsJN.roundDefault(szenario.getDarlehensangaben().getDarlehensbetrag() / (1 - steuerabschlagLV));
                    kapitalWerteNoetigerBeitrag = connector.getNoetigerBeitrag(noetigeAblaufleistungVersicherung, getBeginnRentenversicherung());

                    /** The user may have changed the payment due to a rounding correction **/
                    noetigeBeitraegeJahrVersicherung = getValidBeitragMinMax(kapitalWerteNoetigerBeitrag.getBeitrag(), zahlungsweise);
                    // A zero contribution ends the search as not successful, with the payout and
                    // contribution both zeroed.
                    if (noetigeBeitraegeJahrVersicherung != 0)
                    {
                        berechneSteuerDatenLV(steuersatz, abschlagsSteuersatzGesamt);
                        berechneCashFlow();
                        statusBerechnung = StatusBerechnung.ERFOLGREICH;
                    } else
                    {
                        /* can happen if the minimum payment is higher than the necessary amount...! */
                        statusBerechnung = StatusBerechnung.NICHT_ERFOLGREICH;
                        noetigeAblaufleistungVersicherung = 0;
                        noetigeBeitraegeJahrVersicherung = 0;                        
                        exitCondition = true;
                    }
                } else {
                    if(connector.getStatus() == WebServiceConnectionStatus.CONNECTION_FAILURE) {
                        statusBerechnung = StatusBerechnung.VERBINDUNG_FEHLGESCHLAGEN;
                    }
                    noetigeAblaufleistungVersicherung = 0;
                    noetigeBeitraegeJahrVersicherung = 0;
                    exitCondition = true;
                }

                // A request file the connector cannot read overrides any status set above.
                if(!connector.isCanReadRequestXML()) {
                    statusBerechnung = StatusBerechnung.LESEFEHLER_FILE_REQUEST_XML;
                }

                ctr++;
                // There are three exits: the after-tax payout lies within 1 of the loan (within 50
                // for single premium), the contribution changes by less than the tolerance, or the
                // same contribution comes out in two passes in a row.
                decimal fehlbetragErmittelt = (noetigeAblaufleistungVersicherung - steuerHoeheVersicherung);
                decimal fehlbetrag = Math.Abs(fehlbetragErmittelt - szenario.getDarlehensangaben().getDarlehensbetrag());
                if(fehlbetrag < 1 || (zahlungsweise == Zahlungsweise.EINMALZAHLUNG && fehlbetrag < 50)) {
                    exitCondition = true;
                }
                if(Math.Abs(fiktiverBeitrag - noetigeBeitraegeJahrVersicherung) < berechnungstoleranz) {
                    exitCondition = true;
                }
                // ctr > 1 keeps the first pass from matching the initial value of 0.
                if(ctr > 1 && oldNoetigerBeitrag == noetigeBeitraegeJahrVersicherung) {
                    exitCondition = true;
                }

                oldNoetigerBeitrag = noetigeBeitraegeJahrVersicherung;
            } while (!exitCondition);

            // An optional check: if the capital illustrated for the validated contribution differs
            // from the required payout by more than the tolerance, that capital becomes the payout
            // and the tax data and cash flow are redone from it.
            if(connector.isCheckForMindestbeitrag()) {
                decimal minimumBeitrag = getValidBeitragMinMax(noetigeBeitraegeJahrVersicherung, zahlungsweise);
                KapitalWerte minimumKapitalWerte = connector.getIllustrierteKapitallabfindung(minimumBeitrag, getBeginnRentenversicherung());
                decimal minimumPrognostiziertesKapital = minimumKapitalWerte.getPrognostiziertesKapital();
                if(Math.Abs(minimumPrognostiziertesKapital - noetigeAblaufleistungVersicherung) > berechnungstoleranz) {
                    this.kapitalWerteFinal = minimumKapitalWerte;
                    noetigeAblaufleistungVersicherung = minimumPrognostiziertesKapital;

                    // Uses the last contribution passed to the connector and the capital
                    // illustrated in the loop.
                    berechneSteuerabschlagLV(fiktiverBeitrag, steuersatz, abschlagsSteuersatzGesamt);
                    berechneSteuerDatenLV(steuersatz, abschlagsSteuersatzGesamt);
                    berechneCashFlow();
                }
            }
            return true;
        }

        /// <summary>
        /// Besides setting the status, it resets the calculation flags and stops the connector
        /// itself, so callers must only return.
        /// </summary>
        protected virtual bool hasErrors(IWebServiceConnector connector) {
            if(errorCheck(connector)) {
                statusBerechnung = StatusBerechnung.NICHT_ERFOLGREICH;
                noetigeAblaufleistungVersicherung = 0;
                noetigeBeitraegeJahrVersicherung = 0;
                setDirty(false);
                isBerechnungInProgress = false;
                connector.stopBerechnung();
                return true;
            }
            return false;
        }

        /// <summary>
        /// Any collected error message counts as an error; overrides may also consult the
        /// connector.
        /// </summary>
        protected virtual bool errorCheck(IWebServiceConnector connector) {
            return getErrorMessages().size() > 0;
        }

        /// <summary>
        /// The stopping tolerance for the loop and the minimum check is 1.001 for
        /// CL_GNP_FENTATIA100 with single premium and 0.5 in every other case.
        /// </summary>
        protected decimal getBerechnungstoleranz() {
            if(tarif == Tarif.CL_GNP_FENTATIA100 && zahlungsweise == Zahlungsweise.EINMALZAHLUNG) {
                return 1.001m;
            } else {
                return 0.5m;
            }
        }

        /// <summary>
        /// Computes the tax discount on the illustrated capital for a given contribution; only
        /// steuerabschlagLV is set.
        /// </summary>
        protected virtual void berechneSteuerabschlagLV(decimal fiktiverBeitrag, decimal steuersatz, decimal abschlagsSteuersatzGesamt) {
            InputSteuerpflichtLV oCalIn = new InputSteuerpflichtLV();
            BRASANORSzenario szenario = getSzenario();
            // The payout passed to the tax calculator is the illustrated capital, paid out at the
            // start year plus the loan term.
            oCalIn.setAblaufleistung(illustrierteKapitalabfindung);
            oCalIn.setAuszahlungsJahr(getBeginnRentenversicherung().addYears(szenario.getDarlehensangaben().getLaufzeit()));
            IListJN<BetragDatum> lstBeitrag = new ListJN<BetragDatum>();
            int annualPayments;
            if(getZahlungsweise() == Zahlungsweise.EINMALZAHLUNG) {
                lstBeitrag.add(new BetragDatum(fiktiverBeitrag, getBeginnRentenversicherung().getYear()));
            } else {
                // Example: a term of 10, a contribution duration of 8, 4000 a year and a top-up of
                // 5000 give 9000 in the start year, 4000 for the next seven years and 0 for the
                // last two. Once the duration is reached, the parameter is set to 0 and stays 0.
                for(annualPayments = 0; annualPayments < szenario.getDarlehensangaben().getLaufzeit(); annualPayments++) {
                    if(annualPayments >= szenario.getRentenversicherung().getBeitragsZahlungsDauer()) {
                        fiktiverBeitrag = 0;
                    }
                    decimal toAdd = fiktiverBeitrag;
                    if(annualPayments == 0 && getZuzahlungZuBeginn() != 0) {
                        toAdd += getZuzahlungZuBeginn();
                    }
                    lstBeitrag.add(new BetragDatum(toAdd, getBeginnRentenversicherung().getYear() + annualPayments));
                }
            }
            oCalIn.setBeitrag(lstBeitrag);
            oCalIn.setGeburtsdatum(getKunde().getInteressent().getGeburtsdatum());
            oCalIn.setStartJahr(getBeginnRentenversicherung());
            oCalIn.setSteuersatz(steuersatz);
            oCalIn.setAbschlagSteuersatz(abschlagsSteuersatzGesamt);
            // The partial exemption rate is zero in both tax calls.
            oCalIn.setSatzTeilfreistellung(0.0m);
            OutputSteuerpflichtLV ccrSteuerLVOut = ZaldeNor.Calc_SteuerpflichtLV.RechnerSteuerpflichtLV.berechneSteuerpflichtLV(oCalIn);
            steuerabschlagLV = ccrSteuerLVOut.getSteuerAbschlag();
        }

        /**
	     * Step 3: Die erforderlich Beitrgsberechnen
	     */
        protected void berechneSteuerDatenLV(decimal steuersatz, decimal abschlagsSteuersatzGesamt) {
            // Unlike berechneSteuerabschlagLV, this computes the tax on the required payout and
            // the per-year required contributions, and it stores every tax result.
            InputSteuerpflichtLV oCalIn = new InputSteuerpflichtLV();

            BRASANORSzenario szenario =  getSzenario();
            oCalIn.setAblaufleistung(noetigeAblaufleistungVersicherung);
            oCalIn.setAuszahlungsJahr(getBeginnRentenversicherung().addYears(szenario.getDarlehensangaben().getLaufzeit()));

            IListJN<BetragDatum> lstBeitrag = new ListJN<BetragDatum>();
            int annualPayments;
            if(getZahlungsweise() == Zahlungsweise.EINMALZAHLUNG) {
                lstBeitrag.add(new BetragDatum(noetigeBeitraegeJahrVersicherung, getBeginnRentenversicherung().getYear()));
            } else {
                for(annualPayments = 0; annualPayments < getSzenario().getDarlehensangaben().getLaufzeit(); annualPayments++) {
                    decimal toAdd = 0;
                    if(annualPayments < szenario.getRentenversicherung().getBeitragsZahlungsDauer()) {
                        toAdd = getNoetigeBeitraegeJahrVersicherung(annualPayments);
                        if(annualPayments == 0 && getZuzahlungZuBeginn() != 0) {
                            toAdd += getZuzahlungZuBeginn();
                        }
                    }
                    lstBeitrag.add(new BetragDatum(toAdd, getBeginnRentenversicherung().getYear() + annualPayments));
                }
            }
            oCalIn.setBeitrag(lstBeitrag);
            oCalIn.setGeburtsdatum(getKunde().getInteressent().getGeburtsdatum());
            oCalIn.setStartJahr(getBeginnRentenversicherung());
            oCalIn.setSteuersatz(steuersatz);
            oCalIn.setAbschlagSteuersatz(abschlagsSteuersatzGesamt);
            oCalIn.setSatzTeilfreistellung(0.0m);
            OutputSteuerpflichtLV ccrSteuerLVOut = ZaldeNor.Calc_SteuerpflichtLV.RechnerSteuerpflichtLV.berechneSteuerpflichtLV(oCalIn);
            summeNoetigeBeitraegeVersicherung = ccrSteuerLVOut.getSummeBeitraege();
            summeErtraegeVersicherung = ccrSteuerLVOut.getSummeErtraege();
            steuerpflichtigerAnteilVersicherung = ccrSteuerLVOut.getSteuerpflichtigerAnteil();
            // Taxable income is floored at zero.
            steuerpflichtigerErtragVersicherung = Math.Max(ccrSteuerLVOut.getSteuerpflichtigerErtrag(), 0);
            steuerHoeheVersicherung = ccrSteuerLVOut.getSteuerHoehe();
            // Uses prognostiziertesKapitalVersicherung as last set.
            // calcKapitalWithBerechnungsbasis sets it after the loop, which is why cleanUp calls
            // this method again afterwards.
            prognostiziertesKapitalVersicherungNachSteuern = prognostiziertesKapitalVersicherung - steuerHoeheVersicherung;
            relevanterSteuersatz = ccrSteuerLVOut.getRelevanterSteuersatz();
            ablaufleistungNachSteuern = ccrSteuerLVOut.getAblaufleistungNachSteuern();
        }


        /// <summary>
        /// Contributions appear as negative amounts, one entry per year from the start year up to
        /// the second-to-last year of the term. The final entry is dated the start year plus the
        /// loan term and carries the loan amount.
        /// </summary>
        protected void berechneCashFlow() {
            cashFlow.clear();
            decimal cashflow;
            /** der Zeitpunkt der Auflsung **/
            DateTimeJN tmpJahr = getBeginnRentenversicherung().addYears(getSzenario().getDarlehensangaben().getLaufzeit());
            int annualPayments = 0;
            // With single premium, only the first year carries the premium; with periodic payment,
            // years beyond the contribution duration get 0.
            for(; annualPayments < getSzenario().getDarlehensangaben().getLaufzeit() - 1; annualPayments++) {
                if (getZahlungsweise() == Zahlungsweise.EINMALZAHLUNG)
                {
                    if (annualPayments != 0)
                        cashflow = 0;
                    else
                        cashflow = getNoetigeBeitraegeJahrVersicherung() * -1m;
                } else
                {
                    if (annualPayments < getSzenario().getRentenversicherung().getBeitragsZahlungsDauer())
                        cashflow = getNoetigeBeitraegeJahrVersicherung(annualPayments) * -1m;
                    else
                        cashflow = 0;
                }
                cashFlow.add(new BetragDatum(cashflow, getBeginnRentenversicherung().getYear() + annualPayments));
            }

            // Example: a term of 3, 4000 a year paid over all 3 years and a loan of 100000 give
            // -4000, -4000 and finally 96000, because the last year's contribution is netted
            // against the loan amount.
            if (getZahlungsweise() == Zahlungsweise.EINMALZAHLUNG)
                cashflow = getSzenario().getDarlehensangaben().getDarlehensbetrag();
            else // if intervall or periodic payments are done at the end of the duration amount have to be paid
                if (getSzenario().getRentenversicherung().getBeitragsZahlungsDauer() == getSzenario().getDarlehensangaben().getLaufzeit())
                    cashflow = (getNoetigeBeitraegeJahrVersicherung(annualPayments) * -1m) + getSzenario().getDarlehensangaben().getDarlehensbetrag();
                else
                    cashflow = getSzenario().getDarlehensangaben().getDarlehensbetrag();

            cashFlow.add(new BetragDatum(cashflow, tmpJahr.getYear()));
        }

        /** Utility Methods **/

        protected BRASANORSzenario getSzenario() {
            // Casts the customer's scenario, so a scenario of another type throws
            // InvalidCastException.
            return (BRASANORSzenario)getKunde().getSzenario();
        }

        /// <summary>
        /// These defaults are the start values that setZahlungsweise restores for single and
        /// periodic payment.
        /// </summary>
        protected decimal getDefaultFiktiverEinmalBeitrag() {
            return 75000m;
        }

        protected decimal getDefaultFiktiverBeitrag() {
            return 4000m;
        }

        public KapitalWerte getKapitalWerteFinal() {
            return kapitalWerteFinal;
        }

        public bool isFakeGesamtkapitalRentenversicherung() {
            return fakeGesamtkapitalRentenversicherung;
        }

        public void setFakeGesamtkapitalRentenversicherung(bool fakeGesamtkapitalRentenversicherung) {
            this.fakeGesamtkapitalRentenversicherung = fakeGesamtkapitalRentenversicherung;
        }

        public IWebServiceConnector getFakeGesamtkapitalWebConnector() {
            return null;
        }

        /// <summary>
        /// The property getters run cleanUp wherever the get methods they call do.
        /// </summary>
        public Tarif Tarif { get { return getTarif(); } set { setTarif(value); } }

        public Zahlungsweise Zahlungsweise { get { return getZahlungsweise(); } set { setZahlungsweise(value); } }

        public int BeitragsZahlungsDauer { get { return getBeitragsZahlungsDauer(); } set { setBeitragsZahlungsDauer(value); } }
        public bool BeitragsZahlungsDauerAnpassen { get { return isBeitragsZahlungsDauerAnpassen(); } set { setBeitragsZahlungsDauerAnpassen(value); } }

        public decimal AblaufleistungNachSteuern { get { return getAblaufleistungNachSteuern(); } set { setAblaufleistungNachSteuern(value); } }
        public decimal Wertsteigerung { get { return getWertsteigerung(); } set { setWertsteigerung(value); } }
    }

}
