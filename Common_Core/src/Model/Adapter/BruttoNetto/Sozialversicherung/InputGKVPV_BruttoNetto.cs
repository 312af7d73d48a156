/*
 * Supplies the statutory health- and nursing-care inputs for a gross-to-net run. getBerufsgruppe
 * turns any positive LAK, Rente or BVBP into RENTNER, and getVersicherungsstatus and
 * isIstBeitragsvorgabe switch on that result. These methods compare the SV gross stored in the
 * base class with the GKV contribution ceiling, so setSVBrutto must run first. The nursing-care
 * surcharge depends on age, children, birth year and tax class. Contribution rates and reference
 * values come from KernparameterSV and KernparameterSVUtil for the year, while most income getters
 * return fixed zeros.
 */
namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
	using VersicherungsstatusGKVPV = Common_Base_Calc.Types.Enums.VersicherungsstatusGKVPV;
	using Berufsgruppe = Common_Base_Calc.Types.Enums.Berufsgruppe;
	using Bundesland = Common_Base_Calc.Types.Enums.Bundesland;
	using Lohnsteuerklasse = Common_Base_Calc.Types.Enums.Lohnsteuerklasse;
	using Pflichtversorgung = Common_Base_Calc.Types.Enums.Pflichtversorgung;
	using KernparameterSV = ZaldeNor.Sozialversicherung.Input.Base.KernparameterSV;
	using KernparameterSVUtil = ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil;
	using IInputGKVPV = ZaldeNor.Sozialversicherung.Input.IInputGKVPV;

	public class InputGKVPV_BruttoNetto : InputSV_BruttoNetto, IInputGKVPV
	{
		private readonly Berufsgruppe? berufsgruppe;
		private readonly int geburtsJahr;
		private readonly bool hatKinder;
		private Pflichtversorgung pflichtversorgung;
		private Lohnsteuerklasse lohnsteuerklasse;

		/// <summary>
		/// Klasse, die gemeinsame Input-Werte für Gesetzliche Kranken- und Pflegeversicherung enthält.
		/// </summary>
		public InputGKVPV_BruttoNetto(int year1, Berufsgruppe berufsgruppe1, Bundesland? bundesland1, Pflichtversorgung pflichtversorgung1, bool hatKinder1, int geburtsJahr1, Lohnsteuerklasse lohnsteuerklasse1) : base(year1, berufsgruppe1, bundesland1)
		{
			this.berufsgruppe = berufsgruppe1;
			this.pflichtversorgung = pflichtversorgung1;
			this.hatKinder = hatKinder1;
			this.geburtsJahr = geburtsJahr1;
			this.lohnsteuerklasse = lohnsteuerklasse1;
		}

		public VersicherungsstatusGKVPV getVersicherungsstatus()
		{
			// Switches on the derived group, so a person with a positive LAK or Rente is handled
			// as RENTNER whatever group was passed in.
			switch (getBerufsgruppe())
			{
				case Berufsgruppe.AUSZUBILDENDE:
					// Trainees are compulsorily insured up to the GKV contribution ceiling and
					// voluntary above it.
					if (getSVBrutto() > getBBGGKV())
					{
						return VersicherungsstatusGKVPV.FREIWILLIG;
					}
					else
					{
						return VersicherungsstatusGKVPV.PFLICHTVERSICHERT;
					}

				case Berufsgruppe.UNSTEUERBARE_LEISTUNGEN:
				case Berufsgruppe.ARBEITSFOERDERUNGSKOSTENERSATZ:
					// The comparison is strictly greater, so a gross equal to the ceiling still
					// counts as compulsory insurance.
					if (getSVBrutto() > getBBGGKV())
					{
						return VersicherungsstatusGKVPV.FREIWILLIG;
					}
					else
					{
						// Every path at an SV gross of 0 or less returns FREIWILLIG, whatever
						// getSonstige and getVBEZ return.
						if (getSVBrutto() > new decimal(0))
						{
							return VersicherungsstatusGKVPV.PFLICHTVERSICHERT;
						}
						else
						{
							if (getSonstige() > new decimal(0) || getVBEZ() > new decimal(0))
							{
								return VersicherungsstatusGKVPV.FREIWILLIG;
							}
							return VersicherungsstatusGKVPV.FREIWILLIG;
						}
					}
				case Berufsgruppe.BUEHNEN_UND_ORCHESTERMITGLIEDER:
				case Berufsgruppe.MINIJOBBER:
					return VersicherungsstatusGKVPV.PFLICHTVERSICHERT;
				case Berufsgruppe.BEAMTE:
				case Berufsgruppe.BERGLEUTE:
					return VersicherungsstatusGKVPV.PFLICHTVERSICHERT;
				case Berufsgruppe.GEFAELLIGKEITSDIENSTE:
					return VersicherungsstatusGKVPV.PFLICHTVERSICHERT;
				// LAK takes precedence over Rente. A RENTNER with neither is PFLICHTVERSICHERT.
				case Berufsgruppe.RENTNER:
					if (getLAK() > new decimal(0))
					{
						return VersicherungsstatusGKVPV.KVdR_LAK;
					}
					else if (getRente() > new decimal(0))
					{
						return VersicherungsstatusGKVPV.KVdR;
					}
					else
					{
						return VersicherungsstatusGKVPV.PFLICHTVERSICHERT;
					}
			}
			// Groups not listed, such as ANGESTELLTER or ARBEITER, are PFLICHTVERSICHERT.
			return VersicherungsstatusGKVPV.PFLICHTVERSICHERT;
		}

		/// <summary>
		/// Tells whether a given contribution applies instead of the normal procedure; groups not
		/// listed return false.
		/// </summary>
		public bool isIstBeitragsvorgabe()
		{
			switch (getBerufsgruppe())
			{
				//bei den nachfolgenden Berufsgruppen wird grundsätzlich das normale Verfahren herangezogen
				case Berufsgruppe.BEAMTE:
				case Berufsgruppe.BERGLEUTE:
				case Berufsgruppe.UNSTEUERBARE_LEISTUNGEN:
				case Berufsgruppe.ARBEITSFOERDERUNGSKOSTENERSATZ:
				case Berufsgruppe.AUSZUBILDENDE:
					return false;
				case Berufsgruppe.GEFAELLIGKEITSDIENSTE:
					// getVersicherungsstatus always returns PFLICHTVERSICHERT for this group, so
					// the result is true.
					if (getVersicherungsstatus() == VersicherungsstatusGKVPV.PFLICHTVERSICHERT)
					{
						return true;
					}
					else
					{
						return false;
					}
				case Berufsgruppe.RENTNER:
					// Tests the stored group, not the derived one. A pensioner from one of these
					// groups therefore uses the normal procedure, while one from any other group,
					// such as ANGESTELLTER, gets true.
					if (berufsgruppe == Berufsgruppe.BUEHNEN_UND_ORCHESTERMITGLIEDER ||
							berufsgruppe == Berufsgruppe.UNSTEUERBARE_LEISTUNGEN ||
							berufsgruppe == Berufsgruppe.BERGLEUTE ||
							berufsgruppe == Berufsgruppe.BEAMTE ||
							berufsgruppe == Berufsgruppe.MINIJOBBER ||
							berufsgruppe == Berufsgruppe.AUSZUBILDENDE ||
							berufsgruppe == Berufsgruppe.ARBEITSFOERDERUNGSKOSTENERSATZ)
					{
						return false;
					}
					else
					{
						return true;
					}
				case Berufsgruppe.BUEHNEN_UND_ORCHESTERMITGLIEDER:
				case Berufsgruppe.MINIJOBBER:
					return true;
			}
			return false;
		}

		/// <summary>
		/// Virtual, and returns 0 unless a subclass overrides it.
		/// </summary>
		public virtual decimal getBeitragVorgegeben()
		{
			return new decimal(0);
		}

		/// <summary>
		/// LAK, Rente and BVBP are checked in that order, and any positive value yields RENTNER.
		/// Otherwise the constructor's group is returned.
		/// </summary>
		public Berufsgruppe? getBerufsgruppe()
		{
			if (getLAK() > new decimal(0))
			{
				return Berufsgruppe.RENTNER;
			}
			if (getRente() > new decimal(0))
			{
				return Berufsgruppe.RENTNER;
			}
			if (getBVBP() > new decimal(0))
			{
				return Berufsgruppe.RENTNER;
			}
			return berufsgruppe;
		}

		public bool isIstExistenzgruender()
		{
			return false;
		}

		public bool isIstAnspruchKrankengeld()
		{
			return true;
		}

		/// <summary>
		/// Besteht Anspruch auf tatsächliche Beitragsberechnung
		/// </summary>
		/// <returns> true, wenn die tatsächliche Beitragsberechnung (KVdR-Direktversicherungsvertrag) gewählt wurde </returns>
		public bool isIstBerechnungTatsaechlicherBeitrag()
		{
			return false;
		}

		public decimal getArbeitseinkommen()
		{
			return new decimal(0);
		}

		public decimal getRenteAusland()
		{
			return new decimal(0);
		}

		/// <summary>
		/// Adds the two parts; each is fixed at 0 here, so the result is 0.
		/// </summary>
		public decimal getVBEZ()
		{
			return getVBEZ_OhneBAV() + getVBEZ_NurBAV();
		}

		public decimal getVBEZ_OhneBAV()
		{
			return new decimal(0);
		}

		public decimal getVBEZ_NurBAV()
		{
			return new decimal(0);
		}

		public decimal getSonstige()
		{
			return new decimal(0);
		}

		/// <summary>
		/// Example: year 2024 and born 2001 gives age 23, so a childless person born after 1939
		/// outside KLASSE_2 gets the surcharge. Born 2002 gives age 22 and no surcharge.
		/// </summary>
		public bool isPflegezuschlag()
		{
			return getAlter() >= 23 && !hatKinder && geburtsJahr > 1939 && lohnsteuerklasse != Lohnsteuerklasse.KLASSE_2;
		}

		/// <summary>
		/// Returns the additional contribution rate for this input's year from KernparameterSV.
		/// </summary>
		public decimal getZusatzBeitrag()
		{
			return KernparameterSV.getKernparameter(getYear()).getZusatzBeitragGKV();
		}

		public decimal getBezugsgroesseGKVPV()
		{
			// Builds a new KernparameterSVUtil on each call from the year and the three growth
			// rates in the user configuration, the same inputs the base class uses.
			KernparameterSVUtil utilGetBezugsgroesseKVPV = new KernparameterSVUtil(getYear(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
			return utilGetBezugsgroesseKVPV.getBezugsgroesseKVPV(getBundesland());
		}

		public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente)
		{
			return false;
		}

		/// <summary>
		/// Uses the year difference only; month and day are not considered.
		/// </summary>
		private int getAlter()
		{
			return getYear() - geburtsJahr;
		}

	}

}
