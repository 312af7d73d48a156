/*
 * Holds the per-person settings of a company-pension scenario and drives its calculation.
 * initSzenario creates the main applicant's PersonBAVGR, and initKundePA keeps a partner
 * PersonBAVGR only while the customer is married; getPersonBAVGR picks between them by VIPA.
 * berechneBAV turns a stored proposal into an InputBAV_BAVGR and runs a BAVService on it. For the
 * second path of the VERZICHT_AUF_BKZ variant, it builds on the first path's result that the
 * caller passes in. calcBAVWeg2, calcBAVWeg12 and calcAGZuschuss12 combine two such results by
 * difference or sum, and BAVVorschlag stores one proposal's inputs.
 */
namespace Tool_Core.BAVGR2.Model.SzenarioDaten
{
	using System;

	using Common_Base.Application;

	using Common_Core.Model.Adapter.BAV;
	using Common_Core.Model.Adapter.BAV.Input;
	using Common_Core.Model.Adapter.BAV.Output;
	using Common_Core.Model.Kundendaten;
	using Common_Core.Model.SzenarioDaten;

	using Common_Base_Calc.Types;
	using Common_Base_Calc.Types.Enums;

	using EvraRia.Util;

	using Tool_Core.BAVGR2.Adapter.BAV;

	public class BAVGRSzenario2 : Szenario
	{

		/// <summary>
		/// Settings for the main applicant; replaced by a fresh object on each initSzenario.
		/// </summary>
		private PersonBAVGR personBAVGRVI;
		/// <summary>
		/// Settings for the spouse; null while the customer is not married.
		/// </summary>
		private PersonBAVGR personBAVGRPA;
		private Boolean ehepartnerberatung;
		private Boolean beitraegeParagraph100Zusammenfassen;

		public BAVGRSzenario2() :
			base()
		{
		}

		/// <summary>
		/// Runs after the base setup. It drops the partner settings for an unmarried customer.
		/// </summary>
		protected override void initKundePA()
		{
			base.initKundePA();
			if (!this.getKunde().isVerheiratet())
			{
				this.personBAVGRPA = null;
				return;
			}

			// An existing partner object is kept, so its proposals and variant survive a repeated
			// call; only a missing one is created with three proposals and the simplified
			// conversion default.
			if (this.personBAVGRPA == null)
			{
				this.personBAVGRPA = new PersonBAVGR();
				this.personBAVGRPA.setAnzahlVorschlaege(3);
				this.personBAVGRPA.setDefaults(BAVGR2Variante.WANDLUNG_V1_VEREINFACHT);
				this.personBAVGRPA.setKunde(this.getKunde());
			}
		}

		/// <summary>
		/// Unlike the partner, the applicant's settings are always recreated here, discarding any
		/// earlier PersonBAVGR.
		/// </summary>
		protected override void initSzenario()
		{
			base.initSzenario();
			this.personBAVGRVI = new PersonBAVGR();
			this.personBAVGRVI.setAnzahlVorschlaege(3);
			this.personBAVGRVI.setDefaults(BAVGR2Variante.WANDLUNG_V1_VEREINFACHT);
			this.personBAVGRVI.setKunde(this.getKunde());
		}

		#region Setter

		public void setPersonBAVGRVI(PersonBAVGR value)
		{
			this.personBAVGRVI = value;
		}

		public PersonBAVGR getPersonBAVGRVI()
		{
			return this.personBAVGRVI;
		}

		public void setPersonBAVGRPA(PersonBAVGR value)
		{
			this.personBAVGRPA = value;
		}

		public PersonBAVGR getPersonBAVGRPA()
		{
			return this.personBAVGRPA;
		}

		public Boolean isEhepartnerberatung()
		{
			return this.ehepartnerberatung;
		}

		public void setEhepartnerberatung(Boolean value)
		{
			this.ehepartnerberatung = value;
		}

		/// <summary>
		/// Every VIPA other than PR_VN_ANTRAGSTELLER maps to the partner, so the result can be null
		/// for an unmarried customer.
		/// </summary>
		public PersonBAVGR getPersonBAVGR(VIPA vipa)
		{
			if (vipa == VIPA.PR_VN_ANTRAGSTELLER)
			{
				return this.getPersonBAVGRVI();
			}

			return this.getPersonBAVGRPA();
		}

		public Boolean isBeitraegeParagraph100Zusammenfassen()
		{
			return this.beitraegeParagraph100Zusammenfassen;
		}

		public void setBeitraegeParagraph100Zusammenfassen(Boolean value)
		{
			this.beitraegeParagraph100Zusammenfassen = value;
		}

