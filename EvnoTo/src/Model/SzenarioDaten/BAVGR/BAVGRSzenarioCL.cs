/*
 * Holds occupational pension settings for the insured person and, when the customer is married,
 * the partner, and computes benefit results from them. Each person object carries an applicant and
 * two tariff objects, and getTarifObjectVALBEREL maps route number 1 or 2 to them.
 * calculateLeistungen reads the first tariff object and the selected route and adjusts indexation
 * and escalation options. It then gets a contribution result from berechneBAV, combining two
 * routes for the Weg1Schwerpunkt2 variant, fills an input object and passes it to
 * BAVServiceLeistung. berechneSummeAus2Wegen adds two benefit results field by field.
 */
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using EvnoTo.Service;
using EvnoTo.Model.Basic;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Common_Core.Model.Kundendaten;
using EvnoTo.Service.Output;
using EvnoTo.Service.Input;
using Common_Core.Model.Adapter.BAV.Output;
using WOPIndexation = SyraNor.Quotes.QuariNia.Enums.WOPIndexation;
using PostClaimEscalation = SyraNor.Quotes.QuariNia.Benefits.PostClaimEscalation;

namespace EvnoTo.Model.SzenarioDaten.BAVGR
{
    public class BAVGRSzenarioCL : BAVGRSzenario2
    {
        /// <summary>
        /// Created in initSzenario with three proposals and Weg1 defaults, so initKunde needs
        /// initSzenario to have run first.
        /// </summary>
        private PersonBAVGRCL personBAVGRCLVI;
        /// <summary>
        /// Exists only while the customer is married: initKundePA creates it once and sets it to
        /// null otherwise.
        /// </summary>
        private PersonBAVGRCL personBAVGRCLPA;

        #region Properties
        public BAVGRSzenarioCL()
            : base()
        {
        }

        public void setPersonBAVGRCLVI(PersonBAVGRCL value)
        {
            
            personBAVGRCLVI = value;
        }
        public PersonBAVGRCL getPersonBAVGRCLVI()
        {
            
            return personBAVGRCLVI;
        }

        public void setPersonBAVGRCLPA(PersonBAVGRCL value)
        {
            
            personBAVGRCLPA = value;
        }
        public PersonBAVGRCL getPersonBAVGRCLPA()
        {
            
            return personBAVGRCLPA;
        }

        public PersonBAVGRCL PersonBAVGRCLVI
        {
            get { return personBAVGRCLVI; }
            set { personBAVGRCLVI = value; }
        }

        public PersonBAVGRCL PersonBAVGRCLPA
        {
            get { return personBAVGRCLPA; }
            set { personBAVGRCLPA = value; }
        }
        #endregion

        protected override void initSzenario()
        {
            base.initSzenario();

            personBAVGRCLVI = new PersonBAVGRCL();
            personBAVGRCLVI.setAnzahlVorschlaege(3);
            personBAVGRCLVI.setDefaults(BAVGR2Variante.Weg1);
        }

        public override void initKunde()
        {
            // The base setup runs first, then the insured person object receives the customer.
            base.initKunde();
            personBAVGRCLVI.setKunde(getKunde());
        }

        protected override void initKundePA()
        {
            base.initKundePA();

            if (getKunde().isVerheiratet())
            {
                // An existing partner object is kept with its earlier proposals and customer, so
                // only the first init for a married customer builds defaults.
                if (personBAVGRCLPA == null)
                {
                    personBAVGRCLPA = new PersonBAVGRCL();

                    personBAVGRCLPA.setAnzahlVorschlaege(3);
                    personBAVGRCLPA.setDefaults(BAVGR2Variante.Weg1);
                    personBAVGRCLPA.setKunde(getKunde());
                }
            }
            else
            {
                personBAVGRCLPA = null;
            }
        }

        public PersonBAVGRCL getPersonBAVGRCL(VIPA vipa)
        {
            // VIPA.VP selects the insured person; any other value selects the partner, which is
            // null for an unmarried customer.
            if (vipa == VIPA.VP)
            {
                return getPersonBAVGRCLVI();
            }
            return getPersonBAVGRCLPA();
        }

        public void raiseDataChange()
        {
            doDataChangedEvent();
        }

