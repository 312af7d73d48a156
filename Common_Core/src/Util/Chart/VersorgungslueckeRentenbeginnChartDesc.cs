/*
 * Builds a bar chart that sets the desired retirement income against the net pension and the gap
 * between them. The three amounts go into a 3x2 matrix whose first column holds only the desired
 * amount and whose second column holds the net pension and the gap. Each of the three series gets
 * its own color and a name, which is shown in a legend on the right, while both category labels
 * stay empty.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class VersorgungslueckeRentenbeginnChartDesc
	{
		public static ChartDescriptionBar getChartDesc( decimal gewuenschteVersorgung, decimal nettoversorgung, decimal versorgungsluecke )
		{
			var chartDesc = new ChartDescriptionBar();

			// The gap is passed in as given; nothing here checks that it equals the desired amount
			// minus the net pension.
			decimal[,] allvalues = collectValuesX( gewuenschteVersorgung, nettoversorgung, versorgungsluecke );

			var item1 = new ItemBar();
			fillItemBarGewuenschteVersorgung( item1, ArrayUtilJN.getSecondDimValues( allvalues, 0 ) );
			chartDesc.getItems().add( item1 );

			var item2 = new ItemBar();
			fillItemBarNettoversorgung( item2, ArrayUtilJN.getSecondDimValues( allvalues, 1 ) );
			chartDesc.getItems().add( item2 );

			var item3 = new ItemBar();
			fillItemBarVersorgungsluecke( item3, ArrayUtilJN.getSecondDimValues( allvalues, 2 ) );
			chartDesc.getItems().add( item3 );

			chartDesc.setLabelsX( getLabelsX() );

			// Unlike the diagonal charts, the legend stays visible on the right, because the
			// series labels are the only names the bars get.
			chartDesc.getLegend().setLegendPlacement( LegendPlacement.RIGHT );
			chartDesc.setWidth( 480 );
			chartDesc.setHeight( 310 );

			chartDesc.getStyle().setLabelFormat( LabelFormat.VALUE );

			return chartDesc;
		}

		private static void fillItemBarGewuenschteVersorgung( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 83, 113, 160 ) );
			itemBar.setLabel( "gewünschte Versorgung" );
			itemBar.setValuesX( values );
		}

		private static void fillItemBarNettoversorgung( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 254, 203, 0 ) );
			itemBar.setLabel( "Nettoversorgung" );
			itemBar.setValuesX( values );
		}

		private static void fillItemBarVersorgungsluecke( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 227, 6, 19 ) );
			itemBar.setLabel( "Versorgungslücke" );
			itemBar.setValuesX( values );
		}

		private static decimal[,] collectValuesX( decimal gewuenschteVersorgung, decimal nettoversorgung, decimal versorgungsluecke )
		{
			// Three series rows by two category columns: desired income at [0,0], net pension at
			// [1,1] and gap at [2,1]. With 3000, 2200 and 800, column 0 holds only 3000 and column
			// 1 holds 2200 and 800.
			var values = new decimal[3, 2];

			values[0, 0] = gewuenschteVersorgung;

			values[1, 1] = nettoversorgung;

			values[2, 1] = versorgungsluecke;

			return values;
		}

		private static string[] getLabelsX()
		{
			var labels = new string[2];

			// Empty labels leave both categories unnamed, but the array still needs two entries to
			// match the two matrix columns.
			labels[0] = string.Empty;
			labels[1] = string.Empty;

			return labels;
		}
	}
}
