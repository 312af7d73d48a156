using System;
using System.Drawing;
using System.Windows.Forms;
using Steema.TeeChart;
using Steema.TeeChart.Styles;
using EvraRia.Collection.Interfaces;
using Common_Base.Application;
using Common_Base.Types.Finance;
using EvraRia.Collection;
using Common_Base_Calc.Types.Finance;
using System.Drawing.Drawing2D;

namespace Common_Base.Charting.ChartUtil
{
	public partial class ChartFactory
	{
		/// <summary>
		/// Erzeuge einen multibar Chart, der die beiden RenditeItemns einer IListJN<RenditevergleichItem> darstellt
		/// </summary>
		/// <param name="list"></param>
		/// <returns></returns>
		public static Steema.TeeChart.Chart createBarChartRenditeVergleich(IListJN<RenditevergleichItem> list) 
		{
			Bar bar1 = new Bar();
			Bar bar2 = new Bar();
			Bar bar3 = new Bar();

			Chart teeChart = createDefaultChart();

			//Chartart und Farbe für Bar1 (Rendite nach Steuer der alternativen Kapitalanlage) einstellen
			bar1.MultiBar = MultiBars.Stacked;
			bar1.Marks.Visible = false;
			bar1.Brush.Color = ChartFactory.getGelbOrange();
			bar1.Title = "Rendite nach Steuer (alternative Kapitalanlage)";

			//Chartart und Farbe für Bar2 (Rendite nach Steuer des Vorsorgeprodukts) einstellen
			bar2.MultiBar = MultiBars.Stacked;
			bar2.Marks.Visible = false;
			bar2.Title = "Rendite nach Steuer (Vorsorgeprodukt)";
			bar2.Brush.Color = ChartFactory.getBlau();

			//Chartart und Farbe für Bar3 (Abgeltungsteuer der alternativen Kapitalanlage) einstellen
			bar3.MultiBar = MultiBars.Stacked;
			bar3.Marks.Visible = false;
			bar3.Title = "Abgeltungsteuer (alternative Kapitalanlage)";
			bar3.Brush.Color = ChartFactory.getSteuerersparnis();

			//verschiedene Werte (bei 2 Produkten 4 Werte) zu den Balken hinzufuegen
			int index = 0;
			// Each item yields two x-slots: slot index holds only the pension product's net return
			// (bar2), slot index+1 holds the alternative's net return plus its flat tax (bar1 and
			// bar3 stacked). Zeros keep the three stacked series aligned on the same x values;
			// item 0 uses x 0 and 1, item 1 uses x 2 and 3.
			foreach(RenditevergleichItem item in list)
			{
				bar1.Add(index, 0);	//Bar 1 (Nettorendite alt. Anlage)
				bar1.Add(index + 1, (double)item.getNettorendite());
				bar3.Add(index, 0);		//Bar 3 (Abgeltungsteuer alt. Anlage)
				bar3.Add(index + 1, (double)item.getAbgeltungsteuer());
				// bar2 and bar1 are both fed getNettorendite() of the same item, so the product
				// bar and the alternative bar show the same net value, one at each slot.
				bar2.Add(index, (double)item.getNettorendite());//Bar 2 (Vorsorgeprodukt)
				bar2.Add(index + 1, 0);
				index = index + 2;
			}
			//Eigenschaften des Charts setzen
			teeChart.Series.Add(bar2);

			// Series order sets stacking order: bar1 (net return) is added before bar3, so the
			// flat tax sits on top of the net return in the alternative's bar.
			teeChart.Series.Add(bar1);
			teeChart.Series.Add(bar3);

			//Legende hinzufuegen und x-Achse einstellen
			teeChart.Legend.Visible = true;
			// Increment 1 keeps a tick at every integer x, so each of the custom labels added
			// below gets its own slot.
			teeChart.Axes.Bottom.Increment = 1;				
			teeChart.Axes.Bottom.MinorTicks.Visible = false;
			teeChart.Axes.Bottom.Visible = true;
			teeChart.Axes.Bottom.AxisPen.Width = 0;
			teeChart.Axes.Bottom.Labels.MultiLine = true;

			//x-Achsenbeschriftung definieren
			teeChart.Axes.Bottom.Labels.Items.Clear();
			// Label indices must follow the same 0,2,4 stepping as the data loop above, or labels
			// land under the wrong bars.
			index = 0;
			foreach(RenditevergleichItem item in list)
			{
				// The rate is rounded to 4 decimals before the percent format, which shows 2
				// decimals of percent; 0.034567 becomes 0.0346 and prints as 3.46 %.
				teeChart.Axes.Bottom.Labels.Items.Add(index, item.getProduktname() + "\n"	//2 WerteGruppen
						+ (string.Format("{0:0.00 %}", System.Math.Round(item.getNettorendite(), 4, MidpointRounding.AwayFromZero))));
				// The alternative's label shows the gross return while its bar height is net
				// return plus flat tax.
				teeChart.Axes.Bottom.Labels.Items.Add(index + 1, "alt. Anlage\n" 
						+ (string.Format("{0:0.00 %}", System.Math.Round(item.getBruttorendite(), 4, MidpointRounding.AwayFromZero))));
				index = index + 2;
			}

			//Spalten und Wände nicht sichtbar machen und beliebige Farbe fuer Hintergrund waehlen			
			teeChart.Axes.Left.Visible = false;
			teeChart.Walls.Visible = false;
			// Alpha 0 makes the panel fully transparent so the host form's background shows
			// through.
			teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

			return teeChart;
		}
		/// <summary>
		/// Builds stacked bars per year: existing coverage, existing over-coverage, coverage and
		/// over-coverage from annuity and capital products, and the remaining gap. A series only
		/// enters the chart once it receives a nonzero value (see addValueAndBar), so empty
		/// categories stay out of the legend.
		/// </summary>
		public static Steema.TeeChart.Chart createVersorgungslueckeNachUmsetzungChart(IListJN<VersorgungsLueckeNachUmsetzung> versorgungslueckeTabelle)
		{
			Chart teeChart = createDefaultChart();

			//Bars definieren
			Bar bestehendeVersKK = new Bar();
			Bar bestehendeUeberVersKK = new Bar();
			Bar rentenplus = new Bar();
			Bar rentenplusUeber = new Bar();
			Bar kapitalplus = new Bar();
			Bar kapitalplusUeber = new Bar();
			Bar luecke = new Bar();

			//Titles der einzelnen Bars setzen
			bestehendeVersKK.Title = "Deckung mit bestehender Versorgung";
			bestehendeUeberVersKK.Title = "bestehende Überversorgung";
			rentenplus.Title = "Deckung mit Rentenprodukten";
			rentenplusUeber.Title = "Überversorgung mit Rentenprodukten";
			kapitalplus.Title = "Deckung mit Kapitalprodukten";
			kapitalplusUeber.Title = "Überversorgung Kapitalprodukte";
			luecke.Title = "Versorgungslücke";

			//Farben setzen
			bestehendeVersKK.Brush.Color = getBlau();
			bestehendeVersKK.MultiBar = MultiBars.Stacked;
			bestehendeVersKK.Marks.Visible = false;

			bestehendeUeberVersKK.Brush.Color = getBlau();
			bestehendeUeberVersKK.MultiBar = MultiBars.Stacked;
			bestehendeUeberVersKK.Marks.Visible = false;
			bestehendeUeberVersKK.Brush.Style = HatchStyle.WideDownwardDiagonal;
			bestehendeUeberVersKK.Brush.ForegroundColor = Color.White;

			rentenplus.Brush.Color = getUmgesetzteRentenProdukte();
			rentenplus.MultiBar = MultiBars.Stacked;
			rentenplus.Marks.Visible = false;

			rentenplusUeber.Brush.Color = getUmgesetzteRentenProdukte();
			rentenplusUeber.MultiBar = MultiBars.Stacked;
			rentenplusUeber.Marks.Visible = false;
			rentenplusUeber.Brush.Style = HatchStyle.WideDownwardDiagonal;
			rentenplusUeber.Brush.ForegroundColor = Color.White;

			kapitalplus.Brush.Color = getUmgesetzteKapitalProdukte();
			kapitalplus.MultiBar = MultiBars.Stacked;
			kapitalplus.Marks.Visible = false;

			kapitalplusUeber.Brush.Color = getUmgesetzteKapitalProdukte();
			kapitalplusUeber.MultiBar = MultiBars.Stacked;
			kapitalplusUeber.Marks.Visible = false;
			kapitalplusUeber.Brush.Style = HatchStyle.WideDownwardDiagonal;
			kapitalplusUeber.Brush.ForegroundColor = Color.White;

			luecke.Brush.Color = getGelbOrange();
			luecke.MultiBar = MultiBars.Stacked;
			luecke.Marks.Visible = false;

			//Achseneinstellungen
			teeChart.Axes.Left.Automatic = true;
			// MaximumOffset leaves 25 pixels above the tallest stack.
			teeChart.Axes.Left.MaximumOffset = 25;

			//Legende nach rechts positionieren
			teeChart.Legend.Alignment = LegendAlignments.Right;
			teeChart.Legend.LegendStyle = LegendStyles.Series;

			//Chartflaeche durchsichtig
			teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

			//fuer jedes Jahr im Renteneintrittsalter..
			for(int i = 0; i<versorgungslueckeTabelle.size();i++)
			{
				VersorgungsLueckeNachUmsetzung dtwv = versorgungslueckeTabelle.get(i);
				//Jahr holen
				Decimal jahr = new Decimal(dtwv.getJahr());

				Decimal bestehendeVersKKWert = dtwv.getAltersDeckungBestehendeVersorgung();
				// A zero base value is lifted to 0.0001 so the bottom series always joins the
				// chart and stays first in stacking order; the bar is too small to see.
				if(bestehendeVersKKWert == new Decimal(0))
					bestehendeVersKKWert = new decimal(0.0001);

				// Call order per year is the stack order, bottom to top, because series are added
				// to the chart in the order they first get a nonzero value.
				ChartFactory.addValueAndBar(teeChart, bestehendeVersKK, jahr, bestehendeVersKKWert);
				ChartFactory.addValueAndBar(teeChart, bestehendeUeberVersKK, jahr, dtwv.getAltersUeberversorgungBestehendeVersorgung());

				//neue Rentenbaustein auf dieses Jahr
				ChartFactory.addValueAndBar(teeChart, rentenplus, jahr, dtwv.getAltersDeckungRentenprodukte());

				//und Überversorgung
				ChartFactory.addValueAndBar(teeChart, rentenplusUeber, jahr, dtwv.getAltersUeberversorgungRentenprodukte());

				//neuen Kapitalbaustein zu diesem Balken
				ChartFactory.addValueAndBar(teeChart, kapitalplus, jahr, dtwv.getAltersDeckungKapitalprodukte());

				//+ Überversorgung
				ChartFactory.addValueAndBar(teeChart, kapitalplusUeber, jahr, dtwv.getAltersUeberversorgungKapitalprodukte());

				//Wert der verbleibenden Versorgungslücke pro Jahr
				ChartFactory.addValueAndBar(teeChart, luecke, jahr, dtwv.getVersorgungsluecke());

			}
			
			return teeChart;

		}

