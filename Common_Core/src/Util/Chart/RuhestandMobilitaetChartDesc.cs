/*
 * Builds a two-series bar chart of mobility and leisure costs, each shown today and at the start
 * of retirement. The values come from two cost blocks and are shown unchanged for monthly values
 * or multiplied by 12 for the yearly view. In the yearly view the series labels get " p.a."
 * appended.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;

using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class RuhestandMobilitaetChartDesc
	{
		public static ChartDescriptionBar getChartDesc( BelastungenMobilitaet belastungen, bool monatswerte )
		{
			var chartDesc = new ChartDescriptionBar();

			decimal[,] allvalues = collectValuesX( belastungen, monatswerte );

			var item1 = new ItemBar();
			fillItemBarMobilitaet( item1, ArrayUtilJN.getSecondDimValues( allvalues, 0 ), monatswerte );
			chartDesc.getItems().add( item1 );

			var item2 = new ItemBar();
			fillItemBarFreizeit( item2, ArrayUtilJN.getSecondDimValues( allvalues, 1 ), monatswerte );
			chartDesc.getItems().add( item2 );

			// Column 0 of each row appears under "aktuell" and column 1 under "Ruhestandsbeginn".
			chartDesc.setLabelsX( getLabelsX() );

			return chartDesc;
		}

		private static void fillItemBarMobilitaet( ItemBar itemBar, decimal[] values, bool monatswerte )
		{
			itemBar.setColor( new ColorJN( 72, 119, 37 ) );
			itemBar.setLabel( "Kosten für Mobilität" + getMonatswertStr( monatswerte ) );
			itemBar.setValuesX( values );
		}

		private static void fillItemBarFreizeit( ItemBar itemBar, decimal[] values, bool monatswerte )
		{
			itemBar.setColor( new ColorJN( 214, 169, 42 ) );
			itemBar.setLabel( "Kosten für Freizeit" + getMonatswertStr( monatswerte ) );
			itemBar.setValuesX( values );
		}

		private static decimal[,] collectValuesX( BelastungenMobilitaet belastungen, bool monatswerte )
		{
			// The scaling runs the other way from the health chart: block costs are raised for the
			// yearly view, not divided, so 250 shows as 3000 p.a.
			int multiplier = monatswerte ? 1 : 12;

			// Rows are series (0 mobility, 1 leisure) and columns are the two x categories; unlike
			// the diagonal charts, all four cells are filled.
			decimal[,] values = new decimal[2, 2];

			values[0, 0] = belastungen.getKostenblockMobilitaet().getKostenHeute() * multiplier;
			values[0, 1] = belastungen.getKostenblockMobilitaet().getKostenRuhestandsbeginn() * multiplier;

			values[1, 0] = belastungen.getKostenblockFreizeit().getKostenHeute() * multiplier;
			values[1, 1] = belastungen.getKostenblockFreizeit().getKostenRuhestandsbeginn() * multiplier;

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
