/*
 * Builds a two-series bar chart of housing and living costs, each shown today and at the start of
 * retirement, as monthly or yearly values. collectValuesX reads the housing and Lebenshaltung cost
 * blocks and multiplies them by 12 for the yearly view. The fill methods add " p.a." to the series
 * labels in that view.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;

using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class RuhestandWohnenChartDesc
	{
		public static ChartDescriptionBar getChartDesc( BelastungenWohnen belastungen, bool monatswerte )
		{
			var chartDesc = new ChartDescriptionBar();

			decimal[,] allvalues = collectValuesX( belastungen, monatswerte );

			var item1 = new ItemBar();
			fillItemBarWohnen( item1, ArrayUtilJN.getSecondDimValues( allvalues, 0 ), monatswerte );
			chartDesc.getItems().add( item1 );

			var item2 = new ItemBar();
			fillItemBarLeben( item2, ArrayUtilJN.getSecondDimValues( allvalues, 1 ), monatswerte );
			chartDesc.getItems().add( item2 );

			chartDesc.setLabelsX( getLabelsX() );

			return chartDesc;
		}

		private static void fillItemBarWohnen( ItemBar itemBar, decimal[] values, bool monatswerte )
		{
			itemBar.setColor( new ColorJN( 37, 82, 130 ) );
			itemBar.setLabel( "Kosten für Wohnen" + getMonatswertStr( monatswerte ) );
			itemBar.setValuesX( values );
		}

		private static void fillItemBarLeben( ItemBar itemBar, decimal[] values, bool monatswerte )
		{
			itemBar.setColor( new ColorJN( 98, 182, 240 ) );
			itemBar.setLabel( "Kosten für Lebenshaltung" + getMonatswertStr( monatswerte ) );
			itemBar.setValuesX( values );
		}

		private static decimal[,] collectValuesX( BelastungenWohnen belastungen, bool monatswerte )
		{
			// Block costs are shown unchanged for monthly values and multiplied by 12 otherwise,
			// so 800 becomes 9600 p.a.
			int multiplier = monatswerte ? 1 : 12;

			// Row 0 is housing and row 1 living costs; column 0 is today and column 1 the start of
			// retirement, matching getLabelsX.
			decimal[,] values = new decimal[2, 2];

			values[0, 0] = belastungen.getKostenblockWohnen().getKostenHeute() * multiplier;
			values[0, 1] = belastungen.getKostenblockWohnen().getKostenRuhestandsbeginn() * multiplier;

			values[1, 0] = belastungen.getKostenblockLebenshaltung().getKostenHeute() * multiplier;
			values[1, 1] = belastungen.getKostenblockLebenshaltung().getKostenRuhestandsbeginn() * multiplier;

			return values;
		}

		/// <summary>
		/// The suffix must agree with the multiplier in collectValuesX, or the label would name the
		/// wrong period.
		/// </summary>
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