		/// <summary>
		/// Every year's value goes into the bar, zeros included, so all series keep the same x
		/// positions for stacking. The series is added to the chart at most once, on its first
		/// nonzero value; a series with only zeros never appears.
		/// </summary>
		private static void addValueAndBar(Chart chart, Bar bar, decimal jahr, decimal wert)
		{
			//Der Balken wird erst in den Chart aufgenommen, sobald er einen Wert ungleich 0 hat
			bar.Add((double)jahr, (double)wert);

			if(wert != new decimal(0) && chart.Series.IndexOf(bar) < 0)
			{
				chart.Series.Add(bar);
			}
		}
		
		/// <summary>
		/// Erzeuge einen Chart zu allen spezifizierten Jahren.
		/// <para>Im Chart wird die aktuelle Versorgungslücke einer Person angezeigt</para>
		/// Falls die aktuelle Versorgung ausreicht (also abzgl. des Bedarfs keine Lücke vorhanden ist)
		/// wird dennoch eine Überversorgung angezeigt.
		/// </summary>
		/// <param name="lueckeAlleJahre">"Deckung", also (Bedarf - Vermoegen) als Höhe der Balken.</param>
		/// <param name="altersDeckungBestehendeVersorgungAlleJahre">Deckung der Versorgung durch Vermögen als Hoehe der Balken.</param>
		/// <param name="monatsWerte">soll der Chart die Monatswerte darstellen oder die Jahreswerte, Monatswerte = jahreswerte / 12</param>
		/// <returns>Chart mit gestapelten Balken pro Jahr.</returns>
		public static Steema.TeeChart.Chart createVersorgungslueckeChart(IListJN<BetragDatum> lueckeAlleJahre, 
																		 IListJN<BetragDatum> altersDeckungBestehendeVersorgungAlleJahre,
																		 IListJN<BetragDatum> altersUeberversorgungBestehendeVersorgungAlleJahre, 
																		 bool monatsWerte, bool showLuecke, bool showAltersDeckungBestehendeVersorgung, bool showAltersUeberversorgungBestehendeVersorgung)
		{
			//Bars definieren
			Bar luecke = new Bar();
			Bar bestehendeVersKK = new Bar();
			Bar bestehendeUeberVersKK = new Bar();				
			
			//Chart erzeugen (fuer Defaulteinstellungen)
			Chart teeChart = createDefaultChart();
			
			//Falls ueberschrieben -> Monatswerte anzeigen
			int normal = 12;
			// normal divides yearly amounts: 12 for monthly values (12000 per year gives 1000), 1
			// for yearly values.
			if(!monatsWerte)
				normal = 1;
			
			//fuer jedes Jahr im Renteneintrittsalter..
			for(int i = 0; i < lueckeAlleJahre.size(); i++)
			{
				//Balken anzeigen ausser showLuecke=false
				if(showLuecke)
				luecke.Add(lueckeAlleJahre.get(i).getJahr(), Math.Max((double) lueckeAlleJahre.get(i).getBetragswert()/normal, (double) 0));

				//Balken anzeigen ausser showDeckung=false
				if(showAltersDeckungBestehendeVersorgung)
				bestehendeVersKK.Add(altersDeckungBestehendeVersorgungAlleJahre.get(i).getJahr(), (double) altersDeckungBestehendeVersorgungAlleJahre.get(i).getBetragswert()/normal);

				//Balken anzeigen ausser showUeberversorgung=false
				if(showAltersUeberversorgungBestehendeVersorgung)
				bestehendeUeberVersKK.Add(altersUeberversorgungBestehendeVersorgungAlleJahre.get(i).getJahr(), (double) altersUeberversorgungBestehendeVersorgungAlleJahre.get(i).getBetragswert()/normal);
			}
			
			//Charttitles setzen und zeichenen
			bestehendeVersKK.Title = "Deckung mit bestehender Versorgung";
			bestehendeVersKK.Brush.Color = getBlau();
			bestehendeVersKK.MultiBar = MultiBars.Stacked;
			bestehendeVersKK.Marks.Visible = false;
			
			bestehendeUeberVersKK.Title = "bestehende Überversorgung";
			bestehendeUeberVersKK.Brush.Color = getBlau();
			bestehendeUeberVersKK.Brush.Style = HatchStyle.WideDownwardDiagonal;
			bestehendeUeberVersKK.Brush.ForegroundColor = Color.White;
			bestehendeUeberVersKK.MultiBar = MultiBars.Stacked;
			bestehendeUeberVersKK.Marks.Visible = false;
			

			luecke.Title = "Versorgungslücke";
			luecke.Brush.Color = getGelbOrange();
			luecke.MultiBar = MultiBars.Stacked;
			luecke.Marks.Visible = false;
			
			//Achseneinstellungen
			teeChart.Axes.Left.Automatic = true;
			teeChart.Axes.Left.MaximumOffset = 25;

			// Series added in this order stack coverage at the bottom, over-coverage above it, and
			// the gap on top. Hidden series are neither filled nor added.
			if(showAltersDeckungBestehendeVersorgung)
			teeChart.Series.Add(bestehendeVersKK);

			if(showAltersUeberversorgungBestehendeVersorgung)
			teeChart.Series.Add(bestehendeUeberVersKK);

			if(showLuecke)
			teeChart.Series.Add(luecke);
			
			//Chartfläche durchsichtig
			teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
			
			//Legende nach rechts positionieren
			teeChart.Legend.Alignment = LegendAlignments.Right;
			teeChart.Legend.LegendStyle = LegendStyles.Series;
			
			return teeChart;
		}
		
