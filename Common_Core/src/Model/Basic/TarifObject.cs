/*
 * Holds tariff settings for one contract: insurance start date, premium growth and an optional
 * product variant. The constructor seeds the variant and the start date from the application
 * configuration, but only when an application context exists; otherwise both stay null and must be
 * set by the caller. The get/set methods and the properties at the end share the same fields.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Util;

namespace Common_Core.Model.Basic
{
	public class TarifObject : ITarifObject
	{
		private DateTimeJN versicherungsbeginn;
		private decimal beitragsDynamik;
		private ProduktVariante? produktVariante;

		public TarifObject()
		{
			// Without a context, versicherungsbeginn and produktVariante stay null and
			// beitragsDynamik stays 0.
			if (AppContextProvider.getApplicationContext() != null)
			{
				produktVariante = ConfigManager.getInstance().getApplicationSettings().getDefaultProduktVariante_Enum();
				// The start date is derived in DateUtil from the context's calculation date, the
				// isUseVersicherungsbeginn flag and the configured ThresholdDaysNextMonth value.
				versicherungsbeginn = DateUtil.getVersicherungsbeginn(
							AppContextProvider.getApplicationContext().getBerechnungsdatum(),
							ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
							ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
			}
		}
		public void setVersicherungsbeginn(DateTimeJN versicherungsbeginn)
		{
			this.versicherungsbeginn = versicherungsbeginn;
		}

		public DateTimeJN getVersicherungsbeginn()
		{
			return versicherungsbeginn;
		}
		public void setBeitragsDynamik(decimal beitragsDynamik)
		{
			this.beitragsDynamik = beitragsDynamik;
		}

		public decimal getBeitragsDynamik()
		{
			return beitragsDynamik;
		}
		public void setProduktVariante(ProduktVariante? produktVariante)
		{
			this.produktVariante = produktVariante;
		}

		public ProduktVariante? getProduktVariante()
		{
			return produktVariante;
		}

		/// <summary>
		/// Same fields as the get/set methods above, so either route changes the same value.
		/// </summary>
		public DateTimeJN Versicherungsbeginn { get => versicherungsbeginn; set => versicherungsbeginn = value; }
		public decimal BeitragsDynamik { get => beitragsDynamik; set => beitragsDynamik = value; }
		public ProduktVariante? ProduktVariante { get => produktVariante; set => produktVariante = value;
		}
	}
}
