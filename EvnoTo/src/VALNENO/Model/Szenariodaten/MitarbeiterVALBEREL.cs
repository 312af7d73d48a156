/*
 * Holds one employee's VALBEREL settings on top of the inherited employee data: guarantee period,
 * premium waiver on disability, and a block of disability-cover parameters, each starting from a
 * field default. Most members are getter/setter pairs plus matching properties over the same
 * fields. getValideRentengarantiezeit and getValideBeitragsdynamik check the stored value against
 * VALBEREL limits and write a corrected value back into the record. getValidVersicherungsbeginn
 * only returns a replacement start and changes nothing. setHatBU couples the disability flag to
 * the premium waiver.
 */
using System;
using EvnoTo.VALNENO.Service.Input;
using EvnoTo.Service.Input;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Interfaces;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Interfaces;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Benefits;

namespace EvnoTo.VALNENO.Model.Szenariodaten
{
	/// <summary>
	/// Employee record for VALBEREL quotes. It carries the guarantee period, the premium waiver and the
	/// disability cover settings, each with its default.
	/// </summary>
	public class MitarbeiterVALBEREL : Mitarbeiter, IInputBAVKMCLE, IMitarbeiter, IParametersBU
	{
		/// <summary>
		/// Default of 5 years, the same value the generator and setzteRentengarantiezeit fall back
		/// to.
		/// </summary>
		private int rentengarantiezeit = 5;
		private bool beitragsBefreiungBU;
		
		//BU-Parameters
		private bool hatBU;
		/// <summary>
		/// The disability values below keep these defaults unless something sets them;
		/// createKundeVALBEREL hands the whole record to ParametersBU_Mapper.
		/// </summary>
		private string berufKey = "Abbrucharbeiter/in";
		private Contact_Enums.EducationLevels educationLevel = Contact_Enums.EducationLevels.Basic;
		private Contact_Enums.DeskworkAllocation deskworkAllocation = Contact_Enums.DeskworkAllocation.VeryLowPhysically ;
		/// <summary>
		/// Both this and claimEndAge start at 67, but they are separate fields and nothing in this
		/// class keeps them equal.
		/// </summary>
		private int maxRetirenmentAge = 67;
		private bool smoker = true;
		private Berufsgruppe berufsgruppe = Berufsgruppe.Gruppe5;
		private bool verheiratet;
		private DeferredPeriod deferredPeriod;
		private PostClaimEscalation postClaimEscalation = PostClaimEscalation.NoIndexation;
		private PreClaimIndexation preClaimIndexation;
		private WOPIndexation wopIndexation;
		private double amountBU = 100;
		private int claimEndAge = 67; // default

		
		
		public MitarbeiterVALBEREL()
		{

		}
		
		public int Rentengarantiezeit
		{
			get
			{
				return rentengarantiezeit;
			}
			set
			{
				rentengarantiezeit = value;
			}
		}
		
		/// <summary>
		/// Goes through the method pair, so the property and the methods share one field.
		/// </summary>
		public bool BeitragsBefreiungBU
		{
			get
			{
				return isBeitragsBefreiungBU();
			}
			set
			{
				setBeitragsBefreiungBU(value);
			}
		}

		/// <summary>
		/// Writes the field directly. Unlike setHatBU, setting true here does not switch on the
		/// premium waiver.
		/// </summary>
		public bool HatBU
		{
			get
			{
				return hatBU;
			}
			set
			{
				hatBU = value;
			}
		}
		
		public string BerufKey
		{
			get
			{
				return berufKey;
			}
			set
			{
				berufKey = value;
			}
		}
		
		public Contact_Enums.EducationLevels EducationLevel
		{
			get
			{
				return educationLevel;
			}
			set
			{
				educationLevel = value;
			}
		}
		
		public Contact_Enums.DeskworkAllocation DeskworkAllocation
		{
			get
			{
				return deskworkAllocation;
			}
			set
			{
				deskworkAllocation = value;
			}
		}
		
		public int MaxRetirenmentAge
		{
			get
			{
				return maxRetirenmentAge;
			}
			set
			{
				maxRetirenmentAge = value;
			}
		}
		
