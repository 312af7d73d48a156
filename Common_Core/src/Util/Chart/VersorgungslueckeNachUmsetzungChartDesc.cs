/*
 * Builds the description of a seven-series bar chart over a list of yearly supply-gap entries,
 * with one bar per entry in each series and one year label per entry. getChartDesc first has
 * collectValuesX copy the selected amounts into a 7 × n matrix. It then creates one ItemBar per
 * matrix row through a matching fill method that sets colour, German legend text and values, and
 * finally sets year labels, size and label layout. The matrix row order is the series order of the
 * chart and its legend, so the index passed for each item must match the row collectValuesX wrote.
 */
namespace Common_Core.Util.Chart {
	using Common_Base.Config;
	using Common_Base.Types.Chart;
	using Common_Base.Types.Chart.Enums;
	using Common_Base.Types.Chart.Types;
	using Common_Base.Types.Finance;
	using EvraRia.Collection.Interfaces;
	using EvraRia.Util;

	public class VersorgungslueckeNachUmsetzungChartDesc {

		/// <summary>
		/// These two configured colours and the two below are read from the visual style once, when
		/// the type is initialised, and every chart built afterwards reuses them; the remaining
		/// series colours are fixed RGB values set inside their fill methods.
		/// </summary>
		private static readonly EvraRia.Drawing.ColorJN blau = ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
		private static readonly EvraRia.Drawing.ColorJN gelbOrange = ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE();
		private static readonly EvraRia.Drawing.ColorJN farbe_UmgesetzteRentenProdukte = ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_RentenProdukte();
		private static readonly EvraRia.Drawing.ColorJN farbe_UmgesetzteKapitalProdukte = ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_KapitalProdukte();


		/// <summary>
		/// Each boolean only decides whether its matrix row is filled; all seven series are added
		/// in any case, and a series whose flag is false carries only zeros. The list's size sets
		/// the number of bars per series and the number of x labels.
		/// </summary>
		public static ChartDescriptionBar getChartDesc(IListJN<VersorgungsLueckeNachUmsetzung> listVersorgungsluecke, Model.SzenarioDaten.Versorgungsluecke versorgungsluecke, bool isHatAltersDeckungBestehendeVersorgung, bool isHatAltersUeberversorgungBestehendeVersorgung, bool isHatAltersDeckungRentenprodukte, bool isHatAltersUeberversorgungRentenprodukte, bool isHatAltersDeckungKapitalprodukte, bool isHatAltersUeberversorgungKapitalprodukte, bool isHatAltersversorgungsLueckeNachUmsetzung) {
			ChartDescriptionBar chartDesc = new ChartDescriptionBar();

			decimal[,] valuesX = collectValuesX(listVersorgungsluecke, isHatAltersDeckungBestehendeVersorgung, isHatAltersUeberversorgungBestehendeVersorgung, isHatAltersDeckungRentenprodukte, isHatAltersUeberversorgungRentenprodukte, isHatAltersDeckungKapitalprodukte, isHatAltersUeberversorgungKapitalprodukte, isHatAltersversorgungsLueckeNachUmsetzung);

			ItemBar itemDeckung = new ItemBar();
			// Indexes 0 to 6 pick the matrix row; for example, index 2 is the row collectValuesX
			// fills from getAltersDeckungRentenprodukte, so moving a row there means changing the
			// index here as well.
			fillItemBarDeckungBestehend(itemDeckung, ArrayUtilJN.getSecondDimValues(valuesX, 0));
			chartDesc.getItems().add(itemDeckung);

			ItemBar itemUeber = new ItemBar();
			fillItemBarUeberversorgungBestehend(itemUeber, ArrayUtilJN.getSecondDimValues(valuesX, 1));
			chartDesc.getItems().add(itemUeber);

			ItemBar itemDeckungRenten = new ItemBar();
			fillItemBarDeckungRenten(itemDeckungRenten, ArrayUtilJN.getSecondDimValues(valuesX, 2));
			chartDesc.getItems().add(itemDeckungRenten);

			ItemBar itemUeberRenten = new ItemBar();
			fillItemBarUeberversorgungRenten(itemUeberRenten, ArrayUtilJN.getSecondDimValues(valuesX, 3));
			chartDesc.getItems().add(itemUeberRenten);

			ItemBar itemDeckungKapital = new ItemBar();
			fillItemBarDeckungKapital(itemDeckungKapital, ArrayUtilJN.getSecondDimValues(valuesX, 4));
			chartDesc.getItems().add(itemDeckungKapital);

			ItemBar itemUeberKapital = new ItemBar();
			fillItemBarUeberversorgungKapital(itemUeberKapital, ArrayUtilJN.getSecondDimValues(valuesX, 5));
			chartDesc.getItems().add(itemUeberKapital);

			ItemBar itemVersorgungsluecke = new ItemBar();
			fillItemBarVersorgungsluecke(itemVersorgungsluecke, ArrayUtilJN.getSecondDimValues(valuesX, 6));
			chartDesc.getItems().add(itemVersorgungsluecke);

			// Label i is the year of entry i, so the labels line up with the value columns built
			// from the same list.
			chartDesc.setLabelsX(getLabelsX(listVersorgungsluecke));

			chartDesc.setWidth(700);
			chartDesc.setHeight(500);
			// Seven legend columns match the seven series added above.
			chartDesc.getLegend().setLegendNumColumns(7);

			chartDesc.getStyle().setLabelsDegX(LabelsDegree._90);
			// The threshold is strict: 41 entries switch on showing only every second x label,
			// while 40 entries leave every label visible.
			if (listVersorgungsluecke.size() > 40) {
				chartDesc.getStyleBar().setShowOnlyEveryNthLabelX(2);
			}
			return chartDesc;
		}

