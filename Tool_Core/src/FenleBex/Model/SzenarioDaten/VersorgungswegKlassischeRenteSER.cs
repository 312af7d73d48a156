/*
 * Overrides the classic pension path so that its first-year savings amount depends on how the net
 * outlay is configured. The amount is either taken from the scenario's Basisrente path, derived as
 * a gross amount from the relevant net savings, or found by rerunning the classic pension mapper
 * until the amount settles. The public override clears cached state and then calls a private
 * calculation, which berechneVersorgungswegFuerNettoaufwand also uses when a single net outlay is
 * given. That method turns the resulting amount into a Betrag over the contribution years, runs
 * the mapper again and stores the output on this path.
 */
namespace Tool_Core.FenleBex.Model.SzenarioDaten
{
    using System;

    using Common_Base.Application;
    using Common_Base.Config;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Finance;
    using Common_Base_Calc.Util;
    using Common_Core.Model.Adapter.Steuerersparnis;
    using Common_Core.Model.Adapter.Steuerersparnis.Input;
    using Common_Core.Model.Adapter.Zeitdaten;
    using Common_Core.Model.Adapter.Zeitdaten.Input;
    using Common_Core.Model.SzenarioDaten;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Util;

    using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
    using ZaldeNor.Steuerersparnis.Input;
    using ZaldeNor.Steuerersparnis.Output;
    using ZaldeNor.Zeitdaten.Input;