		/// <summary>
		/// Erzeugt ein Balkendiagramm mit dem Nettoeinkommen und dem Rentenbedarf des Mandanten
		/// im aktuellen Jahr sowie dem Rentenbedarf im Rentenbeginnjahr.
		/// </summary>
		/// <param name="nettoeinkommen">Nettoeinkommen in Monaten</param>
		/// <param name="rentenbedarfAktuellesJahr">aktueller Rentenbdedarf der Person</param>
		/// <param name="rentenbedarfRentenBeginnjahr">Rentenbedarf nach Rentenbeginnjahr</param>
		/// <param name="rentenbeginnjahr">Rentenbeginnjahr des Mandanten</param>
		/// <returns></returns>
		public static Steema.TeeChart.Chart createRentenbedarfChart(Decimal nettoeinkommen, Decimal rentenbedarfAktuellesJahr, Decimal rentenbedarfRentenBeginnjahr, int rentenbeginnjahr)
		{
			Steema.TeeChart.Styles.Bar nettoEinkommenChart = new Steema.TeeChart.Styles.Bar();
			Steema.TeeChart.Styles.Bar rentenbedarfChart = new Steema.TeeChart.Styles.Bar();
			Steema.TeeChart.Chart chart = createDefaultChart();
			
			//Balken anzeigen
			nettoEinkommenChart.Add(0, (double)nettoeinkommen, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString(), getBlau());
			nettoEinkommenChart.Add(1, (double)rentenbedarfAktuellesJahr, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString(), getGelbOrange());
			nettoEinkommenChart.Add(2, (double)rentenbedarfRentenBeginnjahr, "" + rentenbeginnjahr, getGelbOrange());

			//Charttitles setzen und zeichenen
			nettoEinkommenChart.Title = "Nettoeinkommen p.M.";
			nettoEinkommenChart.Brush.Color = getBlau();
			nettoEinkommenChart.Marks.Visible = false;
			nettoEinkommenChart.MultiBar = MultiBars.Stacked;

			// The second series holds only zeros and adds no height; with the first series it lets
			// the legend show both entries, Nettoeinkommen blue and Rentenbedarf orange.
			rentenbedarfChart.Add(0, 0, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString(), getBlau());
			rentenbedarfChart.Add(1, 0, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString(), getGelbOrange());
			rentenbedarfChart.Add(2, 0, "" + rentenbeginnjahr, getGelbOrange());
			
			rentenbedarfChart.Title = "Rentenbedarf p.M.";
			rentenbedarfChart.Brush.Color = getGelbOrange();
			rentenbedarfChart.Marks.Visible = false;
			rentenbedarfChart.MultiBar = MultiBars.Stacked;
			
			//Charts hinzufuegen
			chart.Series.Add(nettoEinkommenChart);
			chart.Series.Add(rentenbedarfChart);
			
			//Legende nach rechts positionieren
			chart.Legend.Alignment = LegendAlignments.Right;
			chart.Legend.LegendStyle = LegendStyles.Series;
			
			//Chartfläche durchsichtig
			chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
			
			return chart;
		}

