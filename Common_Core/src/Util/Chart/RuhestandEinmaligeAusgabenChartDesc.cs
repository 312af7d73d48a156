/*
 * Builds a pie chart description of one-off retirement expenses in five categories: housing,
 * living, mobility, leisure and bequest. collectValues reads the amounts from the detailed
 * retirement need of a Rentenbedarf. getChartDesc adds one slice per amount in that fixed order,
 * each labelled with its euro value.
 */
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;

using Common_Core.Model.SzenarioDaten;

using EvraRia.Drawing;
using EvraRia.Util;

namespace Common_Core.Util.Chart
{
	public class RuhestandEinmaligeAusgabenChartDesc
	{
		/// <summary>
		/// rentenbedarf and its nested detail objects are dereferenced without null checks, so each
		/// of them must be set.
		/// </summary>
		public static ChartDescriptionPie getChartDesc( Rentenbedarf rentenbedarf )
		{
			var chartDesc = new ChartDescriptionPie();

			// Index order 0 to 4 must match the fill calls below: Wohnen, Leben, Mobilität,
			// Freizeit, Nachlass.
			decimal[] allValues = collectValues( rentenbedarf );

			var item1 = new ItemPie();
			fillItemPieWohnen( item1, allValues[0] );
			chartDesc.getItems().add( item1 );

			var item2 = new ItemPie();
			fillItemPieLeben( item2, allValues[1] );
			chartDesc.getItems().add( item2 );

			var item3 = new ItemPie();
			fillItemPieMobilitaet( item3, allValues[2] );
			chartDesc.getItems().add( item3 );

			var item4 = new ItemPie();
			fillItemPieFreizeit( item4, allValues[3] );
			chartDesc.getItems().add( item4 );

			var item5 = new ItemPie();
			fillItemPieNachlass( item5, allValues[4] );
			chartDesc.getItems().add( item5 );

			chartDesc.setWidth( 454 );
			chartDesc.setHeight( 314 );

			return chartDesc;
		}

		private static void fillItemPieWohnen( ItemPie itemPie, decimal value )
		{
			itemPie.setColor( new ColorJN( 37, 82, 130 ) );
			itemPie.setLabel( "Wohnen (" + FormatJN.EUROWert( value ) + ")" );
			itemPie.setValue( value );
		}

		private static void fillItemPieLeben( ItemPie itemPie, decimal value )
		{
			itemPie.setColor( new ColorJN( 98, 182, 240 ) );
			itemPie.setLabel( "Lebenshaltung (" + FormatJN.EUROWert( value ) + ")" );
			itemPie.setValue( value );
		}

		private static void fillItemPieMobilitaet( ItemPie itemPie, decimal value )
		{
			itemPie.setColor( new ColorJN( 72, 119, 37 ) );
			itemPie.setLabel( "Mobilität (" + FormatJN.EUROWert( value ) + ")" );
			itemPie.setValue( value );
		}

		private static void fillItemPieFreizeit( ItemPie itemPie, decimal value )
		{
			itemPie.setColor( new ColorJN( 214, 169, 42 ) );
			itemPie.setLabel( "Freizeit (" + FormatJN.EUROWert( value ) + ")" );
			itemPie.setValue( value );
		}

		private static void fillItemPieNachlass( ItemPie itemPie, decimal value )
		{
			itemPie.setColor( new ColorJN( 141, 132, 121 ) );
			itemPie.setLabel( "Nachlass (" + FormatJN.EUROWert( value ) + ")" );
			itemPie.setValue( value );
		}

		private static decimal[] collectValues( Rentenbedarf rentenbedarf )
		{
			var values = new decimal[5];

			// Wohnen and Leben both come from the housing block, and Mobilität and Freizeit both
			// from the mobility block; the bequest uses the total sum of its own block.
			values[0] = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenWohnen().getEinmaligeAusgabenWohnen();
			values[1] = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenWohnen().getEinmaligeAusgabenLeben();
			values[2] = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenMobilitaet().getEinmaligeAusgabenMobilitaet();
			values[3] = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenMobilitaet().getEinmaligeAusgabenFreizeit();
			values[4] = rentenbedarf.getRuhestandsbedarfDetailliert().getBelastungenVererben().getSumme();

			// Zero or negative amounts are raised to 0.000001, so every slice value is strictly
			// positive. For example, a bequest of 0 becomes 0.000001, and its label then formats
			// that number instead of 0.
			for ( int i = 0; i < 5; i++ )
				if ( values[i] <= 0 )
					values[i] = 0.000001M;

			return values;
		}
	}
}
