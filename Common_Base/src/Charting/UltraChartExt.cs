namespace Common_Base.Charting
{
	using System;
	using System.Linq;
	using System.ComponentModel;
	using System.Drawing;
	using System.Data.OleDb;

	using Infragistics.UltraChart.Shared.Styles;
	using Infragistics.UltraChart.Resources.Appearance;
	using Infragistics.Win.UltraWinChart;
	using Infragistics.UltraChart.Data;

	using Common_Base.Types.Chart.Enums;
	using Common_Base.Charting.Interfaces;
	using EvraRia.Collection;
	using EvraRia.Collection.Interfaces;
	using Common_Base.Application;
	using Common_Base.Config;

	/**
	 * UltraChart-Komponente.
	 */
	[ToolboxItem(false)]
	public abstract class UltraChartExt : UltraChart, IChart
	{
		protected UltraChartExt()
		{
		}

		/**
		 * setzt die allgemeinen Chart-Parameter.
		 */
		public virtual void setChart()
		{
			// Base settings for every chart; subclasses call this first and then override
			// individual values, so later assignments win.
			Legend.Visible = true;
			Legend.DataAssociation = ChartTypeData.Column;
			Legend.BackgroundColor = Color.Transparent;
			Legend.BorderColor = Color.Transparent;
			Legend.Font = font;

			TitleTop.Font = TitleLeft.Font = TitleRight.Font = TitleBottom.Font = font;

			Tooltips.Format = TooltipStyle.DataValue;
			Tooltips.Display = TooltipDisplay.MouseMoveSnap;
			Tooltips.HighlightDataPoint = false;
			Tooltips.FormatString = "<DATA_VALUE: #,##0.00 €>";
			Tooltips.Overflow = TooltipOverflow.ShowCompleteTooltipOrHide;

			//Rahmen um Chart
			Border.Thickness = 0;

			// This overrides the MouseMoveSnap display set above; subclasses that want snapping
			// set it again after calling base.setChart.
			Tooltips.Display = TooltipDisplay.MouseMove;

			BackColor = Color.White;

			// Subclasses that keep CustomLinear are handled by the palette branch of
			// setReportChart.
			ColorModel.ModelStyle = ColorModels.CustomLinear;
			Data.ZeroAligned = true;
		}
		/** 
		 * Anpassung der Farben für Berichte zur Inkludierung in Word/PDF.
		 * 
		 * @param withColor
		 */
		public void setReportChart(Boolean withColor)
		{
			// Settings are reapplied first, so the palette that gets greyed is the one setChart
			// installs, not a previously greyed one.
			setChart();

			//sollen Farben verwendet werden, dann landen sie sonst im Bericht mit weißem Hinetrgrund und sind damit kaum zu sehen.
			if (!withColor)
			{
				// Alpha is also zero in this colour.
				Color grayColor = Color.FromArgb(0, 0, 0, 0);

				int grayValue;
				int grayVerfahren = 0;

				IListJN<int> usedIndex = new ListJN<int>();

				// Only CustomSkin and CustomLinear are converted; other model styles keep their
				// colours.
				switch (ColorModel.ModelStyle)
				{
					case ColorModels.CustomSkin:
						// Integer step between shades, e.g. 4 entries give 255 / 4 = 63, so shades
						// 0, 63, 126, 189. An empty list makes this divide by zero.
						grayValue = 255 / ColorModel.Skin.PEs.Count;
						IListJN<PaintElement> peListe = new ListJN<PaintElement>(ColorModel.Skin.PEs.ToArray());
						for (int pe = 0; pe < peListe.size(); pe++ )
						{
							if (!usedIndex.contains(pe))
							{
								PaintElement peOne = peListe.get(pe);
								
								// Every entry with the same fill as this one gets the same grey,
								// so equal colours stay equal after conversion.
								Color desiredPaint = Color.FromArgb(255, grayVerfahren, grayVerfahren, grayVerfahren);

								//alle gleiche Farben im Verlauf mit schwarz ersetzen, jeweils eine hellere Schattierung nehmen
								for (int p = pe + 1; p < peListe.size(); )
								{
									//bei den restlichen Farben
									int indexFound = -1;
									for (int q = p; q < peListe.size(); q++)
									{
										//schauen, ob eines gleich ist.
										if (peListe.get(q).Fill == peOne.Fill)
										{
											indexFound = q;
										}
									}
									if (indexFound == -1)
									{
										//wenn es kein weiteres mehr gibt, Verarbeitung beenden.
										break;
									}
									//ansonsten das gleiche vorhandene Paint in schwarz verandeln.
									usedIndex.add(indexFound);

									peListe.get(indexFound).ElementType = PaintElementType.SolidFill;
									peListe.get(indexFound).Fill = desiredPaint;
									p = indexFound + 1;
								}

								//aktuell zu bearbeitenden Eintrag auch in grau verwandeln
								peListe.get(pe).ElementType = PaintElementType.SolidFill;
								peListe.get(pe).Fill = desiredPaint;
								
								//ursprungsliste löschen.
								ColorModel.Skin.PEs.Clear();

								//manuell befüllen
								foreach (PaintElement peElement in peListe)
								{
									ColorModel.Skin.PEs.Add(peElement);
								}
								grayVerfahren = grayVerfahren + grayValue;
							}
						}

						// The skin is rebuilt from peListe after each distinct colour, so the
						// stored list always matches the working copy.
						ColorModel.ModelStyle = ColorModels.CustomSkin;

						break;
					case ColorModels.CustomLinear:
						//erherhe die Grauabstufung
						grayValue = 255 / ColorModel.CustomPalette.Length;

						IListJN<Color> palette = new ListJN<Color>(ColorModel.CustomPalette);
						for (int pe = 0; pe < palette.size(); pe++)
						{
							if (!usedIndex.contains(pe))
							{
								Color colorOne = palette.get(pe);

								Color desiredPaint = Color.FromArgb(255, grayVerfahren, grayVerfahren, grayVerfahren);

								//alle gleiche Farben im Verlauf mit schwarz ersetzen, jeweils eine hellere Schattierung nehmen
								for (int p = pe + 1; p < palette.size(); )
								{
									//bei den restlichen Farben
									ListJN<int> indexesFound = new ListJN<int>();
									for (int q = p; q < palette.size(); q++)
									{
										//schauen, ob eines gleich ist.
										if (palette.get(q) == colorOne)
										{
											indexesFound.add(q);
										}
									}
									if (indexesFound.size() == 0)
									{
										//wenn es kein weiteres mehr gibt, Verarbeitung beenden.
										break;
									}
									foreach (int index in indexesFound)
									{
										//ansonsten das gleiche vorhandene Paint in schwarz verandeln.
										usedIndex.add(index);

										palette.set(index, desiredPaint);
									}

									// Scanning continues after the last match. The inner loop has
									// already collected every later match, so the second pass
									// usually finds nothing and ends.
									p = indexesFound.get(indexesFound.size() - 1) + 1;
								}

								//aktuell zu bearbeitenden Eintrag auch in grau verwandeln
								palette.set(pe, desiredPaint);

								grayVerfahren = grayVerfahren + grayValue;
							}
						}


						// The working copy is written back as a new array so the chart picks up
						// the greyed palette.
						ColorModel.CustomPalette = palette.toArray();
						ColorModel.ModelStyle = ColorModels.CustomLinear;

						break;
				}
			}
		}

		/**
		 * setzt 3D-Settings im Diagramm des UltraChart-Objekts.
		 */
		protected void set3DSettings()
		{
			//Perpsektive 3D
			Transform3D.Scale = 60;
			Transform3D.XRotation = 120;
			Transform3D.YRotation = 000;
			Transform3D.Perspective = 0;
		}

		/**
		 * setzt 2D-Settings im Diagramm des UltraChart-Objektes.
		 * 
		 */
		protected virtual void Set2DSettings()
		{

		}

		//Standard-Schrift (Arial, 8,75 pt)
		protected readonly Font font = new Font("Arial", (float)8.75, FontStyle.Regular, GraphicsUnit.Point);
	}
}