		/// <summary>
		/// Erzeuge einen Chart welcher die Differenz der Einnahmen aus GGF und Steuerersparnis der BAV pro Jahr
		/// für ein aufgeschobenen GGF-Rentenmodell darstellt.
		/// </summary>
		/// <param name="differenzGGFMitBAVVorsorgeaufwendungen"></param>
		/// <param name="monatswerte">soll der Chart die Monatswerte darstellen oder die Jahreswerte, Monatswerte = jahreswerte / 12</param>
		/// <returns></returns>
		public static Steema.TeeChart.Chart createDifferenzGGFMitBAVVorsorgeaufwendungenChart(IListJN<BetragDatum> differenzGGFMitBAVVorsorgeaufwendungen,
																							  bool monatswerte)
		{
			Bar bar = new Bar();			
			String pMOderPA;

			// Daten für das Diagramm setzen
			Chart teeChart = createDefaultChart();

			if(monatswerte)
			{
				pMOderPA = " p.M.";
			}
			else
			{
				pMOderPA = " p.a.";
			}

			BetragDatum betragHilf;
			// Same divisor rule as in the coverage chart: 12 for monthly, 1 for yearly.
			int normal = 12;
			if(!monatswerte)
				normal = 1;
			for(int i = 0; i < differenzGGFMitBAVVorsorgeaufwendungen.size(); i++)
			{
				betragHilf = differenzGGFMitBAVVorsorgeaufwendungen.get(i);
				
				bar.Add(betragHilf.getJahr(), (double) betragHilf.getBetragswert()/normal);
				// The title is set again on every pass but always to the same text; on an empty
				// list the title is never set.
				bar.Title = "Differenz Vorsorgeaufwendungen" + pMOderPA;
			}

			//Eigenschaften setzen
			bar.Brush.Color = getGelbOrange();
			bar.Marks.Visible = false;
			//Achseneinstellungen
			teeChart.Axes.Left.Automatic = true;
			teeChart.Axes.Left.MaximumOffset = 25;

			teeChart.Series.Add(bar);
			
			//Legende links positionieren
			teeChart.Legend.Alignment = LegendAlignments.Left;
			teeChart.Legend.LegendStyle = LegendStyles.Series;
			
			//Chartfläche durchsichtig
			teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
			
			return teeChart;
		}
		
