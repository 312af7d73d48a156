/*
 * Turns one person's customer data for one year into the input for a statutory health and care
 * insurance calculation. The person is chosen by the VIPA value. The constructor computes three
 * monthly pension-income sums once and stores them; most other getters read the customer data
 * again on every call. getBerufsgruppe treats the person as Rentner once certain pension
 * conditions hold. getVersicherungsstatus branches on that group to choose compulsory, family or
 * voluntary insurance, and isEinnahmenUnterhalbBezugsgroesse supplies its income test.
 * isIstBeitragsvorgabe in turn depends on getVersicherungsstatus, so both follow the derived
 * group, not the stored one.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Base.Application;
using Common_Base.Enums;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Module;
using Common_Core.UserConfig;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
	public class InputGKVPV : InputSV, IInputGKVPV
	{
		/// <summary>
		/// Amount handed in by the caller and added unscaled to the monthly income in the limit
		/// test. It is separate from the value returned by getRente().
		/// </summary>
		private readonly decimal rente;
		private readonly decimal summeSonstige;
		protected readonly decimal summeVBEZ_OhneBAV;
		protected readonly decimal summeVBEZ_NurBAV;
		/// <summary>
		/// Partner's gross pay; only read in the employee branch when the person's own SV gross is
		/// zero.
		/// </summary>
		private readonly decimal brutto_Partner;
		
		/// <summary>
		/// The base constructor runs first, so getKunde, getVipa and getYear already work when the
		/// sums are computed. The sums are fixed at construction: later changes to the customer's
		/// pension data do not reach getVBEZ or getSonstige.
		/// </summary>
		public InputGKVPV(Kunde kunde1, VIPA vipa1, int year1, decimal rente1, decimal bavBeitragUKDZ_AG, decimal brutto_Partner1)
			:base(kunde1, vipa1, year1, bavBeitragUKDZ_AG)
		{
			rente = rente1;
			summeVBEZ_OhneBAV = getSummeVBEZ_OhneBAV();
			summeVBEZ_NurBAV = getSummeVBEZ_NurBAV();
			summeSonstige = getSummeSonstige();
			brutto_Partner = brutto_Partner1;
		}
		
		/// <summary>
		/// Every branch returns a status, and the fallback is always FreiwilligVersichert. The
		/// switch uses the derived group, so for example a Beamter whose pension start year has
		/// been reached is handled in the Rentner case.
		/// </summary>
		public VersicherungsstatusGKVPV getVersicherungsstatus()
		{
			switch (getBerufsgruppe())
			{
				case Berufsgruppe.Arbeiter:
				{
					// SV gross above the contribution ceiling means voluntary insurance.
					if(getSVBrutto() > getBBGGKV())
						return VersicherungsstatusGKVPV.FreiwilligVersichert;
					return VersicherungsstatusGKVPV.PflichtversichertArbeitnehmer;
				}
					
				case Berufsgruppe.AngestellterFestgelegt:
				case Berufsgruppe.AngestellterNichtFestgelegt:
				 {	
					if(getSVBrutto() > getBBGGKV())
						return VersicherungsstatusGKVPV.FreiwilligVersichert;
					if (getSVBrutto() > 0)
					{
						// A low-earning married employee is family insured only when both partners
						// have the same health insurance status, either both GKVPrivat or both
						// GKV; && binds tighter than ||. Any other mix gives voluntary insurance.
						if (isEinnahmenUnterhalbBezugsgroesse(rente) && getKunde().isVerheiratet())
						{
							if (getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
						     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
						         || getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV
						     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV)
								return VersicherungsstatusGKVPV.FamVersichert;
							return VersicherungsstatusGKVPV.FreiwilligVersichert;
						}
						return VersicherungsstatusGKVPV.PflichtversichertArbeitnehmer;
					}
					//get SVBrutto == 0
					//sonstige bezüge >0
					if (getSonstige() > 0 || getVBEZ() > 0 || rente > 0)
						return VersicherungsstatusGKVPV.FreiwilligVersichert; 
		
					//brutto Partner > 0
					if (getKunde().isVerheiratet() && brutto_Partner > 0)
					{
						// Only reached with zero SV gross, no other income, no VBEZ and a zero
						// rente field. A married person whose partner earns can then be family
						// insured under the same equal-status rule.
						if ((getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
						     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
						         || getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV
						     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV))
							return VersicherungsstatusGKVPV.FamVersichert;
					}
					// Covers unmarried people, partners with no gross pay and mixed insurance
					// statuses.
					return VersicherungsstatusGKVPV.FreiwilligVersichert;
				 }

				case Berufsgruppe.Beamter:
				case Berufsgruppe.BeamterAnwärter:
					return VersicherungsstatusGKVPV.FreiwilligVersichert; 	//Beamter oder Beamten Anwärter
				
				case Berufsgruppe.Richter:
				case Berufsgruppe.Soldat:
					return VersicherungsstatusGKVPV.FreiwilligVersichert;				//Richter oder Soldat
				
				case Berufsgruppe.Arbeitslosengeldempfanger:
				{	
					// With SV gross: income at or under the limit gives compulsory insurance if
					// unmarried, and family or voluntary insurance if married. Income above the
					// limit gives voluntary insurance.
					if(getSVBrutto() > 0)
					{
						if(isEinnahmenUnterhalbBezugsgroesse(rente))
						{
							if(getKunde().isVerheiratet())
							{
								if(
									(getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
							     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
							         || getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV
							     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV
						)
							        )
							         
									return VersicherungsstatusGKVPV.FamVersichert;
								return VersicherungsstatusGKVPV.FreiwilligVersichert;
							}
							return VersicherungsstatusGKVPV.PflichtversichertArbeitnehmer;
						}
						return VersicherungsstatusGKVPV.FreiwilligVersichert; //freiwillig
					}
					
					// With no SV gross, family insurance needs low income, marriage and equal
					// partner statuses; everything else is voluntary.
					if(isEinnahmenUnterhalbBezugsgroesse(rente) && getKunde().isVerheiratet()) //sozialverbrutto == 0
						{
							if(
								(getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
							     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
							         || getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV
							     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV
						)
							        )
									return VersicherungsstatusGKVPV.FamVersichert;
						}
					return VersicherungsstatusGKVPV.FreiwilligVersichert; // Alles andere
				}
				
				case Berufsgruppe.Rentner: 
				{
					//Altersvollrenten
					if (getLAK() > 0 || isAnspruecheGesetzlicheAltersrente())
					{
						// Needs the pilot-insurance condition in the pension year, plus
						// Pflichtversorgung Beamter. If the Pflichtversorgung check fails, control
						// falls through to the next block instead of returning.
						if (isErfuellungVorversicherungszeit())
						{
							if(getKunde().getPerson(getVipa()).getPflichtversorgung() == Pflichtversorgung.Beamter)
								return VersicherungsstatusGKVPV.PFusAG_ProzentDerHälfte; 	//Beamter, Soldat, Richter, Beamten Anwärter
						}
					}
					
					//Frühverrentung mit Abschlag
					if (getRente() > 0 || isAnspruecheGesetzlicheAltersrente())
					{
						// A pension amount or a claim with the pilot-insurance period met gives
						// the Rentner status. Otherwise the family and voluntary tests below
						// decide.
						if (isErfuellungVorversicherungszeit())
							return VersicherungsstatusGKVPV.PflichtversichertRentnerNurBegünstigung;
					}
					
					if(isEinnahmenUnterhalbBezugsgroesse(rente) && getKunde().isVerheiratet())
					{
						if(
							(getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
							     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKVPrivat
							         || getKunde().getPerson(CommonUtils.invert(getVipa())).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV
							     	 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV
						))
							return VersicherungsstatusGKVPV.FamVersichert; 											
					}
 
					return VersicherungsstatusGKVPV.FreiwilligVersichert; //Default

				}

				default:
					return VersicherungsstatusGKVPV.FreiwilligVersichert;
			}
		}
	
		/// <summary>
		/// Adds the year's total income from all sources, divided by 12 and rounded, to rente1. The
		/// result is compared, inclusive, with one seventh of the Bezugsgroesse. If SV gross is at
		/// or below the minijob limit, that limit replaces the seventh. Example: Bezugsgroesse
		/// 3,500 gives a limit of 500; with SV gross 400 and a minijob limit of 520, the limit
		/// becomes 520.
		/// </summary>
		public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente1)
		{
			IPerson person = getKunde().getPerson(getVipa());
			// The death year is passed on so that the income module can limit the incomes it sums.
			int sterbedatum = getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear();     
			decimal alleEinnahmenI = MathUtilsJN.roundDefault(ModulEinkommen.getSummeAlleEinnahmenJahrI(person, getYear(), getKunde().getVersorgungssituation().getVersorgungswegListe(), getVipa(), sterbedatum) / 12);
			alleEinnahmenI += rente1;
			decimal grenze = getBezugsgroesseGKVPV() / 7;
			if(getSVBrutto() <= KernparameterSV.getKernparameter(getYear()).getMinijobgrenze())
				grenze = KernparameterSV.getKernparameter(getYear()).getMinijobgrenze();
			if (alleEinnahmenI <= grenze)
				return true;
			return false;
		}
			
		public bool isIstBeitragsvorgabe()
		{
			// The switch uses the derived group, so a null group or an unlisted group reaches the
			// final false.
			switch(getBerufsgruppe())
			{
				case Berufsgruppe.Richter:
				case Berufsgruppe.Soldat:
				case Berufsgruppe.AngestellterFestgelegt:
				case Berufsgruppe.AngestellterNichtFestgelegt:
				case Berufsgruppe.Arbeiter:
					return false;
				case Berufsgruppe.Arbeitslosengeldempfanger: 
					// Calls getVersicherungsstatus, so the contribution is preset only when that
					// method returns voluntary insurance.
					if(getVersicherungsstatus() == VersicherungsstatusGKVPV.FreiwilligVersichert) 	
						return true;
					else return false;
						
				case Berufsgruppe.Rentner:
					// Checks the person's stored group, not the derived one: a Rentner who was
					// stored with one of these working groups has no preset contribution.
					if(getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.BeamterAnwärter
					   || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.Beamter
					   || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.AngestellterNichtFestgelegt
					   || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.AngestellterFestgelegt
					   || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.Arbeiter
					   || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.Richter
					   || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.Soldat
					  ) 
						return false;
					return true;
				
				//Beitragsvorgabe
				case Berufsgruppe.Beamter:
				case Berufsgruppe.BeamterAnwärter:
					return true;
			}
			return false;
		}
		
		/// <summary>
		/// Returns 0 here; subclasses can override it to supply an amount.
		/// </summary>
		public virtual decimal getBeitragVorgegeben()
		{
				return 0;
		}
		
		/// <summary>
		/// The checks run in order, and the first one that matches returns Rentner: the pension
		/// start year has been reached, or getLAK, getRente or getBVBP is positive. Only if none
		/// match is the stored group returned.
		/// </summary>
		public Berufsgruppe? getBerufsgruppe()
		{
			if (getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
				return Berufsgruppe.Rentner;			
			if(getLAK() > 0)
				return Berufsgruppe.Rentner;
			if(getRente() > 0)
				return Berufsgruppe.Rentner;
			if(getBVBP() > 0)
				return Berufsgruppe.Rentner;
			return getKunde().getPerson(getVipa()).getBerufsgruppe();
		}

		public bool isIstExistenzgruender() 
		{
			return false;
		}
		
		/// <summary>
		/// From the pension start year on there is never a sick-pay claim. Before that, Richter,
		/// employees and Arbeiter always have one, and every other group uses the flag in the
		/// person's social insurance data.
		/// </summary>
		public bool isIstAnspruchKrankengeld()
		{
			if (getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
				     return false;
			if(   getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.Richter
				 || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.AngestellterNichtFestgelegt
				 || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.Arbeiter
				 || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.AngestellterFestgelegt
				 )
				return true;
			return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().isAnpruchKrankentagegeld();
		}
		
		public bool isIstBerechnungTatsaechlicherBeitrag() 
		{
			return false;
		}
		
		public decimal getArbeitseinkommen()
		{
			int rentenbeginn = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear();
			// The income series runs from the calculation date's year to the pension start year. A
			// year outside that range depends on what getBetragJahrI returns there.
			Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.Jahresbrutto,getKunde().getPerson(getVipa()),AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),rentenbeginn);
			// Rounds the yearly amount, divides by 12 and rounds again; for example, 60,000 a year
			// gives 5,000.
			return MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(einkommen.getBetragJahrI(getYear())) / 12);
		}
		
		public decimal getRenteAusland()
		{
			return 0;
		}

		#region Versorgungssituation
		
		/// <summary>
		/// Built from the two overridable part getters, so an override of either part changes this
		/// total too.
		/// </summary>
		public virtual decimal getVBEZ()
		{
			return (getVBEZ_OhneBAV() + getVBEZ_NurBAV());
		}
		
		public virtual decimal getVBEZ_OhneBAV()
		{
			return summeVBEZ_OhneBAV;
		}
		
		public virtual decimal getVBEZ_NurBAV()
		{
			return summeVBEZ_NurBAV;
		}
		
		public decimal getSonstige()
		{
			return summeSonstige;
		}
		
		public bool isPflegezuschlag()
		{
			// Age comes from years only, so a birthday later in the year is ignored: a difference
			// of 24 qualifies and 23 does not. The person must also have no children and be born
			// after the cutoff year.
			if(getAlter() > 23 && !getKunde().isHatKinder() && getKunde().getPerson(getVipa()).getGeburtsdatum().getYear() > 1939)
				return true;
			return false;
		}
		
		#endregion
		
		public decimal getZusatzBeitrag()
		{
				return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getZusatzBeitragGKV(); 
		}
		
		public decimal getBezugsgroesseGKVPV()
		{
			// The increase rates come from the user's presets for new customers, not from this
			// customer. The helper is rebuilt on every call, and the
			// isEinnahmenUnterhalbBezugsgroesse test calls this each time.
			KernparameterSVUtil util = new KernparameterSVUtil(getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
			return util.getBezugsgroesseKVPV(getBundesland());
		}
		
		private bool isAnspruecheGesetzlicheAltersrente()
		{
			// A claim counts only from the pension start year on, and only when the person's flag
			// is also set.
			return getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear() 
				&& getKunde().getPerson(getVipa()).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
		}
		
		private bool isErfuellungVorversicherungszeit()
		{
			// Same year gate as the claim check above, combined with the person's pilot-insurance
			// flag.
			return getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear() 
				&& getKunde().getPerson(getVipa()).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
		}
		
		private int getAlter()
		{
			return getYear() - getKunde().getPerson(getVipa()).getGeburtsdatum().getYear();
		}
		
		/// <summary>
		/// Sums Direktversicherung and PKV incomes. Each item's yearly amount is rounded, divided
		/// by 12 and rounded again before summing, so the total can differ from the total rounded
		/// once.
		/// </summary>
		protected decimal getSummeVBEZ_OhneBAV()
		{
			IListJN<VersorgungswegType> typen = new ListJN<VersorgungswegType>();
			typen.add(VersorgungswegType.Direktversicherung);
			typen.add(VersorgungswegType.PKV);
			decimal summe = 0;
			foreach(VersorgungswegBestand vsw in getKunde().getVersorgungssituation().getVersorgungsweg(typen,getVipa()))
			{
				IListJN<Einkommen> einkommen = vsw.getListVersorgungswegAlsEinkommen();
				if (vsw.getVersorgungswegType() == VersorgungswegType.GRV_BSV_Deutsche_oder_fiktive_Rente)
					einkommen = vsw.getListVersorgungswegAlsEinkommenDirektversicherung40bFiktiveRente();
				foreach (Einkommen item in einkommen)
				{
					summe += MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(item.getBetragJahrI(getYear())) / 12);
				}
			}
			return summe;
		}
		
		/// <summary>
		/// Sums the company pension types and GRV_BSV. For GRV_BSV, the Direktversicherung40b
		/// fictive-pension income list replaces the general list.
		/// </summary>
		protected decimal getSummeVBEZ_NurBAV()
		{
			IListJN<VersorgungswegType> typen = new ListJN<VersorgungswegType>();
			typen.add(VersorgungswegType.Direktzusage_Pensionsrückstellungen);
			typen.add(VersorgungswegType.Unterstützungskasse);
			typen.add(VersorgungswegType.Pensionskasse);
			typen.add(VersorgungswegType.Pensionsfonds);
			typen.add(VersorgungswegType.BVV);
			typen.add(VersorgungswegType.ZusatzversorgungAllgemein);
			typen.add(VersorgungswegType.ZusatzversorgungOederUndTNB);
			typen.add(VersorgungswegType.GRV_BSV_Deutsche_oder_fiktive_Rente);
			decimal summe = 0;
			foreach(VersorgungswegBestand vsw in getKunde().getVersorgungssituation().getVersorgungsweg(typen,getVipa()))
			{
				IListJN<Einkommen> einkommen = vsw.getListVersorgungswegAlsEinkommen();
				if (vsw.getVersorgungswegType() == VersorgungswegType.GRV_BSV_Deutsche_oder_fiktive_Rente)
					einkommen = vsw.getListVersorgungswegAlsEinkommenDirektversicherung40bFiktiveRente();
				foreach (Einkommen item in einkommen)
				{
					summe += MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(item.getBetragJahrI(getYear())) / 12);
				}
			}
			return summe;
		}
		
		/// <summary>
		/// Covers the third-tier types plus AusEigenvorsorge and AzubiMin. Each item is rounded per
		/// month in the same way as the VBEZ sums.
		/// </summary>
		private decimal getSummeSonstige()
		{
			IListJN<VersorgungswegType> typen = EnumHelper.getValuesSchicht3();
			typen.add(VersorgungswegType.AusEigenvorsorge);
			typen.add(VersorgungswegType.AzubiMin);
			decimal summe = 0;
			foreach(VersorgungswegBestand vsw in getKunde().getVersorgungssituation().getVersorgungsweg(typen,getVipa()))
			{
				foreach (Einkommen item in vsw.getListVersorgungswegAlsEinkommen())
					summe += MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(item.getBetragJahrI(getYear())) / 12);
			}
			return summe;
		}
	}
}
