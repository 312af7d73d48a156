/*
 * Base class for scenario insurance components. It holds insurance start, the implementation and
 * lifelong flags, the applicant, and the offer/proposal parameters used while printing. Insurance
 * start defaults to a date derived from the application's calculation date and settings, and any
 * later value outside three months either side of that calculation date is replaced by the
 * default. PrintOffer sets the parameters, forces a rebuild through the overridable cleanUp, then
 * clears them, so subclasses see them only during that call.
 */
using Common_Base.Application;
using EvraRia.Util;
using Common_Core.Basisklassen;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using EvnoTo.BIO.Calc_Mapper;
using EvnoTo.Model.Einstellungen;
using BriroBex.Common;

namespace EvnoTo.BIO.Model.Szenariodaten.VALBEREL
{
	public class VALBEREL : AbstractBaseObject
	{
		/// <summary>
		/// Stays a plain new DateTimeJN when no application context exists at construction time.
		/// </summary>
		private readonly DateTimeJN defaultVersicherungsbeginn = new DateTimeJN();
		private bool defaultGeandert;
		private bool lebenslang;
		private OfferParameter offerParameter;
		private ProposalParameter proposalParameter;
		private bool umsetzen;

		/// <summary>
		/// Defaults to person P1 with a private pension type; setKunde passes the customer on to
		/// it.
		/// </summary>
		private Antragsteller antragsteller = new Antragsteller(VIPA.P1, Rententyp.PRIVATRENTE);

		private DateTimeJN versicherungsbeginn = new DateTimeJN();

		public VALBEREL()
		{
			if (AppContextProvider.getApplicationContext() != null)
			{
				// Insurance start and its default begin as the same instance, taken from the
				// calculation date and the two configuration settings.
				defaultVersicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
				versicherungsbeginn = defaultVersicherungsbeginn;
			}			
		}

		public override void setKunde(Kunde k)
		{
			base.setKunde(k);
			// An applicant supplied later through setAntragsteller gets the customer only on the
			// next setKunde.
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

		public DateTimeJN getDefaultVersicherungsbeginn()
		{
			return defaultVersicherungsbeginn;
		}

		public void setLebenslang(bool value)
		{
			lebenslang = value;
		}

		public bool isLebenslang()
		{
			return lebenslang;
		}

		public void setUmsetzen(bool value)
		{
			umsetzen = value;
		}

		public bool isUmsetzen()
		{
			return umsetzen;
		}

		public void setDefaultGeandert(bool value)
		{
			defaultGeandert = value;
		}

		public bool isDefaultGeandert()
		{
			return defaultGeandert;
		}

		public void setVersicherungsbeginn(DateTimeJN value)
		{
			// Invalid dates are silently replaced by the default instead of being rejected.
			versicherungsbeginn = validateVersicherungsbeginn(value);
		}

		public DateTimeJN getVersicherungsbeginn()
		{
			return versicherungsbeginn;
		}

		public void setOfferParameter(OfferParameter value)
		{
			offerParameter = value;
		}

		public OfferParameter getOfferParameter()
		{
			return offerParameter;
		}

		public void setProposalParameter(ProposalParameter value)
		{
			proposalParameter = value;
		}

		public ProposalParameter getProposalParameter()
		{
			return proposalParameter;
		}

		/// <summary>
		/// Picks the current income by occupation group and raises it to a tax allowance when
		/// lower. An adult earning less than the basic allowance gets the basic allowance, and
		/// someone under 18 earning less than the child allowance gets that allowance. Without a
		/// customer it returns 0.
		/// </summary>
		public decimal getSummeGesamtBruttoeinkommenAktuellesJahr()
		{
			if (getKunde() == null)
			{
				return new decimal(0);
			}
			decimal summeEinnahmen;
			switch (getKunde().getInteressent().getBerufsgruppe())
			{
				case Berufsgruppe.SELBSTAENDIG:
					summeEinnahmen = getKunde().getInteressent().getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getBetragswert();
					break;
				case Berufsgruppe.MINIJOB:
					summeEinnahmen = getKunde().getInteressent().getEinnahmen().getMiniJobGehalt().getBetragswert();
					break;
				default:
					summeEinnahmen = getKunde().getInteressent().getEinnahmen().getBruttogehalt().getBetragswert();
					break;
			}
			// Needs an application context; the allowances come from the calculation date's year.
			var kernparameter = KernparameterST.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
			decimal grundfreibetrag = kernparameter.getGrundfreibetrag();
			decimal kinderfreibetrag = kernparameter.getKinderfreibetrag();
			if (summeEinnahmen < grundfreibetrag && getKunde().getInteressent().getAlter() >= 18)
			{
				return grundfreibetrag;
			}
			if (summeEinnahmen < kinderfreibetrag && getKunde().getInteressent().getAlter() < 18)
			{
				return kinderfreibetrag;
			}
			return summeEinnahmen;
		}

		internal DateTimeJN validateVersicherungsbeginn(DateTimeJN versicherungsbeginn1)
		{
			if (isVersicherungsbeginnValid(versicherungsbeginn1))
			{
				return versicherungsbeginn1;
			}
			return defaultVersicherungsbeginn;
		}

		public bool isVersicherungsbeginnValid(DateTimeJN versicherungsbeginn1)
		{
			// Valid when the date lies within three months either side of the calculation date,
			// both ends inclusive: below 1 means not later, above -1 means not earlier.
			return ((versicherungsbeginn1.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(3)) < 1) && (versicherungsbeginn1.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(-3)) > -1));
		}