		public bool Smoker
		{
			get
			{
				return smoker;
			}
			set
			{
				smoker = value;
			}
		}
		
		public Berufsgruppe Berufsgruppe
		{
			get
			{
				return berufsgruppe;
			}
			set
			{
				berufsgruppe = value;
			}
		}
		
		public bool Verheiratet
		{
			get
			{
				return verheiratet;
			}
			set
			{
				verheiratet = value;
			}
		}
		
		public DeferredPeriod DeferredPeriod
		{
			get
			{
				return deferredPeriod;
			}
			set
			{
				deferredPeriod = value;
			}
		}
		
		public PostClaimEscalation PostClaimEscalation
		{
			get
			{
				return postClaimEscalation;
			}
			set
			{
				postClaimEscalation = value;
			}
		}
		
		public PreClaimIndexation PreClaimIndexation
		{
			get
			{
				return preClaimIndexation;
			}
			set
			{
				preClaimIndexation = value;
			}
		}
		
		public WOPIndexation WopIndexation
		{
			get
			{
				return wopIndexation;
			}
			set
			{
				wopIndexation = value;
			}
		}
		
		public double AmountBU
		{
			get
			{
				return amountBU;
			}
			set
			{
				amountBU = value;
			}
		}
		
		public int ClaimEndAge
		{
			get
			{
				return claimEndAge;
			}
			set
			{
				claimEndAge = value;
			}
		}
		
		/*****************************************/
		/* Getter und setter */
		/*****************************************/
		
		public void setBeitragsBefreiungBU(bool value)
		{
			beitragsBefreiungBU = value;
		}
		
		public bool isBeitragsBefreiungBU()
		{
			return beitragsBefreiungBU;
		}		
		
		
		public void setRentengarantiezeit(int value)
		{
			rentengarantiezeit = value;
		}
		
		public int getRentengarantiezeit()
		{
			return rentengarantiezeit;
		}
		
		/// <summary>
		/// A negative value counts as not set and yields the default 5. Zero and above are stored
		/// as given, with no upper limit and without using the retirement age.
		/// </summary>
		public void setzteRentengarantiezeit(int zeit, int rentenbeginnalter)
		{
			if (zeit < 0)
			{
				//Wenn nichts gesetzt wurde, standard setzen
				rentengarantiezeit = 5;
			}
			else
			{
				rentengarantiezeit = zeit;
			}
		}
		
		/// <summary>
		/// The limit is the smaller of 85 minus the retirement age and 23. At 67 the limit is 18,
		/// so a stored 20 becomes 18; at 60 it is 23. A value above the limit is overwritten in the
		/// field, so later getters return the capped value. Lower values are left as they are.
		/// </summary>
		public int getValideRentengarantiezeit(int rentenbeginnalter)
		{
			int rentengarantiezeitMAX = Math.Min(85 - rentenbeginnalter, 23);
			if (rentengarantiezeit > rentengarantiezeitMAX)
			{
				rentengarantiezeit = rentengarantiezeitMAX;
			}
			return rentengarantiezeit;
		}
		
		/// <summary>
		/// Returns the given start if it lies inside the window of isVersicherungsbeginnValid.
		/// Otherwise it computes a default start from the calculation date and two application
		/// settings, the same call the group defaults use in their constructor.
		/// </summary>
		public DateTimeJN getValidVersicherungsbeginn(DateTimeJN versicherungsbeginn1)
		{
			if (isVersicherungsbeginnValid(versicherungsbeginn1))
			{
				return versicherungsbeginn1;
			}
			else 
			{
				return Common_Base_Calc.Util.DateUtil.getVersicherungsbeginn(
						AppContextProvider.getApplicationContext().getBerechnungsdatum(),
						ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
						ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
			}
		}
		
		/// <summary>
		/// Both ends are inclusive: the start may be no later than twelve months after and no
		/// earlier than three months before the calculation date, the same window the generator
		/// checks.
		/// </summary>
		public bool isVersicherungsbeginnValid(DateTimeJN versicherungsbeginn1)
		{
			return ( (versicherungsbeginn1.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(12)) < 1) 
			         && (versicherungsbeginn1.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(-3)) > -1));
		}
		
