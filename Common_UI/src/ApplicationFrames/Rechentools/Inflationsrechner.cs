/*
 * Computes how an amount of money changes over a number of years at a fixed annual inflation rate,
 * and shows the result on four tabs. The first tab is an area chart of the value at the start of
 * each year. The second compares the starting amount with the final value in two columns. The
 * third plots historical yearly rates from a chosen start year together with their average, and
 * the fourth is a read-only table. Every input handler stores its value in a field and calls
 * fillGUI, which rebuilds all four views from those fields and keeps the tab control hidden until
 * the amount is above zero.
 */
using Common_Base.Application;
using Common_Core.UserConfig;
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Steema.TeeChart.Styles;
using Steema.TeeChart;
using Steema.TeeChart.Drawing;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Common_UI.ApplicationFrames.Rechentools {
    public partial class Inflationsrechner : ApplicationImplementation.Base.UIDetailmasken {
    
        /// <summary>
        /// Tabelle mit Inflationswerten
        /// </summary>
        private static readonly SortedList<int, double> mInflationsTabelle = new SortedList<int, double>() {
        {1960, 1.6}, {1961, 2.5}, {1962, 2.8}, {1963, 3.0}, {1964, 2.4}, {1965, 3.2}, {1966, 3.3}, {1967, 1.9},
        {1968, 1.6}, {1969, 1.8}, {1970, 3.6}, {1971, 5.2}, {1972, 5.4}, {1973, 7.1}, {1974, 6.9}, {1975, 6.0},
        {1976, 4.2}, {1977, 3.7}, {1978, 2.7}, {1979, 4.1}, {1980, 5.4}, {1981, 6.3}, {1982, 5.2}, {1983, 3.2},
        {1984, 2.5}, {1985, 2.0}, {1986, -0.1}, {1987, 0.2}, {1988, 1.2}, {1989, 2.8}, {1990, 2.6}, {1991, 3.7},
        {1992, 5.1}, {1993, 4.4}, {1994, 2.8}, {1995, 1.8}, {1996, 1.4}, {1997, 1.9}, {1998, 1.0}, {1999, 0.6},
        {2000, 1.4}, {2001, 1.9}, {2002, 1.5}, {2003, 1.0}, {2004, 1.7}, {2005, 1.5}, {2006, 1.6}, {2007, 2.3},
        {2008, 2.6}, {2009, 0.4}, {2010, 1.1}
                                                                                                            };

        /// <summary>
        /// Inflationsoptions Enumerationse
        /// </summary>
        private enum InflationsOption {
            /// <summary>
            /// Sets the direction of fillGUI's yearly step: Kaufkraft divides the value by (1 +
            /// rate) each year, and Preis multiplies it by (1 + rate).
            /// </summary>
            Kaufkraft,
            Preis
        }

        /// <summary>
        /// Gefüllt die Combobox mit den Jahren
        /// </summary>
        /// <returns>Gefüllte Combobox</returns>
        private static object[] fillCombo() {
            // One slot per table entry. SortedList keeps its keys in ascending order, so the combo
            // box lists the years from first to last. The items are boxed ints, which
            // cbJahr_SelectedIndexChanged later unboxes with an (Int32) cast.
            Object[] combobox = new Object[mInflationsTabelle.Count];
            for (int i = 0; i < mInflationsTabelle.Count; i++)
                combobox[i] = mInflationsTabelle.Keys[i];
            return combobox;
        }

        /// <summary>
        /// letzter Eintrag der Instanz mInflationsTabelle
        /// </summary>
        /// <returns></returns>
        private static int LetztesJahr() {
            // Because SortedList orders by key, the last index holds the latest year (2010 in the
            // shown table). An empty table would make the index -1 and throw, but the static table
            // always has entries.
            int zaehler = mInflationsTabelle.Count;
            return mInflationsTabelle.Keys[zaehler - 1];
        }


        /// <summary>
        /// Suche den hoestchten Prozentsatz in der Tabelle
        /// </summary>
        /// <returns></returns>
        private static double MaxRange() {
            // Starting at 0 keeps the result from ever being negative. For the shown table the
            // scan yields 7.1, which LineChartSettings rounds up to 8 for the y maximum.
            double inflation = 0;
            foreach (KeyValuePair<int, double> eintrag in mInflationsTabelle) {
                if (eintrag.Value > inflation) inflation = eintrag.Value;
            }
            return inflation;
        }
        /// <summary>
        /// Inflationsrechner
        /// </summary>
        public Inflationsrechner() {
            // Must run first, because every later line uses the controls it creates.
            InitializeComponent();
            registerKeyEventHandler(this);
            lblTitel.Text = "Inflations-Rechner";
            // Checking this button unchecks rbPreis in the same container, so both CheckedChanged
            // handlers run. Their fillGUI calls return at once because mInitGUI is still false,
            // and the mode ends up as Kaufkraft.
            rbKaufkraft.Checked = true;
            cbJahr.DataSource = fillCombo();
            ultraTabControl1.Visible = false;
            // fillGUI does no work until this point. The field is readonly, so this constructor
            // line is the only place it can become true.
            mInitGUI = true;
            // Assigning Value in code only displays the configured default rate and does not raise
            // Validated. mInflation is therefore filled by its own field initializer, which reads
            // the same setting.
            neInflation.Value = UserConfigManager.getInstance()
                .getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation();
            // mKaufpreis is still 0 here, so this call only keeps the tab control hidden.
            fillGUI();
        }


        /// <summary>
        /// Laufzeit in Jahren
        /// </summary>
        private int mLaufzeit = 10;

        /// <summary>
        /// Inflationsprozent
        /// </summary>
        private decimal mInflation = UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getInflation();

        /// <summary>
        /// mKaufpreis
        /// </summary>
        private decimal mKaufpreis;
        /// <summary>
        /// Auswahlmöglichkeiten identifiziert.
        /// </summary>

        private InflationsOption mInflationsopton;

        /// <summary>
        /// Aktuelles Jahr
        /// </summary>
        private readonly int mJahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

        /// <summary>
        /// Ausgewähltes Anfangsjahr der Inflationsentwicklung
        /// </summary>
        private int mSelectedJahr = 1990;

        /// <summary>
        /// Ob die GUI erstellt.
        /// </summary>
        private readonly bool mInitGUI;

        /// <summary>
        /// Identifiziert sind die Gui fertig . nutzung für eine einmalige Ausfuehrung der GUI
        /// </summary>
        private bool mGuiFertig = true;

        /// <summary>
        /// Zeichnet die Grafik
        /// </summary>
        private void fillGUI() {

            // mInitGUI blocks calls made during construction. mGuiFertig blocks any call that
            // arrives while a rebuild is still running.
            if (!mInitGUI) return;
            if (!mGuiFertig) return;
            // Cleared here and set back at the end of the method.
            mGuiFertig = false;
            // Only a positive amount produces results; 0, the starting value, leads to the else
            // branch and hides the tabs.
            if (mKaufpreis > 0) {
                ultraTabControl1.Visible = true;
                decimal lastyear = 0;
                // Feeds the grid directly and the area chart through a copy. The columns are year,
                // value at year start and value at year end, plus a fourth column for the yearly
                // change that depends on the mode.
                DataTable table = new DataTable();
                table.Columns.Add("Jahr", typeof(String));
                table.Columns.Add("Wert zu Jahresbeginn", typeof(decimal));
                table.Columns.Add("Wert zum Jahresende", typeof(decimal));

                // wenn die Index Inflation ausgewählt ist
                if (mInflationsopton == InflationsOption.Kaufkraft) {
                    // In this mode the values shrink, so for a positive rate the fourth column
                    // holds negative changes.
                    table.Columns.Add("Wertverlust", typeof(decimal));

                    // Start Preisberechnung
                    decimal startindex = mKaufpreis;

                    // One row per year from mJahr to mJahr + mLaufzeit - 1, giving mLaufzeit rows.
                    // A term of 0 or less adds no rows and leaves lastyear at 0.
                    for (int i = mJahr; i <= mJahr + mLaufzeit - 1; i++) {
                        // Aendert den Wert zum Jahresende
                        decimal endindex = startindex / (mInflation + 1);
                        // The rate is added to 1, so it acts as a fraction per year. Example with
                        // 1000, rate 0.02 and term 2: row one goes 1000 → 980.39 with diff -19.61,
                        // row two goes 980.39 → 961.17 with diff -19.22, and lastyear becomes
                        // 961.17.
                        decimal diff = endindex - startindex;

                        // The int year goes into the String column; DataTable converts it when the
                        // row is added.
                        table.Rows.Add(new object[] { i, startindex, endindex, diff });
                        // Carrying the end value into the next year compounds the rate.
                        startindex = endindex;

                        // Only the last iteration stores lastyear. That final end value is what
                        // ColumnchartSettings compares with the starting amount.
                        if (i == mJahr + mLaufzeit - 1) {
                            // Schliessen Kontostand Monat zum Jahresende
                            lastyear = startindex;
                        }
                    }
                }
                else {
                    // In this mode the values grow, so for a positive rate the fourth column holds
                    // gains.
                    table.Columns.Add("Wertgewinn", typeof(decimal));

                    // wenn die Preisindex Inflation ausgewählt ist
                    {
                        decimal startindex = mKaufpreis;
                        for (int i = mJahr; i <= mJahr + mLaufzeit - 1; i++) {
                            // Aendert den Wert zum Jahresende
                            decimal endindex = startindex * (mInflation + 1);
                            // Example with 1000, rate 0.02 and term 2: 1000 → 1020 with diff 20,
                            // then 1020 → 1040.40 with diff 20.40, so lastyear is 1040.40. A
                            // negative rate flips the sign of diff in either mode.
                            decimal diff = endindex - startindex;

                            table.Rows.Add(new object[] { i, startindex, endindex, diff });
                            startindex = endindex;

                            if (i == mJahr + mLaufzeit - 1) {
                                // Schliessen Kontostand Monat zum Jahresende
                                lastyear = startindex;
                            }
                        }
                    }
                    //Ende Preisberechnung

                }

                // chart receives the start-of-year values, chart2 only the two totals, and chart3
                // the historical rates from mSelectedJahr up to the table's last year, scaled to
                // the largest recorded rate.
                AreachartSettings(table, chart);
                ColumnchartSettings(mKaufpreis, lastyear, chart2, mInflationsopton);
                //chart3 
                DataTable Inflationswerte = GetInflationswerte(mSelectedJahr);
                LineChartSettings(mSelectedJahr, LetztesJahr(), MaxRange(), Inflationswerte, chart3);

                // The average is rounded to two places. String concatenation formats the double
                // using the current culture.
                double durchschnittswert = Durchschnitt(mSelectedJahr);
                lblDurchschnitt.Text = "Durchschnittliche \nInflationsentwicklung pro Jahr: \n" + durchschnittswert + " %";


                // DataBind applies the new schema before gridSettings, which reads the columns of
                // band 0.
                ultraGrid1.DataSource = table;
                ultraGrid1.DataBind();

                gridSettings(ultraGrid1);

            }
            else {
                // Hides all results while no positive amount has been entered.
                ultraTabControl1.Visible = false;
            }
            // Reopens fillGUI for the next input event.
            mGuiFertig = true;
        }

        /// <summary>
        /// Builds the one-row table that chart3 draws. Column Text holds the label Inflation,
        /// followed by one decimal column per year from anfangsjahr on, in ascending key order. For
        /// 2008 the result is columns Text, 2008, 2009, 2010 with the row Inflation, 2.6, 0.4, 1.1.
        /// A start year after the last key leaves only the Text column and its label.
        /// </summary>
        private static DataTable GetInflationswerte(int anfangsjahr) {
            DataTable table = new DataTable();
            table.Columns.Add("Text", typeof(String));
            IListJN<object> werte = new ListJN<object>();
            foreach (KeyValuePair<int, double> eintrag in mInflationsTabelle) {
                // Only years at or after the chosen start year become columns; each double is
                // converted to decimal to match the column type.
                if (eintrag.Key >= anfangsjahr) {
                    table.Columns.Add(eintrag.Key.ToString(), typeof(decimal));
                    werte.add(Convert.ToDecimal(eintrag.Value));
                }
            }

            // Reserves one extra slot so the label sits at index 0 and the values shift right by
            // one. The array length must equal the column count for Rows.Add.
            var list = new object[werte.size() + 1];
            list[0] = "Inflation";
            for (int i = 0; i < werte.size(); i++) {
                list[i + 1] = werte.get(i);
            }

            table.Rows.Add(list);

            return table;

        }

        /// <summary>
        /// Einstellungen für das Grid
        /// </summary>
        /// <param name="ultraGrid1"></param>
        private static void gridSettings(Infragistics.Win.UltraWinGrid.UltraGrid ultraGrid1) {
            // The grid is bound to a single band, so band 0 holds every column of the table.
            Infragistics.Win.UltraWinGrid.ColumnsCollection cols = ultraGrid1.DisplayLayout.Bands[0].Columns;

            for (int i = 0; i < cols.Count; i++) {
                //Setzt die Breite der Spalten
                if (i == 0) cols[0].Width = 45;
                else {
                    // Every column after the year carries amounts and gets the euro format with
                    // two decimals; the year column stays narrow at 45.
                    cols[i].Width = 200;
                    cols[i].Format = "#,##0.00 €";
                }
                cols[i].CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center;
            }

            // NoEdit on each row, together with AllowUpdate set to False below, leaves the grid
            // read-only.
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow datarow in ultraGrid1.Rows) {
                datarow.Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            }
            ultraGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;

            // Keeps a single column and row scroll region, matching the designer settings.
            ultraGrid1.DisplayLayout.MaxColScrollRegions = 1;
            ultraGrid1.DisplayLayout.MaxRowScrollRegions = 1;

        }


        /// <summary>
        /// Inflationswerte Durchschnitt
        /// </summary>
        /// <param name="anfangsjahr"></param>
        /// <returns></returns>
        private static double Durchschnitt(int anfangsjahr) {
            // Only years from anfangsjahr on are counted.
            int counter = 0;
            double sum = 0;

            foreach (KeyValuePair<int, double> eintrag in mInflationsTabelle) {
                if (eintrag.Key >= anfangsjahr) {
                    sum += eintrag.Value;
                    counter++;
                }
            }

            // Example for 2008: (2.6 + 0.4 + 1.1) / 3 ≈ 1.3667, rounded to 1.37. If no year
            // matches, counter is 0 and double division 0/0 gives NaN, which Math.Round returns
            // unchanged.
            double result = sum / counter;
            //rundet auf 2 Nachkommastellen
            result = Math.Round(result, 2);

            return result;
        }


        /// <summary>
        /// Einstellungen für das AreaChart
        /// </summary>
        /// <param name="table"></param>
        /// <param name="chart"></param>
        private static void AreachartSettings(DataTable table, Infragistics.Win.UltraWinChart.UltraChart chart) {
            // Works on a copy so that removing columns does not touch the table the grid shows.
            DataTable kopie = table.Copy();
            // After the first removal, the fourth column (loss or gain) slides into index 2, so
            // the second Remove takes it. Only year and start value remain.
            kopie.Columns.Remove(kopie.Columns[2]);
            kopie.Columns.Remove(kopie.Columns[2]);
            // The new name contains line breaks and becomes the label shown for the series.
            kopie.Columns[1].Caption = "Wert zu \n Jahresbeginn: \n";
            kopie.Columns[1].ColumnName = "Wert zu \n Jahresbeginn: \n";

            chart.DataSource = kopie;
            chart.DataBind();

            //Skaliert die Datentabelle auf und ab
            chart.Data.SwapRowsAndColumns = true;
            //Stellt den ChartTyp ein
            chart.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.AreaChart;

            //Diese Option aktiviert die Beschriftung der Y-Achse
            chart.Axis.Y.Labels.Visible = true;
            chart.Axis.X.Labels.Visible = true;
            chart.Axis.Z.Labels.Visible = false;
            chart.Axis.Z2.Labels.Visible = false;
            chart.Axis.X2.Labels.Visible = false;
            chart.Axis.Y2.Labels.Visible = false;

            //Konfiguriert die Anzeige der Axisbeschriftungen

            chart.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X.Labels.SeriesLabels.Visible = false;

            //Konfiguriert die Darstellung der Y Achse
            chart.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Automatic;
            chart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";

            //Setzt die Viereck chartposition
            chart.Transform3D.XRotation = 120;
            chart.Transform3D.YRotation = 0;

            //Findet den höchsten Wert um ihn an die Achsenhöhe anzupassen.
            double hoechsterwert = 0;
            // Scans the start values for the largest one. In Kaufkraft mode that is the first row
            // (the amount); in Preis mode it is the last row. The 1.2 factor adds 20 % headroom,
            // so a maximum of 1020 gives a top of 1224.
            for (int i = 0; i < (kopie.Rows.Count); i++) {
                double wert = Convert.ToDouble(kopie.Rows[i][1]);
                if (wert > hoechsterwert) hoechsterwert = wert;
            }
            hoechsterwert = hoechsterwert * 1.2;


            // This Custom setting replaces the Automatic range type set above, so RangeMin and
            // RangeMax take effect.
            chart.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom;
            chart.Axis.Y.RangeMin = 0;
            chart.Axis.Y.RangeMax = hoechsterwert;


            //X-Achsen
            chart.Axis.X.MajorGridLines.Visible = true;
            chart.Axis.X.MinorGridLines.Visible = true;
            //Y-Achsen
            chart.Axis.Y.MajorGridLines.Visible = true;
            chart.Axis.Y.MinorGridLines.Visible = true;
            chart.Border.Color = Color.Transparent;

            //Konfiguriert das AreaChart
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            // Draws the area's outline dashed and five units thick.
            chart.AreaChart.LineDrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            chart.AreaChart.LineThickness = 5;

            //Konfiguriert die Füllfarbe
            chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin;
            // A single green glass-sheen gradient fills the area under the CustomSkin model.
            paintElement1.Fill = Color.FromArgb(65, 167, 42);
            paintElement1.FillStopColor = Color.FromArgb(121, 183, 36);
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient;
            paintElement1.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.GlassSheen;
            chart.ColorModel.Skin.PEs.AddRange(new[] { paintElement1 });

            //ToolTip
            chart.Tooltips.Format = Infragistics.UltraChart.Shared.Styles.TooltipStyle.LabelPlusDataValue;
            chart.Tooltips.Display = Infragistics.UltraChart.Shared.Styles.TooltipDisplay.MouseMove;
            // This assignment replaces the LabelPlusDataValue format set two lines above, so the
            // custom FormatString decides what the tooltip shows.
            chart.Tooltips.Format = Infragistics.UltraChart.Shared.Styles.TooltipStyle.Custom;
            chart.Tooltips.FormatString = "<ITEM_LABEL><DATA_VALUE: #,##0.00 €>";
            chart.Tooltips.HighlightFillColor = Color.White;
        }


        /// <summary>
        /// Einstellungen für das ColumnChart
        /// </summary>
        /// <param name="kapital"></param>
        /// <param name="kapitalende"></param>
        /// <param name="chart2"></param>
        /// <param name="Inflationsopton"></param>
        private static void ColumnchartSettings(decimal kapital, decimal kapitalende, Infragistics.Win.UltraWinChart.UltraChart chart2, InflationsOption Inflationsopton) {
            // Draws two 3D columns, one for the starting amount and one for the final value.
            chart2.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.ColumnChart3D;


            chart2.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            chart2.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            chart2.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";
            chart2.ColumnChart3D.ColumnSpacing = 4;

            chart2.Border.Color = Color.Transparent;
            chart2.Legend.Visible = true;
            // Takes the legend entries from the row labels of the table built below.
            chart2.Legend.DataAssociation = Infragistics.UltraChart.Shared.Styles.ChartTypeData.ByLabels;
            chart2.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Top;
            chart2.Legend.BackgroundColor = Color.Transparent;
            chart2.Legend.BorderColor = Color.Transparent;
            chart2.Legend.Font = new Font("Microsoft Sans Serif", 9F);


            // A new 3D view object on every call replaces the previous Transform3D as a whole.
            Infragistics.UltraChart.Resources.Appearance.View3DAppearance appearance3d = new Infragistics.UltraChart.Resources.Appearance.View3DAppearance();
            appearance3d.Scale = 70;
            appearance3d.XRotation = 120;
            appearance3d.YRotation = 90;

            chart2.Transform3D = appearance3d;

            chart2.Axis.Y.Labels.Visible = true;
            chart2.Axis.X.Labels.Visible = false;
            chart2.Axis.Z.Labels.Visible = false;
            chart2.Axis.Z2.Labels.Visible = false;
            chart2.Axis.X2.Labels.Visible = false;
            chart2.Axis.Y2.Labels.Visible = false;

            //ToolTip
            chart2.Tooltips.Format = Infragistics.UltraChart.Shared.Styles.TooltipStyle.LabelPlusDataValue;
            chart2.Tooltips.Display = Infragistics.UltraChart.Shared.Styles.TooltipDisplay.MouseMove;
            chart2.Tooltips.FormatString = "<DATA_VALUE: #,##0.00 €>";

            //X-Achsen
            chart2.Axis.X.MajorGridLines.Visible = true;
            chart2.Axis.X2.MajorGridLines.Visible = true;
            chart2.Axis.X.MinorGridLines.Visible = false;

            //Y-Achsen
            chart2.Axis.Y.MajorGridLines.Visible = true;
            chart2.Axis.Y2.MajorGridLines.Visible = true;
            chart2.Axis.Y.MinorGridLines.Visible = false;

            //Z-Achsen
            chart2.Axis.Z.MajorGridLines.Visible = true;
            chart2.Axis.Z2.MajorGridLines.Visible = true;


            // Set the background color of the chart control itself.
            chart2.BackColor = System.Drawing.Color.White;

            //Konfiguriert die Füllfarben
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement2 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();


            chart2.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin;

            // The ColorModel style required for the skin to be applied rowwise on each series.
            chart2.ColorModel.Skin.ApplyRowWise = true;


            // With row-wise skinning, the first element colours the Kapitalwert row orange and the
            // second colours the future-value row blue.
            paintElement1.Fill = Color.FromArgb(255, 158, 13);
            paintElement2.Fill = Color.FromArgb(79, 130, 190);


            chart2.ColorModel.Skin.PEs.AddRange(new[] { paintElement1, paintElement2 });


            //Setzt den y-Maximum bis 120 % des Kapitals
            chart2.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom;
            chart2.Axis.Y.RangeMin = 0;
            // The top of the axis is 1.2 times the larger of the two amounts. For Kaufkraft, 1000
            // and 961.17 give 1200; for Preis, 1000 and 1040.40 give 1248.48.
            if (kapitalende < kapital) chart2.Axis.Y.RangeMax = Convert.ToDouble(kapital) * 1.2;
            else chart2.Axis.Y.RangeMax = Convert.ToDouble(kapitalende) * 1.2;

            //erzeugt die Datentabelle
            DataTable table = new DataTable();
            // Two rows, one per column: a text label used by the legend and the decimal amount.
            table.Columns.Add("Chart-Bezeichnung", typeof(String));
            table.Columns.Add("Kapitalwert", typeof(decimal));
            //erste Spalte
            table.Rows.Add(new object[] { "Kapitalwert", kapital });

            //zweite Spalte
            if (Inflationsopton == InflationsOption.Kaufkraft) { table.Rows.Add(new object[] { "zukünftige Kaufkraft", kapitalende }); }
            else { table.Rows.Add(new object[] { "zukünftiger Preis", kapitalende }); }

            // Moves the y-axis labels 30 pixels to the left.
            chart2.Axis.Y.Labels.LabelStyle.Dx = -30;



            // Binds the data last, after all axis, legend and colour settings are in place.
            chart2.DataSource = table;
            chart2.DataBind();
        }


        /// <summary>
        /// Einstellungen für das Linechart
        /// </summary>
        /// <param name="Anfangsjahr"></param>
        /// <param name="Endejahr"></param>
        /// <param name="rangeMax"></param>
        /// <param name="dataTable"></param>
        /// <param name="chart3"></param>
        private static void LineChartSettings(int Anfangsjahr, int Endejahr, double rangeMax, DataTable dataTable, Infragistics.Win.UltraWinChart.UltraChart chart3) {
            // Draws the historical rates as an area chart; the single row of the table becomes one
            // series across the year columns.
            chart3.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.AreaChart;
            chart3.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.0 >%";
            chart3.Axis.Y.Labels.Visible = true;
            chart3.Axis.X.Labels.Visible = false;
            chart3.Axis.Z.Labels.Visible = false;
            chart3.Axis.Z2.Labels.Visible = false;
            chart3.Axis.X2.Labels.Visible = false;
            chart3.Axis.Y2.Labels.Visible = false;
            chart3.Axis.X.Labels.SeriesLabels.Visible = false;

            //Setze Maximum 
            chart3.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom;
            chart3.Axis.Y.RangeMin = 0;
            // Ceiling rounds the largest rate up to a whole percent, so 7.1 becomes 8.
            chart3.Axis.Y.RangeMax = Math.Ceiling(rangeMax);

            //Teilt den Display in bestimmten Abstaenden
            chart3.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Percentage;
            // Together with the interval of 1, this places ticks at every whole percent.
            chart3.Axis.Y.TickmarkPercentage = 1;
            chart3.Axis.Y.TickmarkInterval = 1;
            chart3.Axis.Y.TickmarkIntervalType = Infragistics.UltraChart.Shared.Styles.AxisIntervalType.Number;

            //X-Achsen
            chart3.Axis.X.MajorGridLines.Visible = false;
            chart3.Axis.X.MinorGridLines.Visible = false;

            //Y-Achsen
            chart3.Axis.Y.MajorGridLines.Visible = false;
            chart3.Axis.Y.MinorGridLines.Visible = false;

            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement = new Infragistics.UltraChart.Resources.Appearance.PaintElement();

            chart3.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin;

            chart3.ColorModel.Skin.ApplyRowWise = false;

            paintElement.Fill = Color.FromArgb(255, 158, 13);
            paintElement.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient;
            paintElement.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.GlassSheen;

            chart3.ColorModel.Skin.PEs.AddRange(new[] { paintElement });

            //Update axis' label fonts 

            chart3.Axis.Y.Labels.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F);

            chart3.Tooltips.Format = Infragistics.UltraChart.Shared.Styles.TooltipStyle.Custom;
            chart3.Tooltips.FormatString = "<ITEM_LABEL>:<DATA_VALUE: #,##0.0 >%";
            chart3.Tooltips.HighlightFillColor = Color.White;

            //Vergrößerung der Achsenabstände
            chart3.Axis.X.Extent = 30;
            chart3.Axis.Y.Extent = 30;

            chart3.Border.Color = System.Drawing.Color.Black;


            //Jahresbeschriftungen
            string anjahr = Anfangsjahr.ToString();
            string endejahr = Endejahr.ToString();
            // chart3 hides its X labels, so two boxes at fixed pixel positions near the lower left
            // and lower right of the 400-pixel-wide chart show the first and last year instead.
            Infragistics.UltraChart.Resources.Appearance.BoxAnnotation myAnnotation = new Infragistics.UltraChart.Resources.Appearance.BoxAnnotation();
            myAnnotation.Height = -1;
            myAnnotation.Location.Column = 0;
            myAnnotation.Location.LocationX = 57;
            myAnnotation.Location.LocationY = 240;
            myAnnotation.Location.Row = 0;
            myAnnotation.Location.Type = Infragistics.UltraChart.Shared.Styles.LocationType.Pixels;
            myAnnotation.Location.ValueX = 0;
            myAnnotation.Location.ValueY = 0;
            myAnnotation.Text = anjahr;
            myAnnotation.TextStyle.HorizontalAlign = System.Drawing.StringAlignment.Center;
            myAnnotation.Width = -1;
            myAnnotation.FillColor = Color.White;

            Infragistics.UltraChart.Resources.Appearance.BoxAnnotation myAnnotation2 = new Infragistics.UltraChart.Resources.Appearance.BoxAnnotation();
            myAnnotation2.Height = -1;
            myAnnotation2.Location.Column = 0;
            myAnnotation2.Location.LocationX = 370;
            myAnnotation2.Location.LocationY = 240;
            myAnnotation2.Location.Row = 0;
            myAnnotation2.Location.Type = Infragistics.UltraChart.Shared.Styles.LocationType.Pixels;
            myAnnotation2.Location.ValueX = 0;
            myAnnotation2.Location.ValueY = 0;
            myAnnotation2.Text = endejahr;
            myAnnotation2.TextStyle.HorizontalAlign = System.Drawing.StringAlignment.Center;
            myAnnotation2.Width = -1;
            myAnnotation2.FillColor = Color.White;

            // Both year boxes are added before binding so they are drawn with the data.
            chart3.Annotations.Annotations.Add(myAnnotation);
            chart3.Annotations.Annotations.Add(myAnnotation2);

            //Stellt Datenquelle bereit
            chart3.DataSource = dataTable;
            // Binds the one-row table from GetInflationswerte.
            chart3.DataBind();
        }

        /// <summary>
        /// RadioButton für Kaufkraft wird gewählt
        /// </summary>
        private void rbKaufkraft_CheckedChanged(object sender, EventArgs e) {
            // Checking one radio button unchecks the other, so both handlers run on every switch.
            // Each sets the same mode, and fillGUI runs once per handler.
            if (rbKaufkraft.Checked) {
                mInflationsopton = InflationsOption.Kaufkraft;
            }
            else {
                mInflationsopton = InflationsOption.Preis;
            }
            fillGUI();
        }

        /// <summary>
        /// RadioButton für Preis wird gewählt
        /// </summary>
        private void rbPreis_CheckedChanged(object sender, EventArgs e) {
            if (rbPreis.Checked) {
                mInflationsopton = InflationsOption.Preis;
            }
            else {
                mInflationsopton = InflationsOption.Kaufkraft;
            }
            fillGUI();
        }

        /// <summary>
        /// Window wird geschlossen
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e) {
            // Closes the form; the results are not stored anywhere.
            Close();
        }

        /// <summary>
        /// Combobox mit dem Anfangsjahr wird verändert
        /// </summary>
        private void cbJahr_SelectedIndexChanged(object sender, EventArgs e) {
            // The items are the boxed ints from fillCombo, so the unboxing cast matches them. The
            // new start year changes chart3, its year boxes and the average label.
            mSelectedJahr = (Int32)(cbJahr.Value);
            fillGUI();
        }

        /// <summary>
        /// An empty text keeps the chart from showing its message when it receives data it cannot
        /// draw.
        /// </summary>
        private void chart3_InvalidDataReceived(object sender, Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventArgs e) {
            e.Text = "";
        }

        private void chart2_InvalidDataReceived(object sender, Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventArgs e) {
            //unterdrueckt das Invalid Datensymbol
            e.Text = "";
        }

        private void chart_InvalidDataReceived(object sender, Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventArgs e) {
            //unterdrueckt das Invalid Datensymbol
            e.Text = "";

        }

        /// <summary>
        /// TextBox neKapital verändert
        /// </summary>
        private void neKapital_Validated(object sender, EventArgs e) {
            // Validated fires after the field loses focus and passes validation, so results are
            // recalculated on leaving the field, not on each keystroke.
            mKaufpreis = neKapital.Value;
            fillGUI();
        }
        /// <summary>
        /// TextBox neInflation verändert
        /// </summary>
        private void neInflation_Validated(object sender, EventArgs e) {
            // The rate is stored as entered; fillGUI adds it to 1 as a yearly fraction.
            mInflation = (decimal)neInflation.Value;
            fillGUI();
        }

        /// <summary>
        /// TextBox nelaufzeit verändert
        /// </summary>
        private void nelaufzeit_Validated(object sender, EventArgs e) {
            // The term sets how many yearly rows fillGUI produces.
            mLaufzeit = (Int32)nelaufzeit.Value;
            fillGUI();
        }
    }
}
