/*
 * Supplies life-expectancy input without customer data. Birth date, sex and pension start age are
 * fixed by the constructor. The calculation date, mortality table and fixed-default flag are read
 * from application and user configuration on each call.
 */
using ZaldeNor.Lebenserwartung.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Interfaces;
using Common_Core.UserConfig;
using EvraRia.Util;


namespace Common_Core.Model.Adapter.Lebenserwartung.Input
{
	public class InputLebenserwartungRechentool : IInputLebenserwartung
	{

		/// <summary>
		/// Stored directly rather than read through a customer, so later changes elsewhere do not
		/// affect them.
		/// </summary>
		private readonly DateTimeJN geburtsdatum;
		private readonly Geschlecht geschlecht;
		private readonly int rentenbeginnAlter;

		public InputLebenserwartungRechentool(int rentenbeginnAlter, DateTimeJN geburtsdatum, Geschlecht geschlecht)
		{
			this.rentenbeginnAlter = rentenbeginnAlter;
			this.geburtsdatum = geburtsdatum;
			this.geschlecht = geschlecht;

		}


		public DateTimeJN getBerechnungsdatum()
		{
			return AppContextProvider.getApplicationContext().getBerechnungsdatum();
		}

		public DateTimeJN getGeburtsdatum()
		{
			return geburtsdatum;
		}

		public Geschlecht getGeschlecht()
		{
			return geschlecht;
		}

		/// <summary>
		/// Wird nicht benoetigt, wird immer eine aktuelle Zieltafel berechnet
		/// </summary>
		public int getLebenserwartung()
		{
			return -1;
		}

		public int getRentenbeginnAlter()
		{
			return rentenbeginnAlter;
		}

		public ISterbetafel getSterbetafel()
		{
			return UserConfigManager.getInstance().getSterbetafel();
		}

		public bool isLebenserwartungDefaultStarr()
		{
			return ConfigManager.getInstance().getApplicationSettings().isLebenserwartungDefaultStarr();
		}
	}
}