		#endregion

		public Decimal getSteuerBruttoGrenzeParagraph100()
		{
			return 2200.0M;
		}

		/// <summary>
		/// The limit is inclusive: a tax brutto of exactly 2200 counts as below it, while 2200.01
		/// does not.
		/// </summary>
		public Boolean isSteuerBruttoUnterhalbGrenzeParagraph100(Decimal steuerBruttoNachUmwandlung)
		{
			return steuerBruttoNachUmwandlung <= this.getSteuerBruttoGrenzeParagraph100();
		}

		/// <summary>
		/// Sets the class for the chosen person and mirrors it onto the other spouse, pairing III
		/// with V and IV with IV. Any other class leaves the other spouse unchanged.
		/// </summary>
		public void setLohnsteuerklasse(VIPA vipa, Lohnsteuerklasse lohnsteuerklasse)
		{
			if (vipa == VIPA.PR_VN_ANTRAGSTELLER)
			{
				this.getKunde().getInteressent().setLohnsteuerklasse(lohnsteuerklasse);
				// The applicant's class is only mirrored when the customer is married and both
				// spouses are liable to wage tax. For example, setting III here gives the spouse
				// V.
				if (this.getKunde().isVerheiratet() && this.getKunde().getInteressent().isLohnsteuerpflichtig() && this.getKunde().getEhegatte().isLohnsteuerpflichtig())
				{
					if (this.getKunde().getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.III)
					{
						this.getKunde().getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.V);
					}

					// The checks run in sequence but all test the applicant's class, which none of
					// them changes, so at most one branch applies.
					if (this.getKunde().getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.V)
					{
						this.getKunde().getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.III);
					}

					if (this.getKunde().getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.IV)
					{
						this.getKunde().getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.IV);
					}
				}
			}
			else
			{
				this.getKunde().getEhegatte().setLohnsteuerklasse(lohnsteuerklasse);
				this.getKunde().getEhegatte().setLohnsteuerklasse(lohnsteuerklasse);
				// On this side only the applicant's wage-tax liability is checked before the
				// applicant's class is adjusted. For example, a spouse set to V makes the
				// applicant III.
				if (this.getKunde().getInteressent().isLohnsteuerpflichtig())
				{
					if (this.getKunde().getEhegatte().getLohnsteuerklasse() == Lohnsteuerklasse.III)
					{
						this.getKunde().getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.V);
					}

					if (this.getKunde().getEhegatte().getLohnsteuerklasse() == Lohnsteuerklasse.V)
					{
						this.getKunde().getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.III);
					}

					if (this.getKunde().getEhegatte().getLohnsteuerklasse() == Lohnsteuerklasse.IV)
					{
						this.getKunde().getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.IV);
					}
				}
			}
		}

		/// <summary>
		/// Proposal 0 means a net contribution target with zero product and net amounts on path 1's
		/// pension type. Any other number loads that proposal from the person's settings.
		/// </summary>
		public IOutputBAV berechneBAV(Kunde kunde, VIPA vipa, int vorschlag, IOutputBAV outputBav = null, Boolean berechneMaxSteuerfoerderbar = false)
		{
			Beitragsvorgabe?	beitragsvorgabe = null;
			Rententyp rententyp = this.getPersonBAVGR(vipa).getAusgewaehlterWeg1();
			Decimal produktbeitrag = 0.0M;
			Decimal nettobeitrag = 0.0M;
			Decimal zusatzDVAN = 0.0M;
			Decimal zusatzDVAG = 0.0M;
			Decimal zusatzUKAN = 0.0M;
			Decimal zusatzUKAG = 0.0M;

			if (vorschlag == 0)
			{
				beitragsvorgabe = Beitragsvorgabe.NETTO;
			}
			else
			{
				BAVVorschlag bavVorschlag = this.getPersonBAVGR(vipa).getBAVVorschlag(vorschlag);
				beitragsvorgabe = bavVorschlag.getBeitragsvorgabe();
				produktbeitrag = bavVorschlag.getProduktbeitrag();
				nettobeitrag = bavVorschlag.getNettobeitrag();
				// For path 2 under VERZICHT_AUF_BKZ, the second path is calculated on top of the
				// first, whose after-conversion employee and employer contributions arrive in
				// outputBav. They count as direct-insurance/pension-fund extras when path 1 is one
				// of the listed pension types, otherwise as support-fund extras. outputBav
				// must not be null here, because it is dereferenced before the null check further
				// down.
				if (vorschlag == 2 && this.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VERZICHT_AUF_BKZ)
				{
					rententyp = this.getPersonBAVGR(vipa).getAusgewaehlterWeg2();
					if (this.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.DVPK_ALTERSRENTE ||
						this.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.DIREKTVERSICHERUNG_NACH_72 ||
						this.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.PENSIONSKASSE_NACH_72 ||
						this.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.PENSIONSFONDS_NACH_72 ||
						this.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.DVPK_SOFORTRENTE)
					{
						zusatzDVAG = outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAG();
						zusatzDVAN = outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAN();
					}
					else
					{
						zusatzUKAG = outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAG();
						zusatzUKAN = outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAN();
					}
				}
			}

			Decimal svBruttoInitial = 0.0M;
			Decimal steuerBruttoBeitragsbemessungUmwandlung = 0.0M;
			// For path 2 under VERZICHT_AUF_BKZ, the calculation starts from the initial SV brutto
			// and the tax brutto that path 1 left after conversion. In every other case both stay
			// zero.
			if (this.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VERZICHT_AUF_BKZ && outputBav != null && vorschlag == 2)
			{
				svBruttoInitial = outputBav.getOutputBAV_NachUmwandlung().getSVBruttoInitial();
				steuerBruttoBeitragsbemessungUmwandlung = outputBav.getOutputBAV_NachUmwandlung().getSteuerBrutto();
			}

			InputBAV_BAVGR inputBAVGR = this.getInputBAV(kunde, vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum(), beitragsvorgabe, rententyp, produktbeitrag, nettobeitrag, vorschlag, zusatzDVAN, zusatzDVAG, zusatzUKAN, zusatzUKAG, steuerBruttoBeitragsbemessungUmwandlung, svBruttoInitial);
			// The service computes its result from the input; the result is then read through
			// getOutputBAV.
			BAVService bavService = new BAVService(inputBAVGR, berechneMaxSteuerfoerderbar);
			// For path 2, the employer saving is measured across both paths: the employer total
			// before path 1's conversion minus the employer total after this one. For example,
			// 5000 minus 4900 gives 100.
			if (this.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VERZICHT_AUF_BKZ && outputBav != null && vorschlag == 2)
			{
				bavService.getOutputBAV().setAGErsparnis(outputBav.getOutputBAV_VorUmwandlung().getGesamtAG() - bavService.getOutputBAV().getOutputBAV_NachUmwandlung().getGesamtAG());
			}

			return bavService.getOutputBAV();
		}

		/// <summary>
		/// Overridable factory for the calculation input. It takes the calculation date from the
		/// application context and passes all other arguments through unchanged.
		/// </summary>
		protected virtual InputBAV_BAVGR getInputBAV(Kunde kunde, VIPA vipa, DateTimeJN dateTimeJN, Beitragsvorgabe? beitragsvorgabe, Rententyp rententyp, Decimal produktbeitrag, Decimal nettobeitrag, int vorschlag, Decimal zusatzDVAN, Decimal zusatzDVAG, Decimal zusatzUKAN, Decimal zusatzUKAG, Decimal steuerbrutto, Decimal svBrutto)
		{
			return new InputBAV_BAVGR(kunde, vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum(), beitragsvorgabe, rententyp, produktbeitrag, nettobeitrag, vorschlag, zusatzDVAN, zusatzDVAG, zusatzUKAN, zusatzUKAG, steuerbrutto, svBrutto);
		}

		/// <summary>
		/// Property form of the same field that getPersonBAVGRVI and setPersonBAVGRVI use.
		/// </summary>
		public PersonBAVGR PersonBAVGRVI
		{
			get
			{
				return this.personBAVGRVI;
			}
			set
			{
				this.personBAVGRVI = value;
			}
		}

		/// <summary>
		/// Property form of the partner field. Assigning through it bypasses the marriage check in
		/// initKundePA.
		/// </summary>
		public PersonBAVGR PersonBAVGRPA
		{
			get
			{
				return this.personBAVGRPA;
			}
			set
			{
				this.personBAVGRPA = value;
			}
		}

		public Boolean Ehepartnerberatung
		{
			get
			{
				return this.ehepartnerberatung;
			}
			set
			{
				this.ehepartnerberatung = value;
			}
		}

		public Boolean BeitraegeParagraph100Zusammenfassen
		{
			get
			{
				return this.beitraegeParagraph100Zusammenfassen;
			}
			set
			{
				this.beitraegeParagraph100Zusammenfassen = value;
			}
		}

        /// <summary>
        /// Derives path 2's figures as the difference between the combined result (V3) and path 1's
        /// result (V1). For example, net costs of 150 and 100 give 50 for path 2.
        /// </summary>
        public IOutputBAV calcBAVWeg2(IOutputBAV outputBavV1, IOutputBAV outputBavV3)
        {
            IOutputBAV outputBav = new OutputBAV();
            outputBav.setNettoaufwand(outputBavV3.getNettoaufwand() - outputBavV1.getNettoaufwand());
            outputBav.setVLUmwandlungBeitragAN(outputBavV3.getVLUmwandlungBeitragAN() - outputBavV1.getVLUmwandlungBeitragAN());
            outputBav.setSteuerErsparnis(outputBavV3.getSteuerErsparnis() - outputBavV1.getSteuerErsparnis());
            outputBav.setSVErsparnis(outputBavV3.getSVErsparnis() - outputBavV1.getSVErsparnis());
            outputBav.getOutputBAV_NachUmwandlung().setBAVBeitragAN(outputBavV3.getOutputBAV_NachUmwandlung().getBAVBeitragAN() - outputBavV1.getOutputBAV_NachUmwandlung().getBAVBeitragAN());
            outputBav.getOutputBAV_NachUmwandlung().setBAVBeitragAG(outputBavV3.getOutputBAV_NachUmwandlung().getBAVBeitragAG() - outputBavV1.getOutputBAV_NachUmwandlung().getBAVBeitragAG());
            outputBav.setProduktbeitrag(outputBavV3.getProduktbeitrag() - outputBavV1.getProduktbeitrag());
            outputBav.setProduktbeitragParagraph100(outputBavV3.getProduktbeitragParagraph100() - outputBavV1.getProduktbeitragParagraph100());
            outputBav.setProduktbeitragOhneParagraph100(outputBavV3.getProduktbeitragOhneParagraph100() - outputBavV1.getProduktbeitragOhneParagraph100());
            // The efficiency ratio is only set when the rounded net cost lies outside -1 to 1,
            // which keeps the division away from zero. For example, product 120 over net 50 gives
            // 2.4; otherwise the OutputBAV default stays.
            if (MathUtilsJN.round(outputBav.getNettoaufwand(), 4) < -1 || MathUtilsJN.round(outputBav.getNettoaufwand(), 4) > 1)
            {
                outputBav.setWirkungsgradBAV(MathUtilsJN.round(outputBav.getProduktbeitrag() / outputBav.getNettoaufwand(), 4));
            }

            // The employer-side figures are taken from V3 as they are, not as a difference.
            outputBav.setAGBeitragVLUmwandlung(outputBavV3.getAGBeitragVLUmwandlung());
            outputBav.setAGBeitragProzentEuro(outputBavV3.getAGBeitragProzentEuro());
            outputBav.setAGBeitragSVErsparnis(outputBavV3.getAGBeitragSVErsparnis());
            outputBav.setAGBeitragProzentEuro(outputBavV3.getAGBeitragProzentEuro());

            // Only this method derives the conversion brutto. calcBAVWeg12 leaves it at the
            // OutputBAV default.
            outputBav.setBruttoumwandlung(outputBavV3.getBruttoumwandlung() - outputBavV1.getBruttoumwandlung());
            return outputBav;
        }

        /// <summary>
        /// Adds path 1's and V3's figures field by field, using the same efficiency guard as
        /// calcBAVWeg2.
        /// </summary>
        public IOutputBAV calcBAVWeg12(IOutputBAV outputBavV1, IOutputBAV outputBavV3)
        {
            IOutputBAV outputBAV = new OutputBAV();
            outputBAV.setNettoaufwand(outputBavV3.getNettoaufwand() + outputBavV1.getNettoaufwand());
            outputBAV.setVLUmwandlungBeitragAN(outputBavV3.getVLUmwandlungBeitragAN() + outputBavV1.getVLUmwandlungBeitragAN());
            outputBAV.setSteuerErsparnis(outputBavV3.getSteuerErsparnis() + outputBavV1.getSteuerErsparnis());
            outputBAV.setSVErsparnis(outputBavV3.getSVErsparnis() + outputBavV1.getSVErsparnis());
            outputBAV.getOutputBAV_NachUmwandlung().setBAVBeitragAN(outputBavV3.getOutputBAV_NachUmwandlung().getBAVBeitragAN() + outputBavV1.getOutputBAV_NachUmwandlung().getBAVBeitragAN());
            outputBAV.getOutputBAV_NachUmwandlung().setBAVBeitragAG(outputBavV3.getOutputBAV_NachUmwandlung().getBAVBeitragAG() + outputBavV1.getOutputBAV_NachUmwandlung().getBAVBeitragAG());
            outputBAV.setProduktbeitrag(outputBavV3.getProduktbeitrag() + outputBavV1.getProduktbeitrag());
            outputBAV.setProduktbeitragParagraph100(outputBavV3.getProduktbeitragParagraph100() + outputBavV1.getProduktbeitragParagraph100());
            outputBAV.setProduktbeitragOhneParagraph100(outputBavV3.getProduktbeitragOhneParagraph100() + outputBavV1.getProduktbeitragOhneParagraph100());
            if (MathUtilsJN.round(outputBAV.getNettoaufwand(), 4) < -1 || MathUtilsJN.round(outputBAV.getNettoaufwand(), 4) > 1)
            {
                outputBAV.setWirkungsgradBAV(MathUtilsJN.round(outputBAV.getProduktbeitrag()/outputBAV.getNettoaufwand(), 4));
            }

            outputBAV.setAGBeitragVLUmwandlung(outputBavV3.getAGBeitragVLUmwandlung());
            outputBAV.setAGBeitragProzentEuro(outputBavV3.getAGBeitragProzentEuro());
            outputBAV.setAGBeitragSVErsparnis(outputBavV3.getAGBeitragSVErsparnis());
            outputBAV.setAGBeitragProzentEuro(outputBavV3.getAGBeitragProzentEuro());
                   
            return outputBAV;
        }

        /// <summary>
        /// Sums only the employer contributions of both results. All other fields of the new
        /// OutputBAV keep their defaults.
        /// </summary>
        public IOutputBAV calcAGZuschuss12(IOutputBAV outputBav1, IOutputBAV outputBav2)
        {
            IOutputBAV outputBAV = new OutputBAV();
            outputBAV.setAGBeitragVLUmwandlung(outputBav1.getAGBeitragVLUmwandlung() + outputBav2.getAGBeitragVLUmwandlung());
            outputBAV.setAGBeitragProzentEuro(outputBav1.getAGBeitragProzentEuro() + outputBav2.getAGBeitragProzentEuro());
            outputBAV.setAGBeitragSVErsparnis(outputBav1.getAGBeitragSVErsparnis() + outputBav2.getAGBeitragSVErsparnis());
            outputBAV.getOutputBAV_NachUmwandlung().setBAVBeitragAG(outputBav1.getOutputBAV_NachUmwandlung().getBAVBeitragAG() + outputBav2.getOutputBAV_NachUmwandlung().getBAVBeitragAG());
            return outputBAV;
        }
    }

    /// <summary>
    /// Stores one proposal's target type and amounts, which berechneBAV reads. The target type
    /// starts as NETTO.
    /// </summary>
    public class BAVVorschlag
    {
        private Beitragsvorgabe? beitragsvorgabe;

        private Decimal nettoumwandlung;
        private Decimal bruttoumwandlung;

        private Decimal produktbeitrag;

        public BAVVorschlag()
        {
            this.beitragsvorgabe = Common_Base_Calc.Types.Enums.Beitragsvorgabe.NETTO;
        }

        #region Setter

        public void setBeitragsvorgabe(Beitragsvorgabe? value)
        {
            this.beitragsvorgabe = value;
        }

        public Beitragsvorgabe? getBeitragsvorgabe()
        {
            return this.beitragsvorgabe;
        }

        public void setNettoumwandlung(Decimal value)
        {
            this.nettoumwandlung = value;
        }

        /// <summary>
        /// Returns the net conversion amount, which berechneBAV uses as the net contribution.
        /// </summary>
        public Decimal getNettobeitrag()
        {
            return this.nettoumwandlung;
        }

        public Decimal getBruttoumwandlung()
        {
            return this.bruttoumwandlung;
        }

        public void setBruttoumwandlung(Decimal value)
        {
            this.bruttoumwandlung = value;
        }

        public Decimal getProduktbeitrag()
        {
            return this.produktbeitrag;
        }

        public void setProduktbeitrag(Decimal value)
        {
            this.produktbeitrag = value;
        }

        public Beitragsvorgabe? Beitragsvorgabe
        {
            get
            {
                return this.beitragsvorgabe;
            }
            set
            {
                this.beitragsvorgabe = value;
            }
        }

        public Decimal Nettoumwandlung
        {
            get
            {
                return this.nettoumwandlung;
            }
            set
            {
                this.nettoumwandlung = value;
            }
        }

        public Decimal Produktbeitrag
        {
            get
            {
                return this.produktbeitrag;
            }
            set
            {
                this.produktbeitrag = value;
            }
        }

        public Decimal Bruttoumwandlung
        {
            get
            {
                return this.bruttoumwandlung;
            }
            set
            {
                this.bruttoumwandlung = value;
            }
        }

        #endregion

    }

}
