/*
 * Models the classic pension path ("Klassische Rente") as one scenario option. The constructor
 * fixes the pension type, creates a calculation mapper from a class configured in the application
 * settings, reads the UI support flag and tags the VI and PA applicant objects.
 * berechneVersorgungsweg needs both a customer and that customer's pension product parameters. It
 * builds tax-saving and time-data services from the customer and configuration, passes their
 * results with this object's own values to the mapper, and stores the returned output.
 * getVersorgungswegKlassischeRV runs cleanUp and then returns that stored output.
 */
using System;
using System.Xml.Serialization;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Zeitdaten.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Calc_Mapper;
using EvraRia.Collection;
using Common_Base_Calc.Types.Finance;

namespace Common_Core.Model.SzenarioDaten
{
    /// <summary>
    /// Versorgungsweg "Klassische Rente"
    /// </summary>
    [Serializable]
    public class VersorgungswegKlassischeRente : VersorgungswegRente
    {
        /// <summary>
        /// One mapper per instance, created once and reused for every calculation; only its
        /// customer is rebound, in getKlassischeRVMapper.
        /// </summary>
        private readonly Calc_VersorgungswegKlassRV_Mapper klassischeRVMapper;

        /// <summary>
        /// Konstruktor
        /// </summary>
        public VersorgungswegKlassischeRente()
        {
            Rententyp rententyp = Rententyp.KLASSISCHE_RENTE;

            setRententyp(rententyp);
            // The mapper class is chosen by configuration, so the explicit cast fails during
            // construction if the configured type is not a Calc_VersorgungswegKlassRV_Mapper or
            // one of its subclasses.
            klassischeRVMapper = (Calc_VersorgungswegKlassRV_Mapper)ClassReference.instantiate(ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegKlassRVMapper());

            // The support flag comes from the UI settings and also decides isIgnore below.
            setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegKlassischeRenteSupported());

            // Both applicant objects get the same pension type and differ only in their VIPA tag.
            getAntragstellerVI().setRententyp(rententyp);
            getAntragstellerVI().setVIPA(VIPA.VI);
            getAntragstellerPA().setRententyp(rententyp);
            getAntragstellerPA().setVIPA(VIPA.PA);
        }

        /// <summary>
        /// Liefert den RV-Mapper
        /// </summary>
        /// <returns>RV-Mapper</returns>
        public Calc_VersorgungswegKlassRV_Mapper getKlassischeRVMapper()
        {
            // The customer is bound on each access, since the mapper is created in the
            // constructor before a customer can be known; a later customer replaces it.
            if (klassischeRVMapper.getKunde() != getKunde())
            {
                klassischeRVMapper.setKunde(getKunde());
            }

            return klassischeRVMapper;
        }

        /// <summary>
        /// Setzt die Property Ignore
        /// </summary>
        /// <param name="value">Wert</param>
        public override void setIgnore([XmlIgnore] bool value)
        {
            // Only forwards to the base class; the value stored there has no effect on isIgnore in
            // this class.
            base.setIgnore(value);
        }

        /// <summary>
        /// Liefert Ignore
        /// </summary>
        /// <returns>Property</returns>
        public override bool isIgnore()
        {
            // Ignore is derived solely from the configured support flag, so an unsupported path is
            // always ignored, whatever was passed to setIgnore.
            return !isSupported();
        }

        /// <summary>
        /// liefert die Eigenschaft
        /// </summary>
        /// <returns>Property</returns>
        public override bool isVersorgungswegPrinzipiellAuswaehlbar()
        {
            return true;
        }

        /// <summary>
        /// Liefert die Eigenschaft
        /// </summary>
        /// <returns>Property</returns>
        public override bool isHatSparleistungMaximalFoerderbar()
        {
            // A fixed false, so this path never reports its savings contribution as eligible for
            // maximum subsidy.
            return false;
        }


        /// <summary>
        /// Liefert den Versorgungsweg
        /// </summary>
        /// <returns>Versorgungsweg KlassischeRente</returns>
        public VersorgungswegeOutput getVersorgungswegKlassischeRV()
        {
            // cleanUp runs before every read, so callers receive the stored output only after it
            // has had a chance to adjust state.
            cleanUp();

            return getVersorgungswegeOutput();
        }

        /// <summary>
        /// Liefert die Schichtbezeichnung
        /// </summary>
        /// <returns>Schichtbezeichnung</returns>
        public override string getSchichtBezeichnung()
        {
            // A fixed label; the tax-layer name does not depend on any input.
            return "Schicht 3";
        }

        /// <summary>
        /// Berechnung des Versorgungsweges
        /// </summary>
        protected override void berechneVersorgungsweg()
        {
            // Returns without touching the output, so an output from an earlier calculation stays
            // in place.
            if (getKunde() == null)
            {
                return;
            }

            // The same applies when product parameters are absent; the calculation needs them.
            if (getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null)
            {
                // Berechnung der Steuerersparnis
                IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(getKunde());
                var steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);

                // Grunddaten Steuerberechnungen
                IInputZeitdaten inputZeitdaten = new InputZeitdaten(getVersicherungsbeginnVI(), getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
                ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);


                // Going through the getter binds the current customer to the mapper first. Only
                // the VI side is calculated here. The current-year savings amount is evaluated at
                // the time data's start date and payment count for the end year, and total tax
                // savings are spread into yearly values beginning at the VI insurance start.
                setVersorgungswegeOutput(getKlassischeRVMapper().berechneKlassRV(
                    VIPA.VI, getSparleistungAktuellesJahrAsBetrag(
                    zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()),
                    getZinsAnsparphase(),
                    getZinsLeistungsphase(),
                    getRentensteigerung(),
                    0,
                    getRentenbeginnJahr(),
                    isIstBruttoRenteEingegeben(),
                    getBruttorenteEingegeben(),
                    isIstKapitalwertRentenBeginnjahrEingegeben(),
                    getKapitalwertRentenBeginnjahrBekannt(),
                    getVerwaltungskostenSatz(),
                    getAbschlusskostenSatz(),
                    getAnzahlVerteiljahre(),
                    getZahlungsweise(),
                    getAusgabeaufschlagSatz(),
                    getProduktVariante(),
                    getBeitragsZahlungsdauerVI(),
                    getEinmalBeitrag(),
                    getBeitragsvariante(),
                    getAnteilFENTATIAFonds(), isFENTATIAFondsVorhanden(),
                    false,
                    getVersicherungsbeginnVI(),
                    getCustomerParameterVI(), isBeitragsZahlungsdauerKuerzenVI(),
                    ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), zeitdatenService.getOutputZeitdaten(), false, new ListJN<BetragDatum>(), ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
                    steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                    steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                    steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getFendeDor(), getValberelCustomFondSelection()));
            }
        }
    }
}
