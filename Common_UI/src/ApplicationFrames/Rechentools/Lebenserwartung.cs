/*
 * Windows Forms dialog that estimates how many years of retirement remain, from the user's sex,
 * birth year and retirement age. Every input handler stores its choice in a field and calls
 * fillGUI. fillGUI rebuilds both drop-down lists, clamps the retirement age into range, asks
 * LebenserwartungService for the statistical figure, then updates the text labels and a TeeChart
 * bar chart. Setting list values inside fillGUI re-enters the handlers, so a shared updating flag
 * stops the recursion. All ages are whole calendar years measured against the date captured when
 * the form is built.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win.Misc;

using Common_Base;
using Common_Base.Charting.ChartUtil;
using Common_Base_Calc.Types.Enums;

using Common_Core.Model.Adapter.Lebenserwartung;
using Common_Core.Model.Adapter.Lebenserwartung.Input;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.Util;
using ZaldeNor.Lebenserwartung.Input;
using Steema.TeeChart;

namespace Common_UI.ApplicationFrames.Rechentools
{
    public class Lebenserwartung : UIDetailmasken
    {
        /// <summary>
        /// Captured once, so every age and list bound stays fixed while the form is open, even
        /// across midnight or New Year.
        /// </summary>
        private readonly DateTimeJN aktDatum = DateTimeJN.today();
        /// <summary>
        /// Written only by the two combo handlers; it feeds the labels and the chart, not the
        /// service call.
        /// </summary>
        private int aktAlter;
        private int gebJahr = DateTimeJN.today().getYear();
        private int lebenserwartung;
        private int nochZuLeben;
        private bool updating;
        private IContainer components;
        private UltraLabel lblGeb;
        private UltraLabel lblRente;
        private UltraLabel lblGeschlecht;
        private RadioButton rbWeiblich;
        private RadioButton rbMaen;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbGeb;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRente;
        private Geschlecht geschlecht = Geschlecht.WEIBLICH;
        private TChart teeChart;
        private UltraLabel lbl1;
        private UltraLabel lblChart1;
        private UltraLabel lblChart2;
        private UltraLabel lblChartU;

        /// <summary>
        /// Retirement age in years; -1 until the first fillGUI clamps it into the list range.
        /// </summary>
        private int rentenbeginn = -1;

        public Lebenserwartung()
        {
            InitializeComponent();

            lblTitel.Text = "Lebenserwartungs-Rechner";
            // Defaults to the current year, which matches the initial age of 0.
            gebJahr = aktDatum.getYear();

            fillGUI();
        }

        private void BerechneLebenserwartung()
        {
            // The birth date is always January 1 of the chosen year.
            IInputLebenserwartung input = new InputLebenserwartungRechentool(rentenbeginn,
                                                                             new DateTimeJN(gebJahr, 1, 1), geschlecht);
            var erw = new LebenserwartungService(input);
            var output = erw.getOutputLebenserwartung();

            // The service's statistical figure is added to the retirement age to give the total
            // lifetime. For example, 20 + 67 = 87.
            lebenserwartung = output.getStatistischeLebenserwartung() + rentenbeginn;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void cbGeb_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The cast holds because fillGUI adds only boxed int values to this list.
            gebJahr = (int) cbGeb.Value;
            // Age is a plain difference of calendar years; the birthday within the year is
            // ignored.
            aktAlter = aktDatum.getYear() - gebJahr;
            
            fillGUI();
        }

        private void cbRente_SelectedIndexChanged(object sender, EventArgs e)
        {
            rentenbeginn = (int) cbRente.Value;
            aktAlter = aktDatum.getYear() - gebJahr;

            fillGUI();
        }


        /// <summary>
        /// Rebuilds both lists, recomputes and redraws. Setting cbGeb.Value and cbRente.Value here
        /// fires their ValueChanged handlers, which call back into this method. The updating flag
        /// makes those nested calls return at once, after the handler has already stored the new
        /// field value.
        /// </summary>
        private void fillGUI()
        {
            if (updating)
            {
                return;
            }
            updating = true;

            // Geburtsjahre
            cbGeb.Items.Clear();
          
            // Offers 80 birth years, from 79 years ago up to the current year.
            int min = aktDatum.addYears(-79).getYear();
            for (int i = 0; i <= 79; i++)
            {
                cbGeb.Items.Add(min + i);
            }
            // Must run before minRente is derived, because the nested handler call is what stores
            // the shown year.
            cbGeb.Value = gebJahr;

            // Rentenbeginn
           
            int minRente = aktDatum.addYears(1).getYear() - gebJahr;
            cbRente.Items.Clear();
            
            
            // Retirement ages run from next year's age up to 80. The birth-year list reaches back
            // at most 79 years, so minRente is at most 80 and this list always has at least one
            // entry.
            for (int i = minRente; i <= 80; i++)
            {
                cbRente.Items.Add(i);
            }
            // Clamps the stored age into the list's range so the Value set below matches an item
            // and the life expectancy is computed from the age shown. The initial -1 becomes
            // minRente.
            if (80 < rentenbeginn)
            {
                rentenbeginn = 80;
            }
            else if (rentenbeginn < minRente)
            {
                rentenbeginn = minRente;
            }
            cbRente.Value = rentenbeginn;
            BerechneLebenserwartung();
            // Subtracting the retirement age gives back the service's figure. For example, 87 - 67
            // = 20.
            nochZuLeben = lebenserwartung - rentenbeginn;

            
            // Must follow the two assignments above, because the labels read lebenserwartung and
            // nochZuLeben.
            toString();
            // A new chart object replaces the old one on every pass, built from current age, total
            // lifetime and retirement age.
            teeChart.Chart = ChartFactory.createBarLebenserwartung(aktAlter, lebenserwartung, rentenbeginn);
            teeChart.Refresh();
            updating = false;
        }

        private void rbWeiblich_CheckedChanged(object sender, EventArgs e)
        {
            // Only this button has a handler. Choosing the male button unchecks this one, so that
            // change also arrives here.
            if (rbWeiblich.Checked)
            {
                geschlecht = Geschlecht.WEIBLICH;
            }
            else
            {
                geschlecht = Geschlecht.MAENNLICH;
            }
            fillGUI();
        }

        /// <summary>
        /// Writes the current field values into the four result labels. It has no return value and
        /// is unrelated to object.ToString.
        /// </summary>
        private void toString()
        {
            lbl1.Text = "Wenn Sie mit " + rentenbeginn  + " Jahren in Rente gehen, können Sie Ihren Ruhestand laut Statistik" +
                                 " noch durchschnittlich " + nochZuLeben + " Jahre genießen.";
            lblChart1.Text = "Ihr aktuelles Alter beträgt " + aktAlter + " Jahre.";
            lblChart2.Text = "Ihre statistische Lebenserwartung nach Renteneintritt beträgt " + lebenserwartung + " Jahre.";
            lblChartU.Text = "Renteneintritt mit " + rentenbeginn + " Jahren";
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out the controls and wires the events. rbWeiblich is checked before its handler is
        /// attached, so construction does not trigger a recalculation, and this matches the default
        /// geschlecht. The combos use ValueChanged, so setting Value in code also reaches the
        /// handlers. The base class's cancel button is hidden, leaving btnOk as the close action.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblGeb = new Infragistics.Win.Misc.UltraLabel();
            this.lblRente = new Infragistics.Win.Misc.UltraLabel();
            this.lblGeschlecht = new Infragistics.Win.Misc.UltraLabel();
            this.rbWeiblich = new System.Windows.Forms.RadioButton();
            this.rbMaen = new System.Windows.Forms.RadioButton();
            this.cbGeb = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbRente = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.teeChart = new Steema.TeeChart.TChart();
            this.lbl1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblChart1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblChart2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblChartU = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(667, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(557, 403);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(268, 352);
            this.btnOk.Size = new System.Drawing.Size(110, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblGeb
            // 
            this.lblGeb.Location = new System.Drawing.Point(24, 96);
            this.lblGeb.Name = "lblGeb";
            this.lblGeb.Size = new System.Drawing.Size(102, 22);
            this.lblGeb.TabIndex = 32;
            this.lblGeb.Text = "Geburtsjahr";
            // 
            // lblRente
            // 
            this.lblRente.Location = new System.Drawing.Point(24, 132);
            this.lblRente.Name = "lblRente";
            this.lblRente.Size = new System.Drawing.Size(140, 22);
            this.lblRente.TabIndex = 33;
            this.lblRente.Text = "Rentenbeginn Alter";
            // 
            // lblGeschlecht
            // 
            this.lblGeschlecht.Location = new System.Drawing.Point(24, 60);
            this.lblGeschlecht.Name = "lblGeschlecht";
            this.lblGeschlecht.Size = new System.Drawing.Size(115, 22);
            this.lblGeschlecht.TabIndex = 34;
            this.lblGeschlecht.Text = "Geschlecht";
            // 
            // rbWeiblich
            // 
            this.rbWeiblich.AutoSize = true;
            this.rbWeiblich.Checked = true;
            this.rbWeiblich.Location = new System.Drawing.Point(171, 60);
            this.rbWeiblich.Name = "rbWeiblich";
            this.rbWeiblich.Size = new System.Drawing.Size(66, 17);
            this.rbWeiblich.TabIndex = 37;
            this.rbWeiblich.TabStop = true;
            this.rbWeiblich.Text = "Weiblich";
            this.rbWeiblich.CheckedChanged += new System.EventHandler(this.rbWeiblich_CheckedChanged);
            // 
            // rbMaen
            // 
            this.rbMaen.AutoSize = true;
            this.rbMaen.Location = new System.Drawing.Point(271, 60);
            this.rbMaen.Name = "rbMaen";
            this.rbMaen.Size = new System.Drawing.Size(68, 17);
            this.rbMaen.TabIndex = 38;
            this.rbMaen.Text = "Männlich";
            // 
            // cbGeb
            // 
            this.cbGeb.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbGeb.Location = new System.Drawing.Point(171, 96);
            this.cbGeb.Name = "cbGeb";
            this.cbGeb.Size = new System.Drawing.Size(121, 21);
            this.cbGeb.TabIndex = 45;
            this.cbGeb.ValueChanged += new System.EventHandler(this.cbGeb_SelectedIndexChanged);
            // 
            // cbRente
            // 
            this.cbRente.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRente.Location = new System.Drawing.Point(171, 132);
            this.cbRente.Name = "cbRente";
            this.cbRente.Size = new System.Drawing.Size(121, 21);
            this.cbRente.TabIndex = 46;
            this.cbRente.ValueChanged += new System.EventHandler(this.cbRente_SelectedIndexChanged);
            // 
            // teeChart
            // 
            this.teeChart.Aspect.ElevationFloat = 345D;
            this.teeChart.Aspect.RotationFloat = 345D;
            this.teeChart.Axes.Bottom.Automatic = true;
            this.teeChart.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Bottom.Grid.ZPosition = 0D;
            this.teeChart.Axes.Depth.Automatic = true;
            this.teeChart.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Depth.Grid.ZPosition = 0D;
            this.teeChart.Axes.DepthTop.Automatic = true;
            this.teeChart.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.DepthTop.Grid.ZPosition = 0D;
            this.teeChart.Axes.DrawBehind = false;
            this.teeChart.Axes.Left.Automatic = true;
            this.teeChart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Left.Grid.ZPosition = 0D;
            this.teeChart.Axes.Right.Automatic = true;
            this.teeChart.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Right.Grid.ZPosition = 0D;
            this.teeChart.Axes.Top.Automatic = true;
            this.teeChart.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Top.Grid.ZPosition = 0D;
            this.teeChart.Axes.Visible = false;
            this.teeChart.BackColor = System.Drawing.Color.White;
            this.teeChart.CausesValidation = false;
            this.teeChart.Enabled = false;
            this.teeChart.Header.Lines = new string[] {
        "TeeChart"};
            this.teeChart.Header.Visible = false;
            this.teeChart.Legend.CurrentPage = false;
            this.teeChart.Legend.ResizeChart = false;
            this.teeChart.Legend.Shadow.Visible = true;
            this.teeChart.Legend.Symbol.Visible = false;
            this.teeChart.Legend.Title.Font.Bold = true;
            this.teeChart.Legend.Title.Pen.Visible = false;
            this.teeChart.Legend.Visible = false;
            this.teeChart.Location = new System.Drawing.Point(131, 245);
            this.teeChart.Name = "teeChart";
            this.teeChart.Panel.Brush.Color = System.Drawing.Color.White;
            this.teeChart.Size = new System.Drawing.Size(388, 62);
            this.teeChart.TabIndex = 47;
            this.teeChart.Walls.Back.AutoHide = false;
            this.teeChart.Walls.Bottom.AutoHide = false;
            this.teeChart.Walls.Left.AutoHide = false;
            this.teeChart.Walls.Right.AutoHide = false;
            this.teeChart.Walls.View3D = false;
            this.teeChart.Walls.Visible = false;
            // 
            // lbl1
            // 
            this.lbl1.Location = new System.Drawing.Point(27, 180);
            this.lbl1.Name = "lbl1";
            this.lbl1.Size = new System.Drawing.Size(554, 62);
            this.lbl1.TabIndex = 48;
            // 
            // lblChart1
            // 
            this.lblChart1.Location = new System.Drawing.Point(27, 245);
            this.lblChart1.Name = "lblChart1";
            this.lblChart1.Size = new System.Drawing.Size(98, 86);
            this.lblChart1.TabIndex = 49;
            // 
            // lblChart2
            // 
            this.lblChart2.Location = new System.Drawing.Point(508, 245);
            this.lblChart2.Name = "lblChart2";
            this.lblChart2.Size = new System.Drawing.Size(128, 103);
            this.lblChart2.TabIndex = 50;
            // 
            // lblChartU
            // 
            this.lblChartU.Location = new System.Drawing.Point(144, 292);
            this.lblChartU.Name = "lblChartU";
            this.lblChartU.Size = new System.Drawing.Size(358, 24);
            this.lblChartU.TabIndex = 51;
            this.lblChartU.Text = "label4";
            // 
            // Lebenserwartung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(667, 430);
            this.Controls.Add(this.lblChartU);
            this.Controls.Add(this.lblChart2);
            this.Controls.Add(this.lblChart1);
            this.Controls.Add(this.lbl1);
            this.Controls.Add(this.teeChart);
            this.Controls.Add(this.cbRente);
            this.Controls.Add(this.cbGeb);
            this.Controls.Add(this.rbMaen);
            this.Controls.Add(this.rbWeiblich);
            this.Controls.Add(this.lblGeschlecht);
            this.Controls.Add(this.lblRente);
            this.Controls.Add(this.lblGeb);
            this.Name = "Lebenserwartung";
            this.Controls.SetChildIndex(this.lblGeb, 0);
            this.Controls.SetChildIndex(this.lblRente, 0);
            this.Controls.SetChildIndex(this.lblGeschlecht, 0);
            this.Controls.SetChildIndex(this.rbWeiblich, 0);
            this.Controls.SetChildIndex(this.rbMaen, 0);
            this.Controls.SetChildIndex(this.cbGeb, 0);
            this.Controls.SetChildIndex(this.cbRente, 0);
            this.Controls.SetChildIndex(this.teeChart, 0);
            this.Controls.SetChildIndex(this.lbl1, 0);
            this.Controls.SetChildIndex(this.lblChart1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblChart2, 0);
            this.Controls.SetChildIndex(this.lblChartU, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
