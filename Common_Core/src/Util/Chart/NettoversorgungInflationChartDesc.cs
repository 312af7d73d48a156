/*
 * Builds the description of a two-bar chart that shows the net pension at the start of retirement
 * next to the same amount in today's purchasing power. getChartDesc puts both amounts into a 2x2
 * matrix and hands each series the slice for its index. It then attaches the two category labels
 * and fixes size, legend and label style. The class keeps no state, so each call builds a new
 * description.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class NettoversorgungInflationChartDesc
	{
		public static ChartDescriptionBar getChartDesc( decimal nettoversorgungRuhestandsbeginn, decimal nettoversorgungHeutigeKaufkraft )
		{
			var chartDesc = new ChartDescriptionBar();

			// Row i belongs to series i and only the diagonal is filled, so each series is nonzero
			// only under its own category label and its other cell stays 0.
			decimal[,] allvalues = collectValuesX( nettoversorgungRuhestandsbeginn, nettoversorgungHeutigeKaufkraft );

			var item1 = new ItemBar();
			// The grey series takes the slice at index 0; its empty label fits the legend being
			// switched off below.
			fillItemBarNettoRuhestandsbeginn( item1, ArrayUtilJN.getSecondDimValues( allvalues, 0 ) );
			chartDesc.getItems().add( item1 );

			var item2 = new ItemBar();
			fillItemBarNettoHeutigeKaufkraft( item2, ArrayUtilJN.getSecondDimValues( allvalues, 1 ) );
			chartDesc.getItems().add( item2 );

			chartDesc.setLabelsX( getLabelsX() );

			chartDesc.getLegend().setLegendPlacement( LegendPlacement.NONE );
			chartDesc.setWidth( 480 );
			chartDesc.setHeight( 310 );

			// The legend is both unplaced and hidden, so the category labels from getLabelsX are
			// the only text naming the bars, and LabelFormat.VALUE puts each bar's amount on it.
			chartDesc.getLegend().setShowLegend( false );
			chartDesc.getStyle().setLabelFormat( LabelFormat.VALUE );

			return chartDesc;
		}

		private static void fillItemBarNettoRuhestandsbeginn( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 145, 145, 145 ) );
			itemBar.setLabel( string.Empty );
			itemBar.setValuesX( values );
		}

		private static void fillItemBarNettoHeutigeKaufkraft( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 254, 203, 0 ) );
			itemBar.setLabel( string.Empty );
			itemBar.setValuesX( values );
		}

		private static decimal[,] collectValuesX( decimal nettoversorgungRuhestandsbeginn, decimal nettoversorgungHeutigeKaufkraft )
		{
			// With 2500 and 1900 the matrix becomes {{2500, 0}, {0, 1900}}.
			var values = new decimal[2, 2];

			values[0, 0] = nettoversorgungRuhestandsbeginn;

			values[1, 1] = nettoversorgungHeutigeKaufkraft;

			return values;
		}

		private static string[] getLabelsX()
		{
			var labels = new string[2];

			labels[0] = "Nettoversorgung zu Ruhestandsbeginn";
			labels[1] = "Nettoversorgung in heutiger Kaufkraft";

			return labels;
		}
	}
}