		/// <summary>
		/// Erzeugt einen Balkendiagramm mit der für die SER bzw. für die 342€-Regelung gültigen Steigerung 
		/// um 5% des Produktes von 30% von 20% des Kapitals, dass innerhalb von 5 Jahren (rentenbeginnjahr - 5)
		/// angesammelt worden ist.
		/// </summary>
		/// <param name="liste">Liste mit 6 KeyValuePairs. Der KEY enthält die Bearbeitungsschritte (0-100%) und der VALUE die dazugehörigen Kapitalwerte</param>
		/// <returns>Chart mit 6 Balken mit jweils einem Jahr fuer jeden Balken</returns>
		public static Steema.TeeChart.Chart createBarChartSERWiederanlageKapital(IListJN<KeyValuePairJN<decimal, decimal> > liste)
		{
      Steema.TeeChart.Styles.Bar kapitalEntwicklung = new Steema.TeeChart.Styles.Bar();
			// Daten für das Diagramm setzen
			Steema.TeeChart.Chart teeChart = createDefaultChart();
			// Werte und X-Achsenbeschriftung setzen			
      
			foreach(KeyValuePairJN<decimal, decimal> item in liste)	
			{
				// The key is a fraction from 0 to 1 used as x value and label; P0 formats 0.2 as
				// 20 % with no decimals.
				kapitalEntwicklung.Add((double)item.Key, (double)item.Value, item.Key.ToString("P0"));
			}
			
			//Balken erzeugen
			kapitalEntwicklung.Title = "Kapital";
			kapitalEntwicklung.MultiBar = MultiBars.Stacked;
			kapitalEntwicklung.Brush.Color = getBlau();
			kapitalEntwicklung.Marks.Visible = false;

			//Chart hinzufügen
			teeChart.Series.Add(kapitalEntwicklung);
           
			//Kosmetika
			teeChart.Legend.Visible = false;
			teeChart.Axes.Left.Grid.Visible = false;
			teeChart.Axes.Bottom.Grid.Visible = false;					
			teeChart.Walls.Back.Pen.Visible = false;		
			// Increment 1 on fraction keys from 0 to 1 gives steps of whole units, so only the
			// ends of the range get automatic ticks; the per-point labels carry the step names.
			teeChart.Axes.Bottom.Increment = 1;			
			teeChart.Axes.Left.Labels.ValueFormat = "#,##0.### €";
			teeChart.Axes.Bottom.Labels.ValueFormat = "###0 %";
			
			//x-Achsenbeschriftung definieren
			teeChart.Axes.Bottom.Labels.Items.Clear();			
			
			teeChart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

			return teeChart;
		}


	}

}
