/*
 * Holds the defaults a VALBEREL employee group offers for new employees: insurance start, premium
 * waiver, tariff variant, retirement age and guarantee period. The insurance start is computed
 * once in the constructor from the calculation date in the application context and two application
 * settings. Both must therefore be available before an instance is built, and each
 * MitarbeitergruppeVALBEREL creates one in its own constructor. The properties forward to the
 * getter and setter methods, so both paths use the same fields.
 */
using Tool_Core.VALNENO.Model.Szenariodaten;
using EvnoTo.Common;
using Common_Base.Config;
using Common_Base.Application;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base.Config.Interfaces;
/**
 *Model class Mitarbeitervorgaben for VALNENO
 */
namespace EvnoTo.VALNENO.Model.Szenariodaten
{
	/// <summary>
	/// Default values for new employees in a VALBEREL group.
	/// </summary>
	public class MitarbeitervorgabenVALBEREL : Mitarbeitervorgaben
	{
		private DateTimeJN versicherungsbeginn;
		private bool beitragsbefreiungBU;
		/// <summary>
		/// ZWKG is the variant the generator assigns for the label GENERATION business and uses as
		/// its fallback.
		/// </summary>
		private ProduktVariante tarifVariante = ProduktVariante.ZWKG;  //GENERATION business
		private int rentenbeginnalter = 67;
		/// <summary>
		/// The guarantee-period default of 5 matches the default in MitarbeiterVALBEREL.
		/// </summary>
		private int rentengarantiezeit = 5;
		
		public MitarbeitervorgabenVALBEREL(): base()
		{
			// Computed at construction, not on each read. A later change of calculation date or
			// settings leaves this value as it was until setVersicherungsbeginn replaces it.
			versicherungsbeginn = DateUtil.getVersicherungsbeginn(
				AppContextProvider.getApplicationContext().getBerechnungsdatum(),
				ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
				ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
		}

		
		public void setTarifVariante(ProduktVariante value)
		{
			tarifVariante = value;
		}

		public ProduktVariante getTarifVariante()
		{
			return tarifVariante;
		}
		
		public void setVersicherungsbeginn(DateTimeJN value)
		{
			versicherungsbeginn = value;
		}
		
		public DateTimeJN getVersicherungsbeginn()
		{
			return versicherungsbeginn;
		}

		public void setRentenbeginnalter(int value)
		{
			rentenbeginnalter = value;
		}

		public int getRentenbeginnalter()
		{
			return rentenbeginnalter;
		}

		public void setRentengarantiezeit(int value)
		{
			rentengarantiezeit = value;
		}

		public int getRentengarantiezeit()
		{
			return rentengarantiezeit;
		}
		
		public void setBeitragsbefreiungBu(bool value)
		{
			beitragsbefreiungBU = value;
		}

		public bool getBeitragsbefreiungBu()
		{
			return beitragsbefreiungBU;
		}
		
		/*************************************************/
		/* Getter und setter */
		/************************************************/

		public ProduktVariante TarifVariante
		{
			get
			{
				return getTarifVariante();
			}
			set
			{
				setTarifVariante(value);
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

		public int Rentenbeginnalter
		{
			get
			{
				return getRentenbeginnalter();
			}
			set
			{
				setRentenbeginnalter(value);
			}
		}

		public int Rentengarantiezeit
		{
			get
			{
				return getRentengarantiezeit();
			}
			set
			{
				setRentengarantiezeit(value);
			}
		}
		
		public bool BeitragsbefreiungBu
		{
			get
			{
				return getBeitragsbefreiungBu();
			}
			set
			{
				setBeitragsbefreiungBu(value);
			}
		}
	}
}
