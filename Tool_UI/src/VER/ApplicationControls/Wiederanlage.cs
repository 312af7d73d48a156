/*
 * Shows the current year's total tax saving, and, for three configured returns, the capital from
 * reinvesting it and the capital lost when reinvestment is delayed. DataUpdated rebuilds the tab
 * from the customer: it recomputes the saving through SteuerersparnisService, refills the delay
 * combo, copies the three result pairs from the scenario's reinvestment data, relabels the rates
 * and rebuilds the chart. The delay combo is the only input and writes straight into the scenario.
 * The amounts and chart shown change only on the next DataUpdated.
 */
#region

using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base_Calc.Types.Enums;
using Common_Base.Charting.ChartUtil;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.AnimatedGif;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Steema.TeeChart;

#endregion

namespace Tool_UI.VER.ApplicationControls
{
    public class Wiederanlage : UIBasis
    {
        #region Constructors and Destructors

        public Wiederanlage()
        {
            // InitializeComponent must run first, because animatedGif1 and the other designer
            // controls are created there.
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);


            // The resource is loaded only when an application context exists. Without one, for
            // example when the control is built with no running application, the GIF stays null.
            if (AppContextProvider.getApplicationContext() != null)
            {
                animatedGif1.GifImage = ResourceHelper.getResourceImage("VerlorenesKapital.gif");
            }
        }

        #endregion
        /// <summary>
        /// Re-entry guard. Filling cbFehlendeJahre below raises ValueChanged, which writes back
        /// into the scenario. This flag makes any nested DataUpdated call during that time return
        /// at once.
        /// </summary>
        private bool updating = false;
        #region IDataProviderProvider Members

        /// <summary>
        /// Recomputes and redraws the whole tab from Kunde, and clears the re-entry flag only at
        /// its very end.
        /// </summary>
        public override void DataUpdated()
        {
            if (updating)
                return;

            updating = true;

            // A new input and service are built on each call, so the saving reflects the
            // customer's current data.
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(Kunde, true);
            SteuerersparnisService steuerersparnisLogik = new SteuerersparnisService(inputSteuerersparnis);

            IOutputSteuerersparnis outputSteuerersparnis = steuerersparnisLogik.getOutputSteuerersparnis();
            // Element 0 is taken as the current year's total saving and is shown as is.
            // For example, 2400 stays 2400.
            naGesamtersparnisAktuellesJahr.Value =  outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert();


            // Offers delays from 0 up to the whole years left before pension start, minus one,
            // capped at 10. For example, with a calculation year of 2030 and a pension start in
            // 2040, 2040 - 2030 - 1 = 9, so 0..9 are offered. If the start is less than two years
            // away, max is 0 or negative, and the list holds only 0 or stays empty.
            int max = Math.Min(
                Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.NACH_VORGABE).getYear() -
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - 1, 10);
            // Clearing first keeps the list from growing on repeated updates.
            cbFehlendeJahre.Items.Clear();
            for (int i = 0; i <= max; i++)
            {
                cbFehlendeJahre.Items.Add(i);
            }
            // This raises ValueChanged, which stores the same value again through
            // cbFehlendeJahre_SelectedIndexChanged.
            cbFehlendeJahre.Value = Kunde.getSzenario().getWiederanlage().getFehlendeJahre();
            // The animation shows the loss, so it is hidden when there is no delay or when the UI
            // setting turns it off.
            if (Kunde.getSzenario().getWiederanlage().getFehlendeJahre() == 0 || !ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowWiederanlageGeldscheine())
            {
                animatedGif1.Visible = false;
            }
            else
            {
                animatedGif1.Visible = true;
            }
            // Each displayed pair comes from the scenario's stored output for one rate: the A, B
            // and C inputs map to Zins1, Zins2 and Zins3.
            naWiederanlageZinsA.Value = Kunde.getSzenario().getWiederanlage().getOutputZins1().getWiederanlageKapital();
            naVerschenktesKapitalZinsA.Value = Kunde.getSzenario().getWiederanlage().getOutputZins1().getFehlendesKapital();
            // These texts replace the designer's placeholder rates with the configured returns.
            // Each rate is shown in both group boxes so the two columns stay aligned.
            lblZins1.Text = "bei " +
                            Kunde.getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins1().
                                ToString("P2") + " Rendite p.a.";
            lblZins1_2.Text = "bei " + Kunde.getBerechnungsparameter().getRenditen().getRentenprodukteParameter().
                getSERZins1().ToString("P2") + " Rendite p.a.";
            naWiederanlageZinsB.Value = Kunde.getSzenario().getWiederanlage().getOutputZins2().getWiederanlageKapital();
            naVerschenktesKapitalZinsB.Value = Kunde.getSzenario().getWiederanlage().getOutputZins2().getFehlendesKapital();
            lblZins2.Text = "bei " +
                            Kunde.getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins2().
                                ToString("P2") + " Rendite p.a.";
            lblZins2_2.Text = "bei " + Kunde.getBerechnungsparameter().getRenditen().getRentenprodukteParameter().
                getSERZins2().ToString("P2") + " Rendite p.a.";
            naWiederanlageZinsC.Value = Kunde.getSzenario().getWiederanlage().getOutputZins3().getWiederanlageKapital();
            naVerschenktesKapitalZinsC.Value = Kunde.getSzenario().getWiederanlage().getOutputZins3().getFehlendesKapital();
            lblZins3.Text = "bei " + Kunde.getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins3().
                ToString("P2") + " Rendite p.a.";
            lblZins3_2.Text = "bei " + Kunde.getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins3().
                ToString("P2") + " Rendite p.a.";

