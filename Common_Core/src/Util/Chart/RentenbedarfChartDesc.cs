/*
 * Builds the description of a two-bar chart that compares current net income with the desired
 * retirement income. It fills a 2x2 matrix on its diagonal and gives each series its slice and
 * color. It also sets the category labels, a fixed size, a hidden legend and value labels on the
 * bars.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Chart.Types;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class RentenbedarfChartDesc
	{
		public static ChartDescriptionBar getChartDesc( decimal nettoeinkommen, decimal rentenbedarf )
		{
			var chartDesc = new ChartDescriptionBar();

			// Net income lands at [0,0] and the need at [1,1], so each category shows only its own
			// bar.
			decimal[,] allvalues = collectValuesX( nettoeinkommen, rentenbedarf );

			var item1 = new ItemBar();
			fillItemBarNettoeinkommen( item1, ArrayUtilJN.getSecondDimValues( allvalues, 0 ) );
			chartDesc.getItems().add( item1 );

			var item2 = new ItemBar();
			fillItemBarRentenbedarf( item2, ArrayUtilJN.getSecondDimValues( allvalues, 1 ) );
			chartDesc.getItems().add( item2 );

			chartDesc.setLabelsX( getLabelsX() );

			// With no legend shown, the two x labels are what tell the bars apart, since both
			// series labels are empty.
			chartDesc.getLegend().setLegendPlacement( LegendPlacement.NONE );
			chartDesc.setWidth( 480 );
			chartDesc.setHeight( 310 );

			chartDesc.getLegend().setShowLegend( false );
			chartDesc.getStyle().setLabelFormat( LabelFormat.VALUE );

			return chartDesc;
		}

		private static void fillItemBarNettoeinkommen( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 10, 52, 120 ) );
			itemBar.setLabel( string.Empty );
			itemBar.setValuesX( values );
		}

		private static void fillItemBarRentenbedarf( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 83, 113, 160 ) );
			itemBar.setLabel( string.Empty );
			itemBar.setValuesX( values );
		}

		private static decimal[,] collectValuesX( decimal nettoeinkommen, decimal rentenbedarf )
		{
			var values = new decimal[2, 2];

			values[0, 0] = nettoeinkommen;

			values[1, 1] = rentenbedarf;

			return values;
		}

		private static string[] getLabelsX()
		{
			var labels = new string[2];

			labels[0] = "Nettoeinkommen";
			// The embedded newline is part of the label text and puts a line break between its two
			// words.
			labels[1] = "gewünschte\nRuhestandsversorgung";

			return labels;
		}
	}
}
