/*
 * Models an investment-fund provision path as a subclass of the pension path. Whether the path is
 * available comes from four UI configuration flags. The product variant is mapped to a Rententyp,
 * and that type and the variant select which fund parameter set from the customer's
 * capital-product parameters supplies the tax values. berechneVersorgungsweg builds tax-saving and
 * time-data services from the customer and the configuration, then passes their results with many
 * path settings to the capital-product mapper, and stores what the mapper returns as the path
 * output. The mapper is created once per instance and is given the current customer on every
 * access.
 */
using System;
using System.Xml.Serialization;
using Common_Base_Calc.Util;
using Common_Base.Config;
using Common_Core.Model.Calc_Mapper;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Zeitdaten.Input;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class VersorgungswegInvestmendFonds : VersorgungswegRente
    {
        /// <summary>
        /// Created once in the constructor and never replaced, so every calculation of this
        /// instance goes through the same mapper object; only its customer is updated, in
        /// getKapitalMapper.
        /// </summary>
        private readonly Calc_Kapitalprodukte_Mapper kapitalMapper;

        public VersorgungswegInvestmendFonds()
            : base()
        {
            kapitalMapper = new Calc_Kapitalprodukte_Mapper();
            // The path counts as supported if any one of the four investment-fund flags is set.
            // The flags are read once here, at construction, so an existing instance does not see
            // later configuration changes.
            setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegInvestmentFonds1Supported()
                    || ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegInvestmentFonds2Supported()
                    || ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegInvestmentFonds3Supported()
                    || ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegInvestmentFonds4Supported()
            );
        }

         /**
         * gibt den Mapper zur Zuordnung der Berechnungsergebnisse des Kernes auf den Versorgungsweg zurück 
         * @return Calc_Kapitalprodukte_Mapper
         */
        public Calc_Kapitalprodukte_Mapper getKapitalMapper()
        {
            // The customer is attached on each access, so a later change of customer also reaches
            // an existing mapper.
            if (kapitalMapper.getKunde() != getKunde())
            {
                kapitalMapper.setKunde(getKunde());
            }
            return kapitalMapper;
        }

        /// <summary>
        /// BASIS maps to INVEST_3, and the four DALVIRENRente variants map to INVEST_2. Every other
        /// variant maps to INVEST_4, and so does a null variant, because null matches no case.
        /// INVEST_5 is never produced here.
        /// </summary>
        public override Rententyp getRententyp()
        {
            ProduktVariante? produktVariante = getProduktVariante();

            switch (produktVariante)
            {
                case Common_Base_Calc.Types.Enums.ProduktVariante.BASIS:
                    return Rententyp.INVEST_3;
                case Common_Base_Calc.Types.Enums.ProduktVariante.DALVIRENRente_65_40:
                    return Rententyp.INVEST_2;
                case Common_Base_Calc.Types.Enums.ProduktVariante.DALVIRENRente_67_40:
                    return Rententyp.INVEST_2;
                case Common_Base_Calc.Types.Enums.ProduktVariante.DALVIRENRente_62_45:
                    return Rententyp.INVEST_2;
                case Common_Base_Calc.Types.Enums.ProduktVariante.DALVIRENRente_65_40_TESTLAUF:
                    return Rententyp.INVEST_2;
                default:
                    return Rententyp.INVEST_4;
            }
        }

        /// <summary>
        /// An unsupported path is always ignored, since this is the plain negation of
        /// isSupported().
        /// </summary>
        public override Boolean isIgnore()
        {
            return !isSupported();
        }

        public override Boolean isSupported()
        {
            return supported;
        }

        public override Boolean isVersorgungswegPrinzipiellAuswaehlbar()
        {
            return true;
        }

        public override Boolean isHatSparleistungMaximalFoerderbar()
        {
            return false;
        }

        /**
         * gibt die Ausgabedatenklasse des Kerns zurück mit allen berechneten Werte für die Ansparphase bis zum Rentenbeginn 
         */
        public ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput getVersorgungswegInvestmentfonds()
        {
            // cleanUp() runs before the stored output is read.
            cleanUp();
            return getVersorgungswegeOutput();
        }

        public override decimal getFaktorSofortSteuerabschlag()
        {
            ProduktVariante? produktVariante = getProduktVariante();


            // The null check is needed because GetValueOrDefault() turns a null variant into the
            // enum's default value. Without the check, a missing variant would count as BASIS if
            // BASIS were that default. Only BASIS takes the taxable share from Investmentfonds2;
            // everything else, including null, takes it from Investmentfonds1.
            if (produktVariante.GetValueOrDefault() == Common_Base_Calc.Types.Enums.ProduktVariante.BASIS && produktVariante != null)
            {
                return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().getSteuerpflichtigAnteil();
            }


            return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().getSteuerpflichtigAnteil();
        }

        /// <summary>
        /// Plain pass-through from the customer's capital-product parameters. With no customer, the
        /// chained call throws a NullReferenceException.
        /// </summary>
        public decimal getBasiszinsVorabpauschale()
        {
            return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
        }

        public decimal getWkPauschaleBasiszins()
        {
            return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
        }

        public decimal getSatzTeilfreistellung()
        {
            // The case depends only on getRententyp(), not on a value stored through the Rententyp
            // setter. BASIS maps to Investmentfonds2, the DALVIRENRente variants to
            // Investmentfonds1, and all others to Investmentfonds3.
            switch (getRententyp())
            {
                case Rententyp.INVEST_2:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().getSatzTeilfreistellung();
                case Rententyp.INVEST_3:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().getSatzTeilfreistellung();
                case Rententyp.INVEST_4:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds3().getSatzTeilfreistellung();
                // Investmentfonds4 is used only when getRententyp() yields INVEST_5.
                case Rententyp.INVEST_5:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds4().getSatzTeilfreistellung();
                default:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().getSatzTeilfreistellung();
            }
        }

        /**
         *  Berechnung des Versorgunswegs
         */
        protected override void berechneVersorgungsweg()
        {
            // Without a customer nothing is calculated, and the previously stored output stays as
            // it was.
            if (getKunde() == null)
            {
                return;
            }

            // Calculation runs only when pension-product parameters exist, although the tax values
            // passed below come from the capital-product parameters.
            if (getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null)
            {
                IInputSteuerersparnis    inputSteuerersparnis = new InputSteuerersparnis(getKunde());
                SteuerersparnisService    steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);

                // The payment frequency for the time data is fixed to monthly here, while the
                // mapper call below receives getZahlungsweise() separately.
                IInputZeitdaten     inputZeitdaten = new InputZeitdaten(getVersicherungsbeginnVI(), getRentenbeginnJahr(),
                                                                                                ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);

                ZeitdatenService    zeitdatenService = new ZeitdatenService(inputZeitdaten);

                // The current-year savings amount comes from the time data's end-year start date
                // and its end-year payment count. The total tax saving is spread into yearly
                // values starting from the insurance start. getRententyp() is passed twice and is
                // evaluated on each call, so each call returns the same variant-derived value.
                setVersorgungswegeOutput(getKapitalMapper().berechneKapitalprodukt(VIPA.VI, getSparleistungAktuellesJahrAsBetrag(zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()),
                    getZinsAnsparphase(), getZinsLeistungsphase(), getRentensteigerung(), getFaktorSofortSteuerabschlag(), getBasiszinsVorabpauschale(), getWkPauschaleBasiszins(), getSatzTeilfreistellung(), getRententyp(), getRentenbeginnJahr(),
                    getVersicherungsbeginnVI(), new ListJN<BetragDatum>(), false, true, false,
                    0, getVerwaltungskostenSatz(), getAbschlusskostenSatz(), getAnzahlVerteiljahre(), getZahlungsweise(),
                    getAusgabeaufschlagSatz(), getBeitragsZahlungsdauerVI(), getProduktVariante(), getRententyp(), Beitragsvariante.INVEST, 0, false, isBeitragsZahlungsdauerKuerzenVI(), 
                    ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), zeitdatenService.getOutputZeitdaten(), ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
                    steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                    steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt()));
           
            }
        }

        #region Properties
        /// <summary>
        /// The getter always derives the type from the product variant; the setter only forwards to
        /// setRententyp(). An assigned value therefore has no effect on what this property or
        /// getSatzTeilfreistellung() returns.
        /// </summary>
        public override Rententyp Rententyp
        {
            get
            {
                return getRententyp();
            }
            set
            {
                setRententyp(value);
            }
        }

        /// <summary>
        /// As with Rententyp, reading recomputes the factor from the variant and the customer's
        /// parameters, while writing forwards to the base setter.
        /// </summary>
        public override decimal FaktorSofortSteuerabschlag
        {
            get
            {
                return getFaktorSofortSteuerabschlag();
            }
            set
            {
                setFaktorSofortSteuerabschlag(value);
            }
        }

        #endregion

    }
}