        /// <summary>
        /// Calculate BAV Leistungen
        /// </summary>
        public IOutputBAVLeistung calculateLeistungen(Kunde kunde, VIPA vipa, int vorschlag)
        {
            BAVServiceLeistung service = new BAVServiceLeistung();
            IInputBAVLeistung input = new InputBAVLeistung();

            // parameters refers to the stored tariff object returned by the getter, so the option
            // changes below and the claim end age set later change that stored object. For a
            // partner this needs a married customer, since the partner object is null otherwise.
            TarifObjectVALBEREL parameters = getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(1);
            // The route comes from the base person's first selected route rather than from the
            // proposal, except in the Weg1Schwerpunkt2 branch below.
            Rententyp rententyp = getPersonBAVGR(vipa).getAusgewaehlterWeg(1);

            // For both basic pension types, a 3 percent WOP indexation on the proposal's tariff
            // switches indexation off on the first tariff object; for proposal 1 these are the
            // same object.
            if (rententyp == Rententyp.Basisrente_Altersvorsorge
            || rententyp == Rententyp.Basisrente_Uebergang_bAV)
            {
                if (getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(vorschlag).getWOPIndexation() == WOPIndexation.Wahlbaustein_3_Prozent)
                    parameters.setWOPIndexation(WOPIndexation.Wahlbaustein_Nein);
            }
            // For the company pension commitment, no post-claim escalation on the proposal's
            // tariff becomes 1.5 percent on the first tariff object.
            if (rententyp == Rententyp.Rentenversicherung_Betriebsrente_Zusage)
            {
                if (
                    getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(vorschlag).getPostClaimEscalation() == PostClaimEscalation.Wahlbaustein_Nein)
                    parameters.setPostClaimEscalation(PostClaimEscalation.Wahlbaustein_1_5_Prozent);
            }

            IOutputBAV outputBAV;
            // Every variant except Weg1Schwerpunkt2 calculates the requested proposal directly and
            // keeps the first tariff object as parameters.
            if (getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.Weg1Schwerpunkt2)
            {
                outputBAV = berechneBAV(kunde, vipa, vorschlag, null, false);
                
                // Setting Parameter
                if (vorschlag != 1)
                    ParametersBU_Mapper.MapParameter(parameters, getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(vorschlag));
            }
            else
            {
                // Here the proposal's own tariff and route are used, and the result starts as the
                // route-1 calculation. Only proposal 2 replaces it: route 1 is calculated and fed
                // into the route-2 calculation, and both are merged through calcBAVWeg12 and
                // calcBAVWeg2.
                parameters = getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(vorschlag);
                rententyp = getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag);
                outputBAV = berechneBAV(kunde, vipa, 1, null, false);
                if (vorschlag == 2)
                {
                    Rententyp rententyp2 = getPersonBAVGR(vipa).getAusgewaehlterWeg(2);
                    if (rententyp2 == Rententyp.Basisrente_Altersvorsorge)
                    {
                        // This WOP adjustment changes the second tariff object itself, before both
                        // routes are calculated.
                        if (getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(2).getWOPIndexation() == WOPIndexation.Wahlbaustein_3_Prozent)
                            getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(2).setWOPIndexation(WOPIndexation.Wahlbaustein_Nein);
                    }
                    IOutputBAV outputBAV1 = berechneBAV(kunde, vipa, 1, null, false);
                    IOutputBAV outputBAV2 = berechneBAV(kunde, vipa, 2, outputBAV1, false);
                    outputBAV2 = calcBAVWeg12(outputBAV1, outputBAV2);
                    outputBAV = calcBAVWeg2(outputBAV1, outputBAV2);
                }
            }

            // The exact age is taken at the validated insurance start date of whichever tariff
            // object parameters now refers to.
            input.setAlterExakt(getKunde().getPerson(vipa).getAlterExakt(parameters.getValidVersicherungsbeginn(parameters.getVersicherungsbeginn())));
            input.setBeitragsBefreiungBU(parameters.isBeitragsBefreiungBU());
            input.setBeitragsDynamik(parameters.getValideBeitragsdynamik(rententyp));
            input.setGeburtsdatum(getKunde().getPerson(vipa).getGeburtsdatum());
            input.setGeschlecht(getKunde().getPerson(vipa).getGeschlecht());
            input.setProduktVariante(parameters.getProduktVariante());
            input.setRentenbeginnalter(getKunde().getGrunddatenOutputs().getRentenbeginnAlter(vipa));
            input.setRentenbeginnDatum(getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa));
            input.setRentengarantiezeit(parameters.getValideRentengarantiezeit(getKunde().getGrunddatenOutputs().getRentenbeginnAlter(vipa)));
            input.setRententyp(rententyp);

            // With the setting MaximaleZahlbeitragLeistungsdynamikEndalter67, the proposal's own
            // contribution is used; for any other setting or none, the contribution comes from
            // outputBAV. The net cost below always comes from outputBAV.
            Beitragsvorgabe? eBeitragsvorgabe = getPersonBAVGR(vipa).getBAVVorschlag(vorschlag).getBeitragsvorgabe();
            if (eBeitragsvorgabe == Beitragsvorgabe.MaximaleZahlbeitragLeistungsdynamikEndalter67 && eBeitragsvorgabe.HasValue)
                input.setProduktbeitrag(getPersonBAVGR(vipa).getBAVVorschlag(vorschlag).getProduktbeitrag());
            else
                input.setProduktbeitrag(outputBAV.getProduktbeitrag());
            input.setVersicherungsbeginn(parameters.getValidVersicherungsbeginn(parameters.getVersicherungsbeginn()));
            input.setWertentwicklung(parameters.getWertentwicklung());
            input.setNettoaufwand(outputBAV.getNettoaufwand());
            input.setPartsurrender(parameters.getPartsurrender());