    public class VersorgungswegKlassischeRenteSER : VersorgungswegKlassischeRente
    {
        /// <summary>
        /// Callers pass the total savings first and the averaged tax saving second; the private
        /// calculation takes them in the opposite order, so the call below swaps them deliberately.
        /// </summary>
        public override decimal getSparleistungBeginnJahr(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            //Cache
            this.cleanUp();
            // cleanUp runs before every calculation made through this entry point, so no cached
            // results from an earlier run feed into it. The private method called directly from
            // berechneVersorgungswegFuerNettoaufwand does not clear the cache.
            return this.getSparleistungBeginnJahrBerechnung(steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
        }

        /// <summary>
        /// Eigentliche Berechnung
        /// </summary>
        /// <param name="steuerersparnisAlterseinkuenftegesetzSchnitt"></param>
        /// <param name="gesamtErsparnisZuVersicherungsbeginn"></param>
        /// <param name="steuerersparnisAlterseinkuenftegesetz"></param>
        /// <param name="gesamtErsparnisSchnitt"></param>
        /// <returns></returns>
        private decimal getSparleistungBeginnJahrBerechnung(decimal steuerersparnisAlterseinkuenftegesetzSchnitt, decimal gesamtErsparnisZuVersicherungsbeginn, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            // in Nettoaufwandberechnung und ohne Eingabe des Nettoaufwands wird kein Optimum ermittelt. In diesem Fall wird einfach der Nettoaufwand verwendet.
            if (this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.OHNE_NETTOAUFWAND)
            {
                // liegt kein NettoAufwand vor, wird maximal FDerbetraf von 20k fuer den rischen Vweg angenommen.
                if ((this.getRelevanteErparnis_Versorgungsweg_VI(steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtErsparnisZuVersicherungsbeginn) == 0)
                     && (((FenleBexSzenario)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).getVersorgungswegBasisrente().getVersorgungGesamt().getAnsparphase().size() > 0))
                {
                    // This branch is reached only when the relevant savings for this path are 0
                    // and the Basisrente path has at least one savings-phase entry. The Basisrente
                    // path is fetched from the scenario again, with the same four arguments, for
                    // every check and read.
                    if (((FenleBexSzenario)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).isIgnore())
                    {
                        // An ignored Basisrente path gives the flat 20000 named in the comment
                        // above instead of its maximum subsidisable amount.
                        return 20000;
                    }
                    else
                    {
                        // The maximum subsidisable savings of the Basisrente path's first
                        // savings-phase entry become this path's amount.
                        return ((FenleBexSzenario)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).getVersorgungswegBasisrente().getVersorgungGesamt().getAnsparphase().get(0).getSparleistungMaximalFoerderbar();
                    }
                }
                else
                {
                    // When savings are non-zero, or the Basisrente path has no savings phase, the
                    // Basisrente Nettobeitrag is multiplied by 12. For example, 150 becomes 1800.
                    return ((FenleBexSzenario)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).getNettobeitrag() * 12;
                }
            }
            else if (ConfigManager.getInstance().getApplicationSettings().getBerechnungsVariante() == BerechnungsVariante.MINIMUM_DERSEL_NETTO_BZW_BRUTTOAUFWAND)
            {
                // This branch uses the same condition as the first branch, but it has no isIgnore
                // check, so the flat 20000 is never returned here.
                if ((this.getRelevanteErparnis_Versorgungsweg_VI(steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtErsparnisZuVersicherungsbeginn) == 0)
                     && (((FenleBexSzenario)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).getVersorgungswegBasisrente().getVersorgungGesamt().getAnsparphase().size() > 0))
                {
                    // The amount is read from the first savings-phase entry of the Basisrente
                    // path, so that path must have at least one entry; the condition above
                    // guarantees this.
                    return ((FenleBexSzenario) this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).getVersorgungswegBasisrente().getVersorgungGesamt().getAnsparphase().get(0).getSparleistungMaximalFoerderbar();
                }
                else
                {
                    // Otherwise the relevant savings are treated as a net contribution and
                    // converted to gross through getBruttoAusNettobeitrag for BREMEN_1, rounded to
                    // two decimal places. For example, 1234.567 becomes 1234.57.
                    return MathUtilsJN.round(getBruttoAusNettobeitrag(this.getRelevanteErparnis_Versorgungsweg_VI(steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtErsparnisZuVersicherungsbeginn), VIPA.BREMEN_1), 2);
                }
            }
            else
            {
                // bei einen Beitrag 0 wird kein Optimum ermittelt. In diesem Fall wird einfach der Realbeitrag verwendet.
                if (steuerersparnisAlterseinkuenftegesetzSchnitt == 0)
                {
                    // These early returns keep a zero averaged tax saving out of the iteration
                    // below, where it would make every target amount 0.
                    if (((FenleBexSzenario)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).isIgnore())
                    {
                        // This matches the ignored-Basisrente case of the first branch and returns
                        // the same flat 20000.
                        return 20000;
                    }
                    else if (((FenleBexSzenario)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).getVersorgungswegBasisrente().getVersorgungGesamt().getAnsparphase().size() > 0)
                    {
                        // Without an ignore flag, the Basisrente path's maximum subsidisable
                        // amount is used, but only if that path has at least one savings-phase
                        // entry.
                        return ((FenleBexSzenario)this.getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).getVersorgungswegBasisrente().getVersorgungGesamt().getAnsparphase().get(0).getSparleistungMaximalFoerderbar();
                    }
                    else
                    {
                        // With no tax saving and no Basisrente savings phase, there is nothing to
                        // derive an amount from, so 0 is returned.
                        return 0;
                    }
                }

                //// ein Speziallauf zur Bestimmung der maximal foerdebaren Beitrags.
                VersorgungswegeOutput versorgungswegeoutput = this.berechneRealbeitragNullRekursiv(360, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);

                //// sofern der Versorgungsweg vorhanden ist, wird der ermittelte Realbeitrag verwendet, mindestens jedoch 600.
                if (versorgungswegeoutput.getVersorgungGesamt().getAnsparphase().size() > 0)
                {
                    // The Realbeitrag-null sum of the converged run is raised to at least 600. For
                    // example, 450 gives 600 and 1200 stays 1200.
                    return Math.Max(
                        versorgungswegeoutput.getVersorgungGesamt().getAnsparphasesummen().getSparleistungRealbeitragNull(), 
                        600.0m
                     );
                }
                else
                {
                    // If the converged run has no savings phase, the base class determines the
                    // amount.
                    return base.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
                }
            }
        }

        /// <summary>
        /// Bruttobeitrag aus einem Nettobeitrag bestimmen Berechnung immer mit Beitragsrueckgewaehr (VAA1), da diese Option als Default angeboten wird.
        /// </summary>
        /// <param name="nettobeitrag"></param>
        /// <returns></returns>
        public override decimal getBruttoAusNettobeitrag(decimal nettobeitrag, VIPA vipa)
        {
            //// Inputdaten aus Kunde generieren.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(this.getVersicherungsbeginnVI(), this.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
            // The time data uses monthly payment, independent of the quarterly Zahlungsweise
            // passed to the mapper below.
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);

            // The tax savings are recomputed from the customer here rather than taken from the
            // caller, so this conversion depends only on the customer data and the given net
            // amount.
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(this.getKunde());
            SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);