		/// <summary>
		/// 0.0175 is the rate the generator stores for a BBG entry. Outside bAV that value is reset
		/// to 0 in the record as well as returned; any other rate comes back unchanged.
		/// </summary>
		public decimal getValideBeitragsdynamik(Rententyp rententyp)
		{
			//BD mit BBG-Wert nur bei BAV
			if (getBeitragsDynamik() == (decimal)0.0175 && rententyp != Rententyp.bAV)
			{
				setBeitragsDynamik(0);
				return 0;
			}
			return getBeitragsDynamik();
		}
		
		/// <summary>
		/// Setting true also turns on the premium waiver. Setting false leaves the waiver as it
		/// was, so a waiver switched on by an earlier setHatBU(true) stays on.
		/// </summary>
		public void setHatBU(bool value)
		{
			hatBU = value;
			if (hatBU)
			{
				beitragsBefreiungBU = true;
			}
		}
		
		public bool getHatBU()
		{
			return hatBU;
		}
		
		public string getBerufKey()
		{
			return berufKey;
		}
		
		public void setBerufKey(string key)
		{
			berufKey = key;
		}
		
		public Contact_Enums.EducationLevels getEducationLevel()
		{
			return educationLevel;
		}
		
		public void setEducationLevel(Contact_Enums.EducationLevels educationLevel) 
		{
			this.educationLevel = educationLevel;
		}
		
		public Contact_Enums.DeskworkAllocation getDeskWorkAllocation()
		{
			return deskworkAllocation;
		}
		
		public void setDeskWorkAllocation(Contact_Enums.DeskworkAllocation deskWorkAllocation) 
		{
			this.deskworkAllocation = deskWorkAllocation;
		}
		
		public int getMaxRetirenmentAge()
		{
			return maxRetirenmentAge;
		}
		
		public void setMaxRetirenmentAge(int retirenmentAge) 
		{
			this.maxRetirenmentAge = retirenmentAge;
		}
		
		public bool isSmoker()
		{
			return smoker;
		}
		
		public void setIsSmoker(bool smoker) 
		{
			this.smoker = smoker;
		}

		public Berufsgruppe getBerufsgruppe()
		{
			return berufsgruppe;
		}
		
		public void setBerufsgruppe(Berufsgruppe berufsgruppe) 
		{
			this.berufsgruppe = berufsgruppe;
		}
		
		public bool isVerheiratet()
		{
			return verheiratet;
		}
		
		public void setVerheiratet(bool isVerheiratet)
		{
			verheiratet = isVerheiratet;
		}
		
		public DeferredPeriod getDeferredPeriod()
		{
			return deferredPeriod;
		}
		
		public void setDeferredPeriod(DeferredPeriod deferredPeriod) 
		{
			this.deferredPeriod = deferredPeriod;
		}
		
		public PostClaimEscalation getPostClaimEscalation()
		{
			return postClaimEscalation;
		}
		
		public void setPostClaimEscalation(PostClaimEscalation postClaimEscalation) 
		{
			this.postClaimEscalation = postClaimEscalation;
		}
		
		public PreClaimIndexation getPreClaimIndexation()
		{
			return preClaimIndexation;
		}
		
		public void setPreClaimIndexation(PreClaimIndexation preClaimIndexation) 
		{
			this.preClaimIndexation = preClaimIndexation;
		}
		
		public WOPIndexation getWOPIndexation()
		{
			return wopIndexation;
		}
		
		public void setWOPIndexation(WOPIndexation wopIndexation) 
		{
			this.wopIndexation = wopIndexation;
		}
		
		public double getAmountBU()
		{
			return amountBU;
		}

		public void setAmountBU(double value)
		{
			amountBU = value;
		}
		
		public void setClaimEndAge(int alter)
		{
			claimEndAge = alter;
		}
		
		public int getClaimEndAge()
		{
			return claimEndAge;
		}
		
	}
}
