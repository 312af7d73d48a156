/*
 * Builds a single-series bar chart of health costs today and at the start of retirement, shown
 * either as yearly sums or, when monatswerte is set, as monthly values. collectValuesX scales the
 * yearly totals, and the series label gets a " p.a." suffix only in the yearly view. No size or
 * legend settings are made, so those stay at the defaults of ChartDescriptionBar.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;

using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class RuhestandGesundheitChartDesc
	{
		public static ChartDescriptionBar getChartDesc( BelastungenGesundheit belastungen, bool monatswerte )
		{
			var chartDesc = new ChartDescriptionBar();

			decimal[,] allvalues = collectValuesX( belastungen, monatswerte );

			var item1 = new ItemBar();
			fillItemBarGesundheit( item1, ArrayUtilJN.getSecondDimValues( allvalues, 0 ), monatswerte );
			chartDesc.getItems().add( item1 );

			chartDesc.setLabelsX( getLabelsX() );

			return chartDesc;
		}

		private static void fillItemBarGesundheit( ItemBar itemBar, decimal[] values, bool monatswerte )
		{
			itemBar.setColor( new ColorJN( 141, 132, 121 ) );
			itemBar.setLabel( "Kosten für Gesundheit" + getMonatswertStr( monatswerte ) );
			itemBar.setValuesX( values );
		}

		private static decimal[,] collectValuesX( BelastungenGesundheit belastungen, bool monatswerte )
		{
			// The source sums are yearly, so the monthly view divides them by 12: 2400 per year
			// becomes 200. Dividing a decimal by the int keeps decimal precision.
			int divisor = monatswerte ? 12 : 1;

			// Only row 0 is filled, with column 0 for today and column 1 for the start of
			// retirement, matching the two labels.
			decimal[,] values = new decimal[2, 2];

			values[0, 0] = belastungen.getSummeLaufendeAusgabenProJahrHeute() / divisor;
			values[0, 1] = belastungen.getSummeLaufendeAusgabenProJahrRuhestandsbeginn() / divisor;

			return values;
		}

		private static string getMonatswertStr( bool monatswerte )
		{
			return monatswerte ? string.Empty : " p.a.";
		}

		private static string[] getLabelsX()
		{
			var labels = new string[2];

			labels[0] = "aktuell";
			labels[1] = "Ruhestandsbeginn";

			return labels;
		}
	}
}
