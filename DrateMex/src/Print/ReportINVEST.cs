namespace DrateMex.Print
{
	using System;
	using System.Collections.Generic;
	using System.Text;
	using Common_Base.Application;
	using Common_Core.Model.SzenarioDaten;
	using Common_Print.TextGenerators;
	using DrateMex.INVEST;
	using EvnoTo.INVEST.Model.Szenariodaten;
	using EvraRia.Util;

	/// <summary>
	/// Fills the investment part of a report (answers, investor type, chosen funds) for the
	/// INVEST, AVC and EBT reports. With a product (GNR or XRP path) or for EBT the placeholders
	/// carry the product's code at their end, e.g. "&lt;varFondsauswahlGNR&gt;".
	/// </summary>
	public class ReportINVEST
	{
		private readonly TXTextGenReportBasis generator;

		public ReportINVEST(TXTextGenReportBasis generator)
		{
			this.generator = generator;
		}

		/// <summary>The answers to the questions on the investor's attitude as text.</summary>
		public void printAntwortTexte(InvestmentFragen fragen)
		{
			Dictionary<Type, Dictionary<Enum, string>> texte = AntwortTexte.getInstance().getAntwortTexte();
			generator.setTxCTextIfExists("<varAntwortFrage15>", texte[typeof(InvestmentFragen.AntwortenFrage15)][fragen.getFrage15()]);
			generator.setTxCTextIfExists("<varAntwortFrage16>", texte[typeof(InvestmentFragen.AntwortenFrage16)][fragen.getFrage16()]);
			generator.setTxCTextIfExists("<varAntwortFrage17>", texte[typeof(InvestmentFragen.AntwortenFrage17)][fragen.getFrage17()]);
		}

		/// <summary>
		/// Investor type and chosen funds of one investment. standalone is the INVEST module's own
		/// report, which shows the chosen product; produktbezogen marks the investment of a
		/// product path, isEBT the flexible capital plan of the single-premium module.
		/// </summary>
		public void printData(VersorgungswegRente versorgungsweg, bool standalone, InvestmentFragen fragen, InvestmentData daten, bool produktbezogen, bool isEBT)
		{
			string kennung = isEBT ? "FKP" : versorgungsweg == null ? string.Empty : versorgungsweg is VersorgungsWegBasisrente ? "GNR" : "XRP";
			DateTimeJN beginn = versorgungsweg != null ? versorgungsweg.getVersicherungsbeginnVI() : AppContextProvider.getApplicationContext().getBerechnungsdatum();
			bool isAPM = daten.getInvestmentwahl() == EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.APM;

			generator.setTxCTextIfExists("<varAnlegertyp" + kennung + ">", fragen.getTextAnlegertyp(isAPM, beginn));
			generator.setTxCTextIfExists("<varFENTATIAAnteil" + kennung + ">", (daten.getFENTATIAFondsAnteil() * 100).ToString("N0") + " %");
			StringBuilder fonds = new StringBuilder();
			foreach (InvestmentFond fond in daten.getFondsSelected())
			{
				FendeDor fendeDor = daten.getFendeDorById(fond.getId());
				fonds.AppendLine((fendeDor != null ? fendeDor.getName() : fond.getId()) + ": " + (fond.getAnteil() * 100).ToString("N0") + " %");
			}
			generator.setTxCTextIfExists("<varFondsauswahl" + kennung + ">", fonds.ToString().TrimEnd());
			if (standalone)
			{
				generator.setTxCTextIfExists("<varProduktauswahl>", Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(daten.getProduktauswahl()).getText());
			}
			generator.hideTxCTextConditional("<varInvestment" + kennung + "Start>", "<varInvestment" + kennung + "Ende>", produktbezogen && daten.getFondsSelected().size() == 0);
		}

		/// <summary>Keeps the sections of the products that are in the report.</summary>
		public void printGRPGNBGNP(bool grpGnp, bool gnp, bool gnr)
		{
			generator.hideTxCTextConditional("<varGRPGNPStart>", "<varGRPGNPEnde>", !grpGnp);
			generator.hideTxCTextConditional("<varGNPStart>", "<varGNPEnde>", !gnp);
			generator.hideTxCTextConditional("<varGNRStart>", "<varGNREnde>", !gnr);
		}
	}
}