		/// <summary>
		/// Checks the minimum first, so when min exceeds max the minimum wins. For example, (5,
		/// 500, 10000) gives 500 and (12000, 500, 10000) gives 10000.
		/// </summary>
		public decimal setMinMAX(decimal aktuellerWert, decimal minWert, decimal maxWert)
		{
			if (aktuellerWert < minWert)
			{
				aktuellerWert = minWert;
			}
			else if (aktuellerWert > maxWert)
			{
				aktuellerWert = maxWert;
			}
			return aktuellerWert;
		}

		public void PrintOffer(OfferParameter offerParameter1, ProposalParameter proposalParameter1)
		{
			setOfferParameter(offerParameter1);
			setProposalParameter(proposalParameter1);
			// Forces cleanUp to recompute even if nothing else changed, so the print parameters
			// are used.
			setDirty(true);
			cleanUp();
			// Clearing afterwards keeps later normal rebuilds free of print parameters.
			setOfferParameter(null);
			setProposalParameter(null);
		}

		/// <summary>
		/// Does nothing here; subclasses such as GFV override it to rebuild their quote.
		/// </summary>
		protected override void cleanUp()
		{
		}

		/// <summary>
		/// Maps "A" to 1, "B" to 2 and "A+" to 3; any other string, including null, gives 0.
		/// </summary>
		public int getOccupationGroup(string group)
		{
			switch (group)
			{
				case "A":
					return 1;
				case "B":
					return 2;
				case "A+":
					return 3;
			}
			return 0;
		}

		public bool Lebenslang
		{
			get
			{
				return isLebenslang();
			}
			set
			{
				setLebenslang(value);
			}
		}

		public bool Umsetzen
		{
			get
			{
				return isUmsetzen();
			}
			set
			{
				setUmsetzen(value);
			}
		}

		public bool DefaultGeandert
		{
			get
			{
				return isDefaultGeandert();
			}
			set
			{
				setDefaultGeandert(value);
			}
		}

		public DateTimeJN Versicherungsbeginn
		{
		    get
		    {
		        return getVersicherungsbeginn();
		    }
		    set
		    {
		        setVersicherungsbeginn(value);
		    }
		}

		public Antragsteller Antragsteller
		{
			get
			{
				return getAntragsteller();
			}
			set
			{
				setAntragsteller(value);
			}
		}
	}
}