            // Mapping BU Parameter
            parameters.setClaimEndAge(input.getRentenbeginnalter());
            // parameters now carries the retirement age as claim end age, so the input's
            // retirement age has to be set before that step.
            input.setParametersBU(parameters);

            return service.Calculate(input, null);
        }

        /// <summary>
        /// Adds seven fields of two results; for example, net costs of 100 and 80 give 180. Every
        /// other field stays as a new OutputBAVLeistung leaves it.
        /// </summary>
        public IOutputBAVLeistung berechneSummeAus2Wegen(IOutputBAVLeistung outputBav1, IOutputBAVLeistung outputBav2)
        {
            IOutputBAVLeistung result = new OutputBAVLeistung();
            result.setNettoaufwand(outputBav1.getNettoaufwand() + outputBav2.getNettoaufwand());
            result.setProduktbeitrag(outputBav1.getProduktbeitrag() + outputBav2.getProduktbeitrag());
            result.setGarantierteRente(outputBav1.getGarantierteRente() + outputBav2.getGarantierteRente());
            result.setGarantierteKapitalauszahlung(outputBav1.getGarantierteKapitalauszahlung() + outputBav2.getGarantierteKapitalauszahlung());
            result.setRente(outputBav1.getRente() + outputBav2.getRente());
            result.setKapitalauszahlung(outputBav1.getKapitalauszahlung() + outputBav2.getKapitalauszahlung());
            result.setBURente(outputBav1.getBURente() + outputBav2.getBURente());
            return result;
        }

    }


    public class PersonBAVGRCL : PersonBAVGR
    {
        /// <summary>
        /// Defaults to the insured person with the company pension commitment type. setKunde
        /// forwards the customer to it, so an applicant later replaced through setAntragsteller
        /// gets the customer only on the next setKunde call.
        /// </summary>
        private Antragsteller antragsteller = new Antragsteller(VIPA.VP, Rententyp.Rentenversicherung_Betriebsrente_Zusage);
        private TarifObjectVALBEREL tarifObjectVALBEREL1;
        private TarifObjectVALBEREL tarifObjectVALBEREL2;

        public PersonBAVGRCL()
            : base()
        {
            // Both tariff objects exist from construction, so getTarifObjectVALBEREL returns null
            // only if a setter stored null.
            tarifObjectVALBEREL1 = new TarifObjectVALBEREL();
            tarifObjectVALBEREL2 = new TarifObjectVALBEREL();
        }

        #region Properties
        public override void setKunde(Kunde k)
        {
            base.setKunde(k);
            antragsteller.setKunde(k);
        }

        public void setAntragsteller(Antragsteller value)
        {
            antragsteller = value;
        }
        public Antragsteller getAntragsteller()
        {
            return antragsteller;
        }

        public void setTarifObjectVALBEREL1(TarifObjectVALBEREL value)
        {
            tarifObjectVALBEREL1 = value;
        }
        public TarifObjectVALBEREL getTarifObjectVALBEREL1()
        {
            
            return tarifObjectVALBEREL1;
        }

        public void setTarifObjectVALBEREL2(TarifObjectVALBEREL value)
        {
            tarifObjectVALBEREL2 = value;
        }
        public TarifObjectVALBEREL getTarifObjectVALBEREL2()
        {
            
            return tarifObjectVALBEREL2;
        }


        /// <summary>
        /// Route numbers 1 and 2 map to their tariff objects; any other number, such as 0 or 3,
        /// falls back to the first.
        /// </summary>
        public TarifObjectVALBEREL getTarifObjectVALBEREL(int weg)
        {
            switch (weg)
            {
                case 1:
                    return getTarifObjectVALBEREL1();
                case 2:
                    return getTarifObjectVALBEREL2();
                default:
                    return getTarifObjectVALBEREL1();
            }
        }

        public TarifObjectVALBEREL TarifObjectVALBEREL1
        {
            get { return getTarifObjectVALBEREL1(); }
            set { setTarifObjectVALBEREL1(value); }
        }

        public TarifObjectVALBEREL TarifObjectVALBEREL2
        {
            get { return getTarifObjectVALBEREL2(); }
            set { setTarifObjectVALBEREL2(value); }
        }

        public Antragsteller Antragsteller
        {
            get { return getAntragsteller(); }
            set { setAntragsteller(value); }
        }

        #endregion

    }
}
