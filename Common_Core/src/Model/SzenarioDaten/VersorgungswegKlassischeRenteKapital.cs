/*
 * Models a classic annuity route that is calculated as a capital product and exposes its results
 * for display, print and tax totals. The constructor fixes the annuity type, creates the
 * capital-product mapper from a class named in the application settings, and reads whether the
 * route is supported. berechneVersorgungsweg builds tax-saving and time-data services from the
 * customer and passes them, with the route's product parameters, to that mapper, then stores the
 * returned output. The public result accessors call cleanUp() before reading that output.
 * setValues applies a batch of user inputs and raises one change event afterwards.
 */
#region

using System;
using System.Xml.Serialization;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Calc_Mapper;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Zeitdaten.Input;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

#endregion

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class VersorgungswegKlassischeRenteKapital : VersorgungswegRente
    {
        /// <summary>
        /// Created once per instance and never replaced. Code in this class reaches it through
        /// getKapitalMapper() so that the current customer is attached first.
        /// </summary>
        private readonly Calc_Kapitalprodukte_Mapper _kapitalMapper;

        public VersorgungswegKlassischeRenteKapital()
        {
            // Display and print texts below are looked up under KLASSISCHE_RENTE, and the
            // calculation passes KLASSISCHE_RENTE_MIT_GARANTIE_KAPITALMODELL alongside
            // getRententyp(), so this value is not the only type in play.
            setRententyp(Rententyp.KLASSISCHE_RENTE_KAPITAL);

            // The settings supply a class name that is instantiated at runtime. The explicit cast
            // throws InvalidCastException if the configured class is not a
            // Calc_Kapitalprodukte_Mapper.
            _kapitalMapper = ((Calc_Kapitalprodukte_Mapper)ClassReference.instantiate(ConfigManager.getInstance().getApplicationSettings().getClassCalcKapitalprodukteMapper()));
            // isIgnore() returns the negation of this flag, so an unsupported route is ignored.
            setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegKlassischeRenteSupported());
        }

        public Calc_Kapitalprodukte_Mapper getKapitalMapper()
        {
            // The customer is attached to the mapper on each access, because the
            // constructor has no customer to pass; a later customer replaces it.
            if (_kapitalMapper.getKunde() != getKunde())
                _kapitalMapper.setKunde(getKunde());
            
            return _kapitalMapper;
        }

        #region object impl

        public override String getProdukt()
        {
            return ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(getProduktVariante(), Rententyp.KLASSISCHE_RENTE);
        }

        public override string getProduktDruckName()
        {
            // The print text comes from the route settings for the product variant. An empty text
            // from the settings is replaced by the default product name.
            String produktname =
                ConfigManager.getInstance()
                             .getApplicationSettings()
                             .getUiSettings()
                             .getVersorgungswege().getTextfuerDruck(getProduktVariante(), Rententyp.KLASSISCHE_RENTE);
            if (produktname == string.Empty)
            {
                produktname = getProduktDefaultName();
            }
            return produktname;
        }

        #endregion

        public override void setIgnore([XmlIgnore] bool value)
        {
            // Verhindert das serialisieren.
            base.setIgnore(value);
        }


        #region IVersorgungsweg Members

        /// <summary>
        /// The result depends only on the supported flag, so a value passed to setIgnore does not
        /// change what this returns.
        /// </summary>
        public override bool isIgnore()
        {
            return !isSupported();
        }

        public override bool isVersorgungswegPrinzipiellAuswaehlbar()
        {
            return true;
        }

        public override bool isHatSparleistungMaximalFoerderbar()
        {
            return false;
        }

        #endregion

        /// <summary>
        /// Each call runs cleanUp() before the output is read. The tax-burden loop below calls this
        /// method several times per iteration, so cleanUp() runs on each of those calls.
        /// </summary>
        public VersorgungswegeOutput getVersorgungswegPrivateRenteKapital()
        {
            cleanUp();
            return getVersorgungswegeOutput();
        }


        public IListJN<BetragDatum> getGesamtsteuerbelastung_Investmentfonds_AlleJahre()
        {
            // One entry is produced per year of the savings phase. An empty savings phase gives an
            // empty list.
            IListJN<BetragDatum> result = new ListJN<BetragDatum>();
            cleanUp();

            //Liste mit den Sofortsteuerbetraegen des Partnerprodukts in der Ansparzeit hinzufuegen
            for (int i = 0; i < getVersorgungswegPrivateRenteKapital().getVersorgungVI().getAnsparphase().size(); i++)
            {
                decimal endSteuerabschlag;
                // Only the last savings year also receives the end tax deduction. Example:
                // immediate deductions 10, 20, 30 with an end deduction of 5 give 10, 20, 35. The
                // yearly income list must have at least as many entries as the savings phase, or
                // get(i) fails.
                if (i == (getVersorgungswegPrivateRenteKapital().getVersorgungVI().getAnsparphase().size() - 1))
                {
                    endSteuerabschlag = getVersorgungswegPrivateRenteKapital().getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
                }
                else
                {
                    endSteuerabschlag = new decimal(0);
                }

                // Each entry is dated with the year taken from the same entry of the
                // investment-fund income list.
                result.add(new BetragDatum(
                    getVersorgungswegPrivateRenteKapital().getVersorgungVI().getKapitalwerte().
                        getErtragInvestmentfondsAlleJahre().get(i).getSofortSteuerabschlag()
                    + endSteuerabschlag,
                getVersorgungswegPrivateRenteKapital().getVersorgungVI().getKapitalwerte().
                        getErtragInvestmentfondsAlleJahre().get(i).getJahr()
                ));
            }

            return result;
        }


        protected override void berechneVersorgungsweg()
        {
            // Without a customer nothing is calculated, and any previously stored output stays as
            // it was.
            if (getKunde() == null)
                return;

            // Missing annuity parameters also skip the calculation, leaving the stored output
            // unchanged.
            if( getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null ) 
            {
                IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis( getKunde() );
                SteuerersparnisService steuerersparnisService = new SteuerersparnisService( inputSteuerersparnis );

                // The time data always uses yearly payments for the configured number of savings
                // years. The route's own payment mode is passed to the mapper separately.
                IInputZeitdaten inputZeitdaten = new InputZeitdaten( getVersicherungsbeginnVI(), getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH );
                ZeitdatenService zeitdatenService = new ZeitdatenService( inputZeitdaten );

                // The current-year contribution is derived from the time data's end-year start
                // date and number of payments. The total tax saving is spread into yearly amounts
                // starting at the insurance start. The three zeros, the empty list and the two
                // false flags are fixed values for this route.
                setVersorgungswegeOutput( getKapitalMapper().berechneKapitalprodukt(
                            VIPA.ENDE_DER_ANSPARPHASE,
                            getSparleistungAktuellesJahrAsBetrag(zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()),
                            getEinmalBeitrag(),
                            getZinsAnsparphase(),
                            getZinsLeistungsphase(),
                            getRentensteigerung(),
                            0,
                            0,
                            0,
                            getSatzTeilfreistellung(),
                            Rententyp.KLASSISCHE_RENTE_MIT_GARANTIE_KAPITALMODELL,
                            getRentenbeginnJahr(),
                            getVersicherungsbeginnVI(),
                            new ListJN<BetragDatum>(),
                            false,
                            false,
                            isIstKapitalwertRentenBeginnjahrEingegeben(),
                            getKapitalwertRentenBeginnjahrBekannt(),
                            getVerwaltungskostenSatz(),
                            getAbschlusskostenSatz(),
                            getAnzahlVerteiljahre(),
                            getZahlungsweise(),
                            getAusgabeaufschlagSatz(),
                            getBeitragsZahlungsdauerVI(),
                            getProduktVariante(),
                            getRententyp(),
                            getBeitragsvariante(),
                            getAnteilFENTATIAFonds(),
                            isFENTATIAFondsVorhanden(),
                            isBeitragsZahlungsdauerKuerzenVI(),
                            ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                            zeitdatenService.getOutputZeitdaten(),
                            ListHelper.getJahresWertBetragDatum( steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI() ),
                            steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                            steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                            steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                            )
                        );

            }
        }

        /// <summary>
        /// All ten values are set before doDataChangedEvent() is raised once at the end, so
        /// listeners never observe a partly updated state.
        /// </summary>
        public void setValues(bool beitragDurchUserGeaendert, decimal beitragsDynamik, decimal sparleistungAktuellesJahr, decimal einmalBeitrag, bool beitragsZahlungsdauerKuerzenVI, int beitragsZahlungsdauerVI, ProduktVariante? produktVariante, Beitragsvariante beitragsvariante, decimal anteilFENTATIAFonds, bool fentatiaFondsVorhanden)
        {
            setBeitragDurchUserGeaendert(beitragDurchUserGeaendert);
            setBeitragsDynamik(beitragsDynamik);
            setSparleistungAktuellesJahr(sparleistungAktuellesJahr);
            setEinmalBeitrag(einmalBeitrag);
            setBeitragsZahlungsdauerKuerzenVI(beitragsZahlungsdauerKuerzenVI);
            setBeitragsZahlungsdauerVI(beitragsZahlungsdauerVI);
            setProduktVariante(produktVariante);
            setBeitragsvariante(beitragsvariante);
            setAnteilFENTATIAFonds(anteilFENTATIAFonds);
            setFENTATIAFondsVorhanden(fentatiaFondsVorhanden);
            doDataChangedEvent();
        }

        /// <summary>
        /// Selects the partial-exemption rate by investment form. FONDSPOLICE uses product variant
        /// 1, LV_EINFACH uses variant 2, and any other form, including null, falls back to variant
        /// 1. A customer with capital-product parameters must be present.
        /// </summary>
        protected decimal getSatzTeilfreistellung()
        {
            Anlageform? anlageform = getAnlageform();
            switch (anlageform)
            {
                case Anlageform.FONDSPOLICE:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getLVProduktvariante1().getSatzTeilfreistellung();
                case Anlageform.LV_EINFACH:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getLVProduktvariante2().getSatzTeilfreistellung();
            }
            return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getLVProduktvariante1().getSatzTeilfreistellung();
        }
    }
}
