using ZaldeNor.Calc_Pflege.Input.KernParameter;

using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;

using Common_Base_Calc.Types.Enums;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class RuhestandPflegeAusgabenChartDesc
	{
		public static ChartDescriptionBar getChartDesc( KernParameterPflege pflegeParameter, int year )
		{
			var chartDesc = new ChartDescriptionBar();

			// The year is passed straight through to every benefit lookup.
			decimal[,] allvalues = collectValuesX( pflegeParameter, year );

			var item3 = new ItemBar();
			// Row 2 is the vollstationär row; the name item3 matches that row's position.
			fillItemBarVollstationaer( item3, ArrayUtilJN.getSecondDimValues( allvalues, 2 ) );
			chartDesc.getItems().add( item3 );

			chartDesc.setLabelsX( getLabelsX() );

			return chartDesc;
		}

		private static void fillItemBarHaeuslich( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 171, 202, 239 ) );
			itemBar.setLabel( "Häusliche Pflege" );
			itemBar.setValuesX( values );
		}

		private static void fillItemBarTeilstationaer( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 219, 219, 219 ) );
			itemBar.setLabel( "Teilstationäre Pflege" );
			itemBar.setValuesX( values );
		}

		private static void fillItemBarVollstationaer( ItemBar itemBar, decimal[] values )
		{
			itemBar.setColor( new ColorJN( 228, 31, 31 ) );
			itemBar.setLabel( "Vollstationäre Pflege" );
			itemBar.setValuesX( values );
		}

		private static decimal[,] collectValuesX( KernParameterPflege pflegeParameter, int year )
		{
			// Rows are care types (0 häuslich, 1 teilstationär, 2 vollstationär) and columns are
			// the levels PS_I to PS_III, in the same order as getLabelsX.
			decimal[,] values = new decimal[3, 3];

			values[0, 0] = pflegeParameter.getPflegeLeistungen().getLeistungHaeuslich( year, Pflegestufe.PS_I );
			values[0, 1] = pflegeParameter.getPflegeLeistungen().getLeistungHaeuslich( year, Pflegestufe.PS_II );
			values[0, 2] = pflegeParameter.getPflegeLeistungen().getLeistungHaeuslich( year, Pflegestufe.PS_III );

			values[1, 0] = pflegeParameter.getPflegeLeistungen().getLeistungTeilstationaer( year, Pflegestufe.PS_I );
			values[1, 1] = pflegeParameter.getPflegeLeistungen().getLeistungTeilstationaer( year, Pflegestufe.PS_II );
			values[1, 2] = pflegeParameter.getPflegeLeistungen().getLeistungTeilstationaer( year, Pflegestufe.PS_III );

			values[2, 0] = pflegeParameter.getPflegeLeistungen().getLeistungVollstationaer( year, Pflegestufe.PS_I );
			values[2, 1] = pflegeParameter.getPflegeLeistungen().getLeistungVollstationaer( year, Pflegestufe.PS_II );
			values[2, 2] = pflegeParameter.getPflegeLeistungen().getLeistungVollstationaer( year, Pflegestufe.PS_III );

			return values;
		}

		private static string[] getLabelsX()
		{
			// There are three labels, one per matrix column, so adding a level would need a new
			// column here and in collectValuesX.
			var labels = new string[3];

			labels[0] = "Pflegestufe I";
			labels[1] = "Pflegestufe II";
			labels[2] = "Pflegestufe III";

			return labels;
		}
	}
}
