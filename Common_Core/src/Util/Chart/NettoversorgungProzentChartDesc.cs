/*
 * Builds a pie chart description that splits a total into net pension, taxes and, unless hidden,
 * social insurance, with each slice labelled by its percentage share. collectValues turns the
 * three amounts into fractions of their sum. getChartDesc then adds one slice per fraction in a
 * fixed order, giving each its color, and sets the chart size.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class NettoversorgungProzentChartDesc
	{
		public static ChartDescriptionPie getChartDesc( decimal nettoVersorgung, decimal steuer, decimal sozialversicherung, bool hideSozialversicherung )
		{
			var chartDesc = new ChartDescriptionPie();

			// The shares are fractions of 1 in the order netto, Steuer, Sozialversicherung, and
			// the indexes below depend on that order.
			decimal[] percValues = collectValues( nettoVersorgung, steuer, sozialversicherung );

			var item1 = new ItemPie();
			fillItemPieNettoVersorgungProzent( item1, percValues[0] );
			chartDesc.getItems().add( item1 );

			var item2 = new ItemPie();
			fillItemPieSteuerProzent( item2, percValues[1] );
			chartDesc.getItems().add( item2 );

			// When hidden, the third share is still computed but gets no slice, so the drawn
			// slices add up to 1 minus that share.
			if ( !hideSozialversicherung )
			{
				var item3 = new ItemPie();
				fillItemPieSozialversicherungProzent( item3, percValues[2] );
				chartDesc.getItems().add( item3 );
			}

			chartDesc.setWidth( 454 );
			chartDesc.setHeight( 314 );

			return chartDesc;
		}

		private static void fillItemPieNettoVersorgungProzent( ItemPie itemPie, decimal value )
		{
			itemPie.setColor( new ColorJN( 254, 203, 0 ) );
			itemPie.setLabel( "Nettoversorgung (" + FormatJN.ProzentWert( value ) + ")" );
			itemPie.setValue( value );
		}

		private static void fillItemPieSteuerProzent( ItemPie itemPie, decimal value )
		{
			itemPie.setColor( new ColorJN( 145, 145, 145 ) );
			itemPie.setLabel( "Steuern (" + FormatJN.ProzentWert( value ) + ")" );
			itemPie.setValue( value );
		}

		private static void fillItemPieSozialversicherungProzent( ItemPie itemPie, decimal value )
		{
			itemPie.setColor( new ColorJN( 202, 208, 222 ) );
			itemPie.setLabel( "Sozialversicherung (" + FormatJN.ProzentWert( value ) + ")" );
			itemPie.setValue( value );
		}

		private static decimal[] collectValues( decimal nettoVersorgung, decimal steuer, decimal sozialversicherung )
		{
			var values = new decimal[3];

			// If the sum is zero or less, the array keeps its default zeros and every slice gets
			// value 0, which also avoids dividing by zero.
			decimal allBEK = nettoVersorgung + steuer + sozialversicherung;
			if ( allBEK > 0 )
			{
				values[0] = MathUtilsJN.round( nettoVersorgung / allBEK, 4 );
				values[1] = MathUtilsJN.round( steuer / allBEK, 4 );
				// The third share is the remainder, not its own rounded quotient, so the three
				// always add up to exactly 1: with 1000 each they are 0.3333, 0.3333 and 0.3334.
				values[2] = 1 - values[0] - values[1];
			}

			return values;
		}
	}
}