            // The chart is rebuilt on every update, so it always reflects the currently chosen
            // delay.
            chartSofortigeWiederanlage.Chart =
                ChartFactory.createBarChartSERWiederanlageKapitalVergleich(Kunde.getSzenario().getWiederanlage().getVerschenktesKapital(),
                                                                           Kunde.getSzenario().getWiederanlage().getVerbleibendesKapital());

            // The chart is redrawn after its Chart has been replaced.
            chartSofortigeWiederanlage.Refresh();
            checkValidation();
            updating = false;
        }

        #endregion

        /// <summary>
        /// Wired to ValueChanged in InitializeComponent, whatever its name says. It does not call
        /// DataUpdated, so the amounts and chart on screen stay unchanged until the next update.
        /// </summary>
        private void cbFehlendeJahre_SelectedIndexChanged(Object sender, EventArgs e)
        {
            // The cast relies on the combo holding only the ints added in DataUpdated.
            Kunde.getSzenario().getWiederanlage().setFehlendeJahre((int)cbFehlendeJahre.Value);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// The left group box holds the immediate-reinvestment amounts and the chart, and the right
        /// one holds the delay combo, the lost-capital amounts and the GIF. The GIF starts without
        /// an image until the constructor loads one.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            this.groupBox2 = new UltraGroupBox();
            this.lblZins1_2 = new UltraLabel();
            this.naVerschenktesKapitalZinsA = new CurrencyInput();
            this.naVerschenktesKapitalZinsC = new CurrencyInput();
            this.lblZins3_2 = new UltraLabel();
            this.naVerschenktesKapitalZinsB = new CurrencyInput();
            this.lblZins2_2 = new UltraLabel();
            this.cbFehlendeJahre = new UltraComboEditor();
            this.label7 = new UltraLabel();
            this.label9 = new UltraLabel();
            this.groupBox1 = new UltraGroupBox();
            this.lblZins1 = new UltraLabel();
            this.naWiederanlageZinsA = new CurrencyInput();
            this.naWiederanlageZinsC = new CurrencyInput();
            this.lblZins3 = new UltraLabel();
            this.naWiederanlageZinsB = new CurrencyInput();
            this.lblZins2 = new UltraLabel();
            this.chartSofortigeWiederanlage = new TChart();
            this.label1 = new UltraLabel();
            this.label2 = new UltraLabel();
            this.naGesamtersparnisAktuellesJahr = new CurrencyInput();
            this.animatedGif1 = new AnimatedGif();
            ((ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((ISupportInitialize)(this.naVerschenktesKapitalZinsA)).BeginInit();
            ((ISupportInitialize)(this.naVerschenktesKapitalZinsC)).BeginInit();
            ((ISupportInitialize)(this.naVerschenktesKapitalZinsB)).BeginInit();
            ((ISupportInitialize)(this.cbFehlendeJahre)).BeginInit();
            ((ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((ISupportInitialize)(this.naWiederanlageZinsA)).BeginInit();
            ((ISupportInitialize)(this.naWiederanlageZinsC)).BeginInit();
            ((ISupportInitialize)(this.naWiederanlageZinsB)).BeginInit();
            ((ISupportInitialize)(this.naGesamtersparnisAktuellesJahr)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.animatedGif1);
            this.groupBox2.Controls.Add(this.lblZins1_2);
            this.groupBox2.Controls.Add(this.naVerschenktesKapitalZinsA);
            this.groupBox2.Controls.Add(this.naVerschenktesKapitalZinsC);
            this.groupBox2.Controls.Add(this.lblZins3_2);
            this.groupBox2.Controls.Add(this.naVerschenktesKapitalZinsB);
            this.groupBox2.Controls.Add(this.lblZins2_2);
            this.groupBox2.Controls.Add(this.cbFehlendeJahre);
            this.groupBox2.Controls.Add(this.label7);
            this.groupBox2.Controls.Add(this.label9);
            this.groupBox2.Location = new System.Drawing.Point(389, 43);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(412, 523);
            this.groupBox2.TabIndex = 3;
            this.groupBox2.Text = "Verschenktes Kapital";
            // 
            // lblZins1_2
            // 
            this.lblZins1_2.Location = new System.Drawing.Point(8, 48);
            this.lblZins1_2.Name = "lblZins1_2";
            this.lblZins1_2.Size = new System.Drawing.Size(215, 22);
            this.lblZins1_2.TabIndex = 309;
            this.lblZins1_2.Text = "bei 3% Rendite";
            // 
            // naVerschenktesKapitalZinsA
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVerschenktesKapitalZinsA.Appearance = appearance1;
            this.naVerschenktesKapitalZinsA.AutoSize = false;
            this.naVerschenktesKapitalZinsA.Location = new System.Drawing.Point(303, 48);
            this.naVerschenktesKapitalZinsA.Name = "naVerschenktesKapitalZinsA";
            this.naVerschenktesKapitalZinsA.PromptChar = ' ';
            this.naVerschenktesKapitalZinsA.ReadOnly = true;
            this.naVerschenktesKapitalZinsA.Size = new System.Drawing.Size(95, 22);
            this.naVerschenktesKapitalZinsA.TabIndex = 311;
            this.naVerschenktesKapitalZinsA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousItem;
            this.naVerschenktesKapitalZinsA.TabStop = false;
            // 
            // naVerschenktesKapitalZinsC
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVerschenktesKapitalZinsC.Appearance = appearance2;
            this.naVerschenktesKapitalZinsC.AutoSize = false;
            this.naVerschenktesKapitalZinsC.Location = new System.Drawing.Point(303, 108);
            this.naVerschenktesKapitalZinsC.Name = "naVerschenktesKapitalZinsC";
            this.naVerschenktesKapitalZinsC.PromptChar = ' ';
            this.naVerschenktesKapitalZinsC.ReadOnly = true;
            this.naVerschenktesKapitalZinsC.Size = new System.Drawing.Size(95, 22);
            this.naVerschenktesKapitalZinsC.TabIndex = 314;
            this.naVerschenktesKapitalZinsC.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousItem;
            this.naVerschenktesKapitalZinsC.TabStop = false;
            // 
            // lblZins3_2
            // 
            this.lblZins3_2.Location = new System.Drawing.Point(8, 108);
            this.lblZins3_2.Name = "lblZins3_2";
            this.lblZins3_2.Size = new System.Drawing.Size(215, 22);
            this.lblZins3_2.TabIndex = 313;
            this.lblZins3_2.Text = "bei 9% Rendite";
            // 
            // naVerschenktesKapitalZinsB
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVerschenktesKapitalZinsB.Appearance = appearance3;
            this.naVerschenktesKapitalZinsB.AutoSize = false;
            this.naVerschenktesKapitalZinsB.Location = new System.Drawing.Point(303, 78);
            this.naVerschenktesKapitalZinsB.Name = "naVerschenktesKapitalZinsB";
            this.naVerschenktesKapitalZinsB.PromptChar = ' ';
            this.naVerschenktesKapitalZinsB.ReadOnly = true;
            this.naVerschenktesKapitalZinsB.Size = new System.Drawing.Size(95, 22);
            this.naVerschenktesKapitalZinsB.TabIndex = 312;
            this.naVerschenktesKapitalZinsB.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousItem;
            this.naVerschenktesKapitalZinsB.TabStop = false;
            // 
            // lblZins2_2
            // 
            this.lblZins2_2.Location = new System.Drawing.Point(8, 78);
            this.lblZins2_2.Name = "lblZins2_2";
            this.lblZins2_2.Size = new System.Drawing.Size(215, 22);
            this.lblZins2_2.TabIndex = 310;
            this.lblZins2_2.Text = "bei 6% Rendite";
            // 
            // cbFehlendeJahre
            // 
            this.cbFehlendeJahre.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbFehlendeJahre.Location = new System.Drawing.Point(305, 18);
            this.cbFehlendeJahre.Name = "cbFehlendeJahre";
            this.cbFehlendeJahre.Size = new System.Drawing.Size(42, 21);
            this.cbFehlendeJahre.TabIndex = 308;
            this.cbFehlendeJahre.ValueChanged += new System.EventHandler(this.cbFehlendeJahre_SelectedIndexChanged);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(351, 18);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(51, 22);
            this.label7.TabIndex = 307;
            this.label7.Text = "Jahr(e)";
            // 
            // label9
            // 
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.Location = new System.Drawing.Point(8, 18);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(293, 22);
            this.label9.TabIndex = 305;
            this.label9.Text = "Verlorenes Kapital bei verzögerter Wiederanlage um";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.lblZins1);
            this.groupBox1.Controls.Add(this.naWiederanlageZinsA);
            this.groupBox1.Controls.Add(this.naWiederanlageZinsC);
            this.groupBox1.Controls.Add(this.lblZins3);
            this.groupBox1.Controls.Add(this.naWiederanlageZinsB);
            this.groupBox1.Controls.Add(this.lblZins2);
            this.groupBox1.Controls.Add(this.chartSofortigeWiederanlage);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new System.Drawing.Point(10, 43);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(373, 523);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.Text = "Angespartes Kapital";
            // 
            // lblZins1
            // 
            this.lblZins1.Location = new System.Drawing.Point(8, 48);
            this.lblZins1.Name = "lblZins1";
            this.lblZins1.Size = new System.Drawing.Size(215, 22);
            this.lblZins1.TabIndex = 299;
            this.lblZins1.Text = "bei 3% Rendite";
            // 
            // naWiederanlageZinsA
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naWiederanlageZinsA.Appearance = appearance4;
            this.naWiederanlageZinsA.AutoSize = false;
            this.naWiederanlageZinsA.Location = new System.Drawing.Point(267, 48);
            this.naWiederanlageZinsA.Name = "naWiederanlageZinsA";
            this.naWiederanlageZinsA.PromptChar = ' ';
            this.naWiederanlageZinsA.ReadOnly = true;
            this.naWiederanlageZinsA.Size = new System.Drawing.Size(95, 22);
            this.naWiederanlageZinsA.TabIndex = 301;
            this.naWiederanlageZinsA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousItem;
            this.naWiederanlageZinsA.TabStop = false;
            // 
            // naWiederanlageZinsC
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naWiederanlageZinsC.Appearance = appearance5;
            this.naWiederanlageZinsC.AutoSize = false;
            this.naWiederanlageZinsC.Location = new System.Drawing.Point(267, 108);
            this.naWiederanlageZinsC.Name = "naWiederanlageZinsC";
            this.naWiederanlageZinsC.PromptChar = ' ';
            this.naWiederanlageZinsC.ReadOnly = true;
            this.naWiederanlageZinsC.Size = new System.Drawing.Size(95, 22);
            this.naWiederanlageZinsC.TabIndex = 304;
            this.naWiederanlageZinsC.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousItem;
            this.naWiederanlageZinsC.TabStop = false;
            // 
            // lblZins3
            // 
            this.lblZins3.Location = new System.Drawing.Point(8, 108);
            this.lblZins3.Name = "lblZins3";
            this.lblZins3.Size = new System.Drawing.Size(215, 22);
            this.lblZins3.TabIndex = 303;
            this.lblZins3.Text = "bei 9% Rendite";
            // 
            // naWiederanlageZinsB
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naWiederanlageZinsB.Appearance = appearance6;
            this.naWiederanlageZinsB.AutoSize = false;
            this.naWiederanlageZinsB.Location = new System.Drawing.Point(267, 78);
            this.naWiederanlageZinsB.Name = "naWiederanlageZinsB";
            this.naWiederanlageZinsB.PromptChar = ' ';
            this.naWiederanlageZinsB.ReadOnly = true;
            this.naWiederanlageZinsB.Size = new System.Drawing.Size(95, 22);
            this.naWiederanlageZinsB.TabIndex = 302;
            this.naWiederanlageZinsB.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousItem;
            this.naWiederanlageZinsB.TabStop = false;
            // 
            // lblZins2
            // 
            this.lblZins2.Location = new System.Drawing.Point(8, 78);
            this.lblZins2.Name = "lblZins2";
            this.lblZins2.Size = new System.Drawing.Size(215, 22);
            this.lblZins2.TabIndex = 300;
            this.lblZins2.Text = "bei 6% Rendite";
            // 
            // chartSofortigeWiederanlage
            // 
            this.chartSofortigeWiederanlage.Aspect.ElevationFloat = 345D;
            this.chartSofortigeWiederanlage.Aspect.RotationFloat = 345D;
            this.chartSofortigeWiederanlage.Axes.Bottom.Automatic = true;
            this.chartSofortigeWiederanlage.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartSofortigeWiederanlage.Axes.Bottom.Grid.ZPosition = 0D;
            this.chartSofortigeWiederanlage.Axes.Depth.Automatic = true;
            this.chartSofortigeWiederanlage.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartSofortigeWiederanlage.Axes.Depth.Grid.ZPosition = 0D;
            this.chartSofortigeWiederanlage.Axes.DepthTop.Automatic = true;
            this.chartSofortigeWiederanlage.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartSofortigeWiederanlage.Axes.DepthTop.Grid.ZPosition = 0D;
            this.chartSofortigeWiederanlage.Axes.Left.Automatic = true;
            this.chartSofortigeWiederanlage.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartSofortigeWiederanlage.Axes.Left.Grid.ZPosition = 0D;
            this.chartSofortigeWiederanlage.Axes.Right.Automatic = true;
            this.chartSofortigeWiederanlage.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartSofortigeWiederanlage.Axes.Right.Grid.ZPosition = 0D;
            this.chartSofortigeWiederanlage.Axes.Top.Automatic = true;
            this.chartSofortigeWiederanlage.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartSofortigeWiederanlage.Axes.Top.Grid.ZPosition = 0D;
            this.chartSofortigeWiederanlage.BackColor = System.Drawing.Color.Transparent;
            this.chartSofortigeWiederanlage.Header.Lines = new string[] {
        "TeeChart"};
            this.chartSofortigeWiederanlage.Legend.Shadow.Visible = true;
            this.chartSofortigeWiederanlage.Legend.Title.Font.Bold = true;
            this.chartSofortigeWiederanlage.Legend.Title.Pen.Visible = false;
            this.chartSofortigeWiederanlage.Location = new System.Drawing.Point(7, 155);
            this.chartSofortigeWiederanlage.Name = "chartSofortigeWiederanlage";
            this.chartSofortigeWiederanlage.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.chartSofortigeWiederanlage.Size = new System.Drawing.Size(355, 362);
            this.chartSofortigeWiederanlage.TabIndex = 13;
            this.chartSofortigeWiederanlage.TabStop = false;
            this.chartSofortigeWiederanlage.Walls.Back.AutoHide = false;
            this.chartSofortigeWiederanlage.Walls.Bottom.AutoHide = false;
            this.chartSofortigeWiederanlage.Walls.Left.AutoHide = false;
            this.chartSofortigeWiederanlage.Walls.Right.AutoHide = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 18);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(339, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Angespartes Kapital bei unmittelbarer Wiederanlage:";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(11, 11);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(387, 22);
            this.label2.TabIndex = 4;
            this.label2.Text = "Wiederanlage der Summe der Ersparnis des aktuellen Jahres";
            // 
            // naGesamtersparnisAktuellesJahr
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naGesamtersparnisAktuellesJahr.Appearance = appearance7;
            this.naGesamtersparnisAktuellesJahr.AutoSize = false;
            this.naGesamtersparnisAktuellesJahr.Location = new System.Drawing.Point(404, 11);
            this.naGesamtersparnisAktuellesJahr.Name = "naGesamtersparnisAktuellesJahr";
            this.naGesamtersparnisAktuellesJahr.PromptChar = ' ';
            this.naGesamtersparnisAktuellesJahr.ReadOnly = true;
            this.naGesamtersparnisAktuellesJahr.Size = new System.Drawing.Size(95, 22);
            this.naGesamtersparnisAktuellesJahr.TabIndex = 302;
            this.naGesamtersparnisAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PreviousItem;
            this.naGesamtersparnisAktuellesJahr.TabStop = false;
            // 
            // animatedGif1
            // 
            this.animatedGif1.GifImage = null;
            this.animatedGif1.Location = new System.Drawing.Point(61, 178);
            this.animatedGif1.Name = "animatedGif1";
            this.animatedGif1.ReverseAtEnd = false;
            this.animatedGif1.Size = new System.Drawing.Size(281, 251);
            this.animatedGif1.Style = null;
            this.animatedGif1.TabIndex = 315;
            // 
            // Wiederanlage
            // 
            this.Controls.Add(this.naGesamtersparnisAktuellesJahr);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "Wiederanlage";
            this.Size = new System.Drawing.Size(811, 574);
            ((ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            ((ISupportInitialize)(this.naVerschenktesKapitalZinsA)).EndInit();
            ((ISupportInitialize)(this.naVerschenktesKapitalZinsC)).EndInit();
            ((ISupportInitialize)(this.naVerschenktesKapitalZinsB)).EndInit();
            ((ISupportInitialize)(this.cbFehlendeJahre)).EndInit();
            ((ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((ISupportInitialize)(this.naWiederanlageZinsA)).EndInit();
            ((ISupportInitialize)(this.naWiederanlageZinsC)).EndInit();
            ((ISupportInitialize)(this.naWiederanlageZinsB)).EndInit();
            ((ISupportInitialize)(this.naGesamtersparnisAktuellesJahr)).EndInit();
            this.ResumeLayout(false);

        }

        private UltraGroupBox groupBox2;
        private UltraLabel lblZins1_2;
        /// <summary>
        /// All result inputs are read-only and have TabStop off, since they are filled only from
        /// the scenario.
        /// </summary>
        private CurrencyInput naVerschenktesKapitalZinsA;
        private CurrencyInput naVerschenktesKapitalZinsC;
        private UltraLabel lblZins3_2;
        private CurrencyInput naVerschenktesKapitalZinsB;
        private UltraLabel lblZins2_2;
        /// <summary>
        /// Set as a DropDownList, so only the integers added in DataUpdated can be chosen and no
        /// free text can reach the int cast.
        /// </summary>
        private UltraComboEditor cbFehlendeJahre;
        private UltraLabel label7;
        private UltraLabel label9;
        private UltraGroupBox groupBox1;
        private UltraLabel lblZins1;
        private CurrencyInput naWiederanlageZinsA;
        private CurrencyInput naWiederanlageZinsC;
        private UltraLabel lblZins3;
        private CurrencyInput naWiederanlageZinsB;
        private UltraLabel lblZins2;
        private TChart chartSofortigeWiederanlage;
        private UltraLabel label1;
        private UltraLabel label2;
        private CurrencyInput naGesamtersparnisAktuellesJahr;
        private AnimatedGif animatedGif1;

        #endregion
    }
}
