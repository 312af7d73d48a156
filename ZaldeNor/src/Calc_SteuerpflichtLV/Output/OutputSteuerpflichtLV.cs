/*
 * Holds the results of RechnerSteuerpflichtLV.berechneSteuerpflichtLV as plain fields with getters
 * and setters. The calculator sets them one at a time and reads earlier ones back through the
 * getters to derive later ones, so each value depends on fields set before it in that order.
 */
using EvraRia.Util;

namespace ZaldeNor.Calc_SteuerpflichtLV.Output
{
	/**
	 * Diese Klasse enthält die Outputs des @c RechnerSteuerpflichtLV.
	 */
	public class OutputSteuerpflichtLV
	{
		/// <summary>
		/// Difference of calendar years between payout year and birth year, ignoring month and day;
		/// for example birth 1960 and payout 2025 give 65.
		/// </summary>
		private int alterBeiAuszahlung;
		private int laufzeitBisAuszahlung;
		/// <summary>
		/// The calculator sets only 0, 0.5 or 1.0 here: contracts started before 2005 with at least
		/// 12 years give 0, later ones give 0.5 at age 62 or more with at least 12 years, and all
		/// other cases give 1.0.
		/// </summary>
		private decimal steuerpflichtigerAnteil;
		private decimal relevanterSteuersatz;
		/// <summary>
		/// True only when the taxable share is 1.0; false for 0 and 0.5.
		/// </summary>
		private bool relevanterSteuersatzEntsprichtAbgeltungsteuersatz;
		private decimal summeBeitraege;
		/// <summary>
		/// Payout minus summed contributions, so it is negative when contributions exceed the
		/// payout.
		/// </summary>
		private decimal summeErtraege;
		private decimal teilfreistellung;
		/// <summary>
		/// Earnings less partial exemption, clamped at 0, times the share and floored to whole
		/// units; for example earnings 10000 at rate 0.15 give 1500 exempt, and 8500 times 0.5
		/// gives 4250.
		/// </summary>
		private decimal steuerpflichtigerErtrag;
		private decimal steuerfreierErtrag;
		private decimal steuerfreierErtragNachTeilfreistellung;
		private decimal steuerHoehe;
		/// <summary>
		/// Tax divided by the payout, rounded to four places; stays 0 when the payout is 0 or
		/// negative.
		/// </summary>
		private decimal steuerAbschlag;
		private decimal ablaufleistungNachSteuern;

		public void setAlterBeiAuszahlung(int value)
		{
			this.alterBeiAuszahlung = value;
		}

		public int getAlterBeiAuszahlung()
		{
			return alterBeiAuszahlung;
		}

		public void setLaufzeitBisAuszahlung(int value)
		{
			this.laufzeitBisAuszahlung = value;
		}

		public int getLaufzeitBisAuszahlung()
		{
			return laufzeitBisAuszahlung;
		}

		public void setSteuerpflichtigerAnteil(decimal value)
		{
			this.steuerpflichtigerAnteil = value;
		}

		public decimal getSteuerpflichtigerAnteil()
		{
			return steuerpflichtigerAnteil;
		}

		public void setRelevanterSteuersatz(decimal value)
		{
			this.relevanterSteuersatz = value;
		}

		public decimal getRelevanterSteuersatz()
		{
			return relevanterSteuersatz;
		}

		public bool isRelevanterSteuersatzEntsprichtAbgeltungsteuersatz()
		{
			return relevanterSteuersatzEntsprichtAbgeltungsteuersatz;
		}

		public void setRelevanterSteuersatzEntsprichtAbgeltungsteuersatz(bool value)
		{
			this.relevanterSteuersatzEntsprichtAbgeltungsteuersatz = value;
		}

		public void setSummeBeitraege(decimal value)
		{
			this.summeBeitraege = value;
		}

		public decimal getSummeBeitraege()
		{
			return summeBeitraege;
		}

		public void setSummeErtraege(decimal value)
		{
			this.summeErtraege = value;
		}

		public decimal getSummeErtraege()
		{
			return summeErtraege;
		}

		public decimal getTeilfreistellung()
		{
			return teilfreistellung;
		}

		public void setTeilfreistellung(decimal teilfreistellung)
		{
			this.teilfreistellung = teilfreistellung;
		}

		public void setSteuerpflichtigerErtrag(decimal value)
		{
			this.steuerpflichtigerErtrag = value;
		}

		public decimal getSteuerpflichtigerErtrag()
		{
			return steuerpflichtigerErtrag;
		}

		public void setSteuerfreierErtrag(decimal value)
		{
			this.steuerfreierErtrag = value;
		}

		public decimal getSteuerfreierErtrag()
		{
			return steuerfreierErtrag;
		}

		public decimal getSteuerfreierErtragNachTeilfreistellung()
		{
			return steuerfreierErtragNachTeilfreistellung;
		}

		public void setSteuerfreierErtragNachTeilfreistellung(decimal steuerfreierErtragNachTeilfreistellung)
		{
			this.steuerfreierErtragNachTeilfreistellung = steuerfreierErtragNachTeilfreistellung;
		}

		public void setSteuerHoehe(decimal value)
		{
			this.steuerHoehe = value;
		}

		public decimal getSteuerHoehe()
		{
			return steuerHoehe;
		}

		public void setSteuerAbschlag(decimal value)
		{
			this.steuerAbschlag = value;
		}

		public decimal getSteuerAbschlag()
		{
			return steuerAbschlag;
		}

		public void setAblaufleistungNachSteuern(decimal value)
		{
			this.ablaufleistungNachSteuern = value;
		}

		public decimal getAblaufleistungNachSteuern()
		{
			return ablaufleistungNachSteuern;
		}
	}
}