		private static void fillItemBarDeckungBestehend(ItemBar itemBar, decimal[] values) {
			itemBar.setColor(blau);
			itemBar.setLabel("Deckung mit bestehender Versorgung");
			itemBar.setValuesX(values);
		}

		private static void fillItemBarUeberversorgungBestehend(ItemBar itemBar, decimal[] values) {
			itemBar.setColor(new EvraRia.Drawing.ColorJN(39, 149, 214)); // hellblau
			itemBar.setLabel("bestehende Überversorgung");
			itemBar.setValuesX(values);
		}

		private static void fillItemBarDeckungRenten(ItemBar itemBar, decimal[] values) {
			itemBar.setColor(farbe_UmgesetzteRentenProdukte);
			itemBar.setLabel("Deckung mit Rentenprodukten");
			itemBar.setValuesX(values);
		}

		private static void fillItemBarUeberversorgungRenten(ItemBar itemBar, decimal[] values) {
			itemBar.setColor(new EvraRia.Drawing.ColorJN(125, 164, 199));    // blau3
			itemBar.setLabel("Überversorgung mit Rentenprodukten");
			itemBar.setValuesX(values);
		}

		private static void fillItemBarDeckungKapital(ItemBar itemBar, decimal[] values) {
			itemBar.setColor(farbe_UmgesetzteKapitalProdukte);
			itemBar.setLabel("Deckung mit Kapitalprodukten");
			itemBar.setValuesX(values);
		}

		private static void fillItemBarUeberversorgungKapital(ItemBar itemBar, decimal[] values) {
			itemBar.setColor(new EvraRia.Drawing.ColorJN(161, 190, 216));    // blau2
			itemBar.setLabel("Überversorgung Kapitalprodukte");
			itemBar.setValuesX(values);
		}

		private static void fillItemBarVersorgungsluecke(ItemBar itemBar, decimal[] values) {
			itemBar.setColor(gelbOrange);
			itemBar.setLabel("Versorgungslücke");
			itemBar.setValuesX(values);
		}

		/// <summary>
		/// Builds a matrix with one row per series and one column per list entry, walking the list
		/// by index.
		/// </summary>
		private static decimal[,] collectValuesX(IListJN<VersorgungsLueckeNachUmsetzung> listVersorgungsluecke, bool isHatAltersDeckungBestehendeVersorgung, bool isHatAltersUeberversorgungBestehendeVersorgung, bool isHatAltersDeckungRentenprodukte, bool isHatAltersUeberversorgungRentenprodukte, bool isHatAltersDeckungKapitalprodukte, bool isHatAltersUeberversorgungKapitalprodukte, bool isHatAltersversorgungsLueckeNachUmsetzung) {
			// An empty list gives a 7 × 0 matrix, and getLabelsX then returns an empty label
			// array.
			decimal[,] valuesX = new decimal[7, listVersorgungsluecke.size()];
			for (int i = 0; i < listVersorgungsluecke.size(); i++) {
				VersorgungsLueckeNachUmsetzung vsLuecke = listVersorgungsluecke.get(i);
				// Decimal arrays start at zero, so a false flag leaves its whole row at 0 and its
				// getter is never called.
				if (isHatAltersDeckungBestehendeVersorgung) {
					valuesX[0, i] = vsLuecke.getAltersDeckungBestehendeVersorgung();
				}
				if (isHatAltersUeberversorgungBestehendeVersorgung) {
					valuesX[1, i] = listVersorgungsluecke.get(i).getAltersUeberversorgungBestehendeVersorgung();
				}
				if (isHatAltersDeckungRentenprodukte) {
					valuesX[2, i] = vsLuecke.getAltersDeckungRentenprodukte();
				}
				if (isHatAltersUeberversorgungRentenprodukte) {
					valuesX[3, i] = vsLuecke.getAltersUeberversorgungRentenprodukte();
				}
				if (isHatAltersDeckungKapitalprodukte) {
					valuesX[4, i] = vsLuecke.getAltersDeckungKapitalprodukte();
				}
				if (isHatAltersUeberversorgungKapitalprodukte) {
					valuesX[5, i] = vsLuecke.getAltersUeberversorgungKapitalprodukte();
				}
				if (isHatAltersversorgungsLueckeNachUmsetzung) {
					valuesX[6, i] = vsLuecke.getVersorgungsluecke();
				}
			}
			return valuesX;
		}

		/// <summary>
		/// The array is sized from size() and filled in iteration order, one year string per entry.
		/// </summary>
		private static string[] getLabelsX(IListJN<VersorgungsLueckeNachUmsetzung> listVersorgungsluecke) {
			int i = 0;
			string[] labelsX = new string[listVersorgungsluecke.size()];
			foreach (VersorgungsLueckeNachUmsetzung item in listVersorgungsluecke) {
				labelsX[i] = IntegerUtilJN.toString(item.getJahr());
				i++;
			}
			return labelsX;
		}
	}
}