            // The mapper always runs for BREMEN_1 with the net amount dated on the calculation
            // date alone. It uses quarterly payment and AUS_ZEITDATEN_FUER_SCHNITTBERECHNUNG
            // instead of the configured savings-year setting. The 24th argument is false, unlike
            // the iteration run.
            VersorgungswegeOutput outputVersorgungsweg = this.getKlassischeRVMapper().berechneKlassRV(
                VIPA.BREMEN_1,
                new Betrag(nettobeitrag, 0, AppContextProvider.getApplicationContext().getBerechnungsdatum(), AppContextProvider.getApplicationContext().getBerechnungsdatum()),
                this.getZinsAnsparphase(), 
                this.getZinsLeistungsphase(), 
                this.getRentensteigerung(), 
                0, 
                this.getRentenbeginnJahr(), 
                this.isIstBruttoRenteEingegeben(), 
                this.getBruttorenteEingegeben(), 
                this.isIstKapitalwertRentenBeginnjahrEingegeben(), 
                this.getKapitalwertRentenBeginnjahrBekannt(), 
                this.getVerwaltungskostenSatz(), 
                this.getAbschlusskostenSatz(), 
                this.getAnzahlVerteiljahre(),
                Zahlungsweise.VIERTELJAEHRLICH, 
                this.getAusgabeaufschlagSatz(), 
                this.getProduktVariante(), 
                this.getBeitragsZahlungsdauerVI(), 
                this.getEinmalBeitrag(), 
                this.getBeitragsvariante(), 
                this.getAnteilFENTATIAFonds(), 
                this.isFENTATIAFondsVorhanden(),
                false,
                this.getVersicherungsbeginnVI(),
                this.getCustomerParameterVI(),
                this.isBeitragsZahlungsdauerKuerzenVI(),
                SetzungAnsparjahre.AUS_ZEITDATEN_FUER_SCHNITTBERECHNUNG,
                zeitdatenService.getOutputZeitdaten(), 
                false,
                new ListJN<BetragDatum>(),
                ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), this.getVersicherungsbeginnVI()),
                steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), 
                this.getFendeDor(),
                this.getValberelCustomFondSelection()
             );

            decimal brutto = 0;
            // The result is read for the requested vipa. If that entry has no savings phase, the
            // method returns 0.
            if (outputVersorgungsweg.getVersorgung(vipa).getAnsparphase().size() > 0)
            {
                // The value returned is the Nettobeitrag field of the first savings-phase entry
                // that the mapper produced for the given net input.
                brutto = outputVersorgungsweg.getVersorgung(vipa).getAnsparphase().get(0).getNettobeitrag();
            }

            return brutto;
        }

        #region nettoAufwandChart KlassischeRente

        /// <summary>
        /// nettoAufwandChart KlassischeRente Bei FoederGrenz und Nettoaufwand = 0 muss 20k FDerbetrag an ansetzen daher berechneVersorgungsweg ueberschrieben
        /// </summary>
		protected override void berechneVersorgungsweg() 
		{
			// soll beim erneuten Berechnen die Kundenvorgabe ueberschreiben?
			if (!this.isBeitragDurchUserGeaendert())
			{
				// der Nettoaufwand ist von vorne herein bekannt
				if (this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.EIN_NETTOAUFWAND)
				{
                    // This branch runs only when the user has not changed the contribution and
                    // exactly one net outlay is set. In every other case the base class calculates
                    // the path.
                    IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(this.getKunde());
                    SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);

                    // The output is read once, and its four values feed the amount calculation.
                    IOutputSteuerersparnis outputSteuerersparnis = steuerersparnisService.getOutputSteuerersparnis();

                    // The second argument is the value that ListHelper.getJahresWertBetragDatum
                    // derives from the total savings list for the insurance start. This matches
                    // the parameter order of berechneVersorgungswegFuerNettoaufwand, which puts
                    // the averaged tax saving first.
                    this.berechneVersorgungswegFuerNettoaufwand(
                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), 
                        Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), this.getVersicherungsbeginnVI()), 
                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), 
                        outputSteuerersparnis.getGesamtErsparnisSchnitt()
                     );
				}
				else
				{
					// Any other net-outlay mode leaves the calculation to the base class.
					base.berechneVersorgungsweg();
				}
			}
			else
			{
				// A contribution changed by the user is kept by delegating to the base
				// calculation.
				base.berechneVersorgungsweg();
			}
		}

        /// <summary>
        /// nettoAufwandChart KlassischeRente
        /// Beitragssumme durch setzen dieses Versorgungsweges berechnen.
        /// </summary>
        /// <param name="steuerersparnisAlterseinkuenftegesetzSchnitt"></param>
        /// <param name="gesamtErsparnisZuVersicherungsbeginn"></param>
        /// <param name="steuerersparnisAlterseinkuenftegesetz"></param>
        /// <param name="gesamtErsparnisSchnitt"></param>
        private void berechneVersorgungswegFuerNettoaufwand(
			decimal steuerersparnisAlterseinkuenftegesetzSchnitt, 
			decimal gesamtErsparnisZuVersicherungsbeginn, 
			IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
            decimal gesamtErsparnisSchnitt
            )
        {
			// Without a customer nothing is calculated, and the previously stored output stays
			// unchanged.
			if (this.getKunde() == null) 
			{
				return;
			}

            // The mapper needs the pension product parameters; if they are missing, the stored
            // output is likewise left as it was.
            if (this.getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null)
            {
                // The private calculation is called without cleanUp, so any cached state from
                // earlier runs remains in effect.
                decimal sparleistungBeginnJahr = this.getSparleistungBeginnJahrBerechnung(steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt );

                // Unlike the Riester path, this amount is bounded by years rather than full dates:
                // from the calculation year to that year plus the contribution duration minus one.
                Betrag myBetrag = new Betrag(
                    sparleistungBeginnJahr,
                    0,
                    AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                    AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(this.getBeitragsZahlungsdauerVI() - 1).getYear()
                 );

                // The mapper receives tax savings freshly computed from the customer, so the
                // method's own arguments only influence the amount calculated above.
                IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(this.getKunde());
                SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);

                // The time data again uses monthly payment, while the mapper receives the path's
                // own Zahlungsweise.
                IInputZeitdaten inputZeitdaten = new InputZeitdaten(this.getVersicherungsbeginnVI(), this.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
                ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);

				// The mapper output replaces this path's stored result, and later reads of the
				// path see it.
				this.setVersorgungswegeOutput(
                    this.getKlassischeRVMapper().berechneKlassRV(
                        VIPA.BREMEN_1,
                        myBetrag,
                        this.getZinsAnsparphase(),
                        this.getZinsLeistungsphase(),
                        this.getRentensteigerung(),
                        0,
                        this.getRentenbeginnJahr(),
                        this.isIstBruttoRenteEingegeben(),
                        this.getBruttorenteEingegeben(),
                        this.isIstKapitalwertRentenBeginnjahrEingegeben(),
                        this.getKapitalwertRentenBeginnjahrBekannt(),
                        this.getVerwaltungskostenSatz(),
                        this.getAbschlusskostenSatz(),
                        this.getAnzahlVerteiljahre(),
                        this.getZahlungsweise(),
                        this.getAusgabeaufschlagSatz(),
                        this.getProduktVariante(),
                        this.getBeitragsZahlungsdauerVI(),
                        this.getEinmalBeitrag(),
                        this.getBeitragsvariante(),
                        this.getAnteilFENTATIAFonds(),
                        this.isFENTATIAFondsVorhanden(),
                        false,
                        this.getVersicherungsbeginnVI(),
                        this.getCustomerParameterVI(),
                        this.isBeitragsZahlungsdauerKuerzenVI(),
                        ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                        zeitdatenService.getOutputZeitdaten(),
                        false,
                        new ListJN<BetragDatum>(),
                        ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), this.getVersicherungsbeginnVI()),
                        steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                        steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                        steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                        this.getFendeDor(),
                        this.getValberelCustomFondSelection()
                     ));
			}
        }

        /// <summary>
        /// Speziallauf zur Bestimmung des Realbeitrags aus dem Gesamtbetrag fuer KlassRV.
        /// </summary>
        /// <param name="sparleistungRealbeitragNull"></param>
        /// <returns></returns>
        private VersorgungswegeOutput berechneRealbeitragNullRekursiv(decimal sparleistungRealbeitragNull, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, decimal gesamtersparnis, 
            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt
            )
        {
            // Each step uses the trial amount as a yearly contribution over the contribution
            // years, starting from the calculation year.
            Betrag myBetrag = new Betrag(
                sparleistungRealbeitragNull,
                0,
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(this.getBeitragsZahlungsdauerVI() - 1).getYear()
             );

            IInputZeitdaten inputZeitdaten = new InputZeitdaten(this.getVersicherungsbeginnVI(), this.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);

			// This run passes true as the 24th argument, where the other mapper calls pass false.
			// It also uses the caller's savings values instead of recomputing them.
			VersorgungswegeOutput versorgungswegeoutput = 
				this.getKlassischeRVMapper().berechneKlassRV(
                    VIPA.BREMEN_1,
                    myBetrag, 
					this.getZinsAnsparphase(), 
					this.getZinsLeistungsphase(), 
					this.getRentensteigerung(), 
					0,
					this.getRentenbeginnJahr(),
					this.isIstBruttoRenteEingegeben(),
					this.getBruttorenteEingegeben(),
					this.isIstKapitalwertRentenBeginnjahrEingegeben(),
					this.getKapitalwertRentenBeginnjahrBekannt(),
					this.getVerwaltungskostenSatz(), 
					this.getAbschlusskostenSatz(), 
					this.getAnzahlVerteiljahre(),
			        this.getZahlungsweise(),
					this.getAusgabeaufschlagSatz(),
					this.getProduktVariante(),
					this.getBeitragsZahlungsdauerVI(), 
					this.getEinmalBeitrag(), 
					this.getBeitragsvariante(), 
					this.getAnteilFENTATIAFonds(), 
					this.isFENTATIAFondsVorhanden(),
					true,
					this.getVersicherungsbeginnVI(),
					this.getCustomerParameterVI(),
					this.isBeitragsZahlungsdauerKuerzenVI(),
					ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
					zeitdatenService.getOutputZeitdaten(), 
					false,
					new ListJN<BetragDatum>(),
					gesamtersparnis,
                    steuerersparnisAlterseinkuenftegesetz,
                    gesamtErsparnisSchnitt,
                    steuerersparnisAlterseinkuenftegesetzSchnitt,
                    this.getFendeDor(),
                    this.getValberelCustomFondSelection()
				 );

			decimal sparleistungFDesp = 0;
            // The total subsidy quota over the savings-phase sums determines the next trial
            // amount.
            decimal foerderquote = versorgungswegeoutput.getVersorgungGesamt().getAnsparphasesummen().getGesamtFoerderquote();

			// A quota of exactly 1 would make the divisor zero. In that case the next trial amount
			// stays 0.
			if (foerderquote != 1)
			{
				// The averaged tax saving is divided by the non-subsidised share. For example, a
				// saving of 300 with a quota of 0.25 gives 300 / 0.75 = 400.
				sparleistungFDesp = steuerersparnisAlterseinkuenftegesetzSchnitt / (1 - foerderquote);    
			}
			
			// A gap of more than 1 between the trial amount and the derived amount starts another
			// run with the derived amount. For example, 360 against 400 reruns with 400, and a
			// following derived value of 400.5 stops the recursion.
			decimal diff = sparleistungRealbeitragNull - sparleistungFDesp;
			if (Math.Abs(diff) > 1)
			{
				// The innermost converged run's output replaces this one, so callers always get
				// the output of the last trial amount.
				versorgungswegeoutput = this.berechneRealbeitragNullRekursiv(sparleistungFDesp, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnis, 
                    steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt 
					 );
			}

			return versorgungswegeoutput;
        }

        #endregion nettoAufwandChart KlassischeRente
    }
}
