/*
 * Builds the INVEST report. It names the INVEST template file and, during text-variable
 * replacement, hands the scenario's investment questions and data to ReportINVEST.
 */
namespace DrateMex.Print
{
	using EvnoTo.INVEST.Model.Szenariodaten;
	using EvnoTo.INVEST.Model.Types.Enums;
	using Common_Base.Config;
	using Common_Base_Calc.Types.Enums;
	using Common_Core.Util;
	using Common_Print;
	using Common_Print.TextGenerators;
	using BaseUIPrint.Util;

	public class TXTextGenReportInvest : TXTextGenReportBasis
	{
		#region Constructor

		public TXTextGenReportInvest()
			: base()
		{
		}

		#endregion

		protected override void ErsetzeTextvariablen()
		{
			// The cast happens before base processing, so a non-INVEST scenario fails here first.
			var investsz = (INVESTSzenario) getKunde().getSzenario();
			base.ErsetzeTextvariablen();
			var report = new ReportINVEST(this);

			// The GNRXRP block's condition is whether the product selection is GNP.
			hideTxCTextConditional("<varGNRXRPStart>", "<varGNRXRPEnde>", investsz.getInvestmentData().getProduktauswahl() == Produktauswahl.GNP);
			report.printData(null, true, investsz.getInvestmentFragen(), investsz.getInvestmentData(), false, false);
			report.printAntwortTexte(investsz.getInvestmentFragen());
		}

		public override string getFilePathVorlage()
		{
			return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonINVEST.doc";
		}
	}
}
