/*
 * Shows the Basisrente capture panel for an FPR scenario together with the pension start age, the
 * resulting gross and net monthly pension, and a pie chart of the tax saving. The constructor
 * builds the controls and, when an application context exists, caches the scenario and its
 * Basisrente path; DataUpdated then refills every display from the model. Choosing a start age
 * writes it straight into the customer's base data. Toggling either radio button reruns
 * DataUpdated, so the chart switches between the monthly saving in the current year and the sum up
 * to the start of payments. Both calc buttons open modal capture dialogs.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Charting.PieChart3D;
using Common_Base.Config.Entities.Interfaces;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.FPR.Model.SzenarioDaten;
using Infragistics.UltraChart.Data;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Tool_UI.FPR.CustomControls;

namespace Tool_UI.FPR.ApplicationControls
{
	public class Beitragsvorgabe : UIBasis
	{
		/// <summary>
		/// Both fields are set only in the constructor and stay null when no application context
		/// exists.
		/// </summary>
		private readonly FPRSzenario szenario;
		private readonly VersorgungsWegBasisrente versorgungswegBasisrente;

		private IContainer components;
		private BasisrentenerfassungFPR rrp1;
		private Infragistics.Win.Misc.UltraGroupBox groupBox1;
		protected Infragistics.Win.Misc.UltraPanel pnlMaximalBeitrag;
		protected Infragistics.Win.Misc.UltraLabel lblMaximalbeitrag;
		protected Common_UI.ButtonControls.CalcButton btnRentenbeginn;
		protected Infragistics.Win.Misc.UltraPanel panel1;
		protected Common_UI.ButtonControls.CalcButton btnBruttorenteRentenbeginn;
		protected Infragistics.Win.Misc.UltraLabel label3;
		protected Common_UI.Components.Input.CurrencyInput naBruttorenteRentenbeginn;
		protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
		protected RadioButton rdbSteuerersparnisRentenbeginn;
		protected RadioButton rdbSteuerersparnisAktJahr;
		private Detailanalysen detailanalysen1;
		private Infragistics.Win.Misc.UltraGroupBox groupBox2;
		protected Infragistics.Win.Misc.UltraLabel label1;
		protected Common_UI.Components.Input.CurrencyInput naNettorenteRentenbeginn;
		private PieChart3DFPRSteuerersparnis pieChart3DFPRSteuerersparnis1;

		/// <summary>
		/// Initializes a new instance of the <see cref="Beitragsvorgabe"/> class.
		/// </summary>
		public Beitragsvorgabe()
		{
			// Runs first, because the calls that follow act on the controls it creates.
			InitializeComponent();

			setVisualStyle();
			registerKeyEventHandler(this);

			// Without an application context the scenario fields stay null, so DataUpdated must
			// not run in that state.
			if (AppContextProvider.getApplicationContext() == null)
				return;

			// The cast throws if the customer's scenario is not an FPRSzenario.
			szenario = (FPRSzenario)Kunde.getSzenario();
			versorgungswegBasisrente = szenario.getVersorgungsWegBasisrente();
		}


		/// <inheritdoc/>
		public override void DataUpdated()
		{
			base.DataUpdated();

			// Basisrentendaten
			rrp1.setData(versorgungswegBasisrente, true, true, true, true, true, true, "InfoKuerzungsbetrag");

			// Vorgabe Mindestbeitrag
			int minRentenbeginnalter = Kunde.getAktuellesProgramm().getMindestRentenbeginnalter();
			// Counts years only, so the birthday within the year is ignored, plus one. Born 1960
			// with a calculation date in 2024 gives 65.
			int aktuellesAlter = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() -
								 Kunde.getInteressent().getGeburtsdatum().getYear() + 1;

			// The earliest offered start age is never below the programme minimum and never below
			// the computed current age.
			int minAlter = Math.Max(minRentenbeginnalter, aktuellesAlter);
			// When minAlter exceeds this value, the loop below adds no items.
			int maxAlter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

			// Refilling the list and setting Value raises ValueChanged, which writes the start age
			// back to the model.
			cbRentenbeginn.Items.Clear();
			// If the current age exceeds the programme maximum, the list stays empty.
			for (int rentenAlter = minAlter; rentenAlter <= maxAlter; rentenAlter++)
				cbRentenbeginn.Items.Add(rentenAlter);

			cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.minimum);
			// A null value means the stored start age is not among the list items; the programme
			// maximum is then written to the model and read back.
			if (cbRentenbeginn.Value == null)
			{
				Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
				cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.minimum);
			}

			// Summary
			naBruttorenteRentenbeginn.Value = versorgungswegBasisrente.getBruttorente();
			// Read after the start age is settled above, so the amounts belong to the age now
			// shown.
			naNettorenteRentenbeginn.Value = versorgungswegBasisrente.getNettorente();

			// Diagramm Steuerersparnis
			pieChart3DFPRSteuerersparnis1.setData(ChartDataGenerator.generateChartDataSteuerersparnis(szenario, rdbSteuerersparnisAktJahr.Checked));
			// setData only supplies the values; the chart is redrawn by setChart.
			pieChart3DFPRSteuerersparnis1.setChart();
			checkValidation();
		}

		/// <summary>
		/// Opens the dialog without an owner and reads nothing back from it; the display changes
		/// only when DataUpdated runs again.
		/// </summary>
		private void btnRentenbeginn_Click(object sender, EventArgs e)
		{
			ErfassungLebenserwartung Erfassung = new ErfassungLebenserwartung(false);
			Erfassung.ShowDialog();
		}

		/// <summary>
		/// Wired to the combo's ValueChanged event in InitializeComponent, so it also runs whenever
		/// DataUpdated assigns Value.
		/// </summary>
		private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (!(cbRentenbeginn.Value is int))
				return;

			// Ignores free text in the drop-down, which does not yield an int value, so only list
			// entries reach the model.
			Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);
		}

		private void btnBruttorenteRentenbeginn_Click(object sender, EventArgs e)
		{
			// Edits the cached Basisrente path, with this control as the dialog's owner.
			ErfassungVorgabewerte Erfassung = new ErfassungVorgabewerte(versorgungswegBasisrente, true, true);
			Erfassung.ShowDialog(this);
		}

		private void rdbSteuerersparnisAktJahr_CheckedChanged(object sender, EventArgs e)
		{
			// Both radio buttons share this handler, so one switch redraws the chart once per
			// button. The chart reads rdbSteuerersparnisAktJahr.Checked, so unchecked means the
			// sum up to the start of payments.
			DataUpdated();
		}

		/// <inheritdoc/>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// The rdbSteuerersparnisAktJahr button starts checked, so the first chart shows the
		/// monthly saving for the current year. cbRentenbeginn uses the DropDown style, which lets
		/// the user type free text next to the listed ages. Both radio buttons are bound to the
		/// same CheckedChanged handler.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.btnBruttorenteRentenbeginn = new Common_UI.ButtonControls.CalcButton();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.naBruttorenteRentenbeginn = new Common_UI.Components.Input.CurrencyInput();
			this.naNettorenteRentenbeginn = new Common_UI.Components.Input.CurrencyInput();
			this.pnlMaximalBeitrag = new Infragistics.Win.Misc.UltraPanel();
			this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.btnRentenbeginn = new Common_UI.ButtonControls.CalcButton();
			this.lblMaximalbeitrag = new Infragistics.Win.Misc.UltraLabel();
			this.rdbSteuerersparnisRentenbeginn = new System.Windows.Forms.RadioButton();
			this.rdbSteuerersparnisAktJahr = new System.Windows.Forms.RadioButton();
			this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
			this.pieChart3DFPRSteuerersparnis1 = new Common_Base.Charting.PieChart3D.PieChart3DFPRSteuerersparnis();
			this.detailanalysen1 = new Tool_UI.FPR.CustomControls.Detailanalysen();
			this.rrp1 = new Tool_UI.FPR.CustomControls.BasisrentenerfassungFPR();
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
			this.groupBox1.SuspendLayout();
			this.panel1.ClientArea.SuspendLayout();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.naBruttorenteRentenbeginn)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naNettorenteRentenbeginn)).BeginInit();
			this.pnlMaximalBeitrag.ClientArea.SuspendLayout();
			this.pnlMaximalBeitrag.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
			this.groupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.pieChart3DFPRSteuerersparnis1)).BeginInit();
			this.SuspendLayout();
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Controls.Add(this.panel1);
			this.groupBox1.Controls.Add(this.naNettorenteRentenbeginn);
			this.groupBox1.Controls.Add(this.pnlMaximalBeitrag);
			this.groupBox1.Location = new System.Drawing.Point(19, 311);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(393, 102);
			this.groupBox1.TabIndex = 1;
			this.groupBox1.Text = "Rentenleistung Basisrente";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(6, 68);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(253, 22);
			this.label1.TabIndex = 296;
			this.label1.Text = "Nettorente pro Monat zu Rentenbeginn";
			// 
			// panel1
			// 
			this.panel1.ClientArea.Controls.Add(this.btnBruttorenteRentenbeginn);
			this.panel1.ClientArea.Controls.Add(this.label3);
			this.panel1.ClientArea.Controls.Add(this.naBruttorenteRentenbeginn);
			this.panel1.Location = new System.Drawing.Point(3, 42);
			this.panel1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(467, 22);
			this.panel1.TabIndex = 297;
			// 
			// btnBruttorenteRentenbeginn
			// 
			appearance1.BackColor = System.Drawing.Color.Blue;
			appearance1.ForeColor = System.Drawing.Color.Blue;
			this.btnBruttorenteRentenbeginn.Appearance = appearance1;
			this.btnBruttorenteRentenbeginn.BackColorInternal = System.Drawing.Color.Blue;
			this.btnBruttorenteRentenbeginn.ForeColor = System.Drawing.Color.Blue;
			this.btnBruttorenteRentenbeginn.Location = new System.Drawing.Point(237, 0);
			this.btnBruttorenteRentenbeginn.Margin = new System.Windows.Forms.Padding(0);
			this.btnBruttorenteRentenbeginn.Name = "btnBruttorenteRentenbeginn";
			this.btnBruttorenteRentenbeginn.Size = new System.Drawing.Size(22, 22);
			this.btnBruttorenteRentenbeginn.TabIndex = 295;
			this.btnBruttorenteRentenbeginn.TabStop = false;
			this.btnBruttorenteRentenbeginn.Tag = "calcButton";
			this.btnBruttorenteRentenbeginn.Click += new System.EventHandler(this.btnBruttorenteRentenbeginn_Click);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(3, 0);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(253, 22);
			this.label3.TabIndex = 1;
			this.label3.Text = "Bruttorente pro Monat zu Rentenbeginn";
			// 
			// naBruttorenteRentenbeginn
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naBruttorenteRentenbeginn.Appearance = appearance2;
			this.naBruttorenteRentenbeginn.AutoSize = false;
			this.naBruttorenteRentenbeginn.Location = new System.Drawing.Point(266, 0);
			this.naBruttorenteRentenbeginn.Name = "naBruttorenteRentenbeginn";
			this.naBruttorenteRentenbeginn.PromptChar = ' ';
			this.naBruttorenteRentenbeginn.ReadOnly = true;
			this.naBruttorenteRentenbeginn.Size = new System.Drawing.Size(118, 20);
			this.naBruttorenteRentenbeginn.TabIndex = 2;
			this.naBruttorenteRentenbeginn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naBruttorenteRentenbeginn.TabStop = false;
			// 
			// naNettorenteRentenbeginn
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naNettorenteRentenbeginn.Appearance = appearance3;
			this.naNettorenteRentenbeginn.AutoSize = false;
			this.naNettorenteRentenbeginn.Location = new System.Drawing.Point(269, 68);
			this.naNettorenteRentenbeginn.Name = "naNettorenteRentenbeginn";
			this.naNettorenteRentenbeginn.PromptChar = ' ';
			this.naNettorenteRentenbeginn.ReadOnly = true;
			this.naNettorenteRentenbeginn.Size = new System.Drawing.Size(118, 20);
			this.naNettorenteRentenbeginn.TabIndex = 297;
			this.naNettorenteRentenbeginn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naNettorenteRentenbeginn.TabStop = false;
			// 
			// pnlMaximalBeitrag
			// 
			this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.cbRentenbeginn);
			this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnRentenbeginn);
			this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.lblMaximalbeitrag);
			this.pnlMaximalBeitrag.Location = new System.Drawing.Point(3, 16);
			this.pnlMaximalBeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
			this.pnlMaximalBeitrag.Name = "pnlMaximalBeitrag";
			this.pnlMaximalBeitrag.Size = new System.Drawing.Size(467, 23);
			this.pnlMaximalBeitrag.TabIndex = 3;
			// 
			// cbRentenbeginn
			// 
			this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
			this.cbRentenbeginn.Location = new System.Drawing.Point(266, 0);
			this.cbRentenbeginn.Name = "cbRentenbeginn";
			this.cbRentenbeginn.Size = new System.Drawing.Size(118, 21);
			this.cbRentenbeginn.TabIndex = 297;
			this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
			// 
			// btnRentenbeginn
			// 
			appearance4.BackColor = System.Drawing.Color.Blue;
			appearance4.ForeColor = System.Drawing.Color.Blue;
			this.btnRentenbeginn.Appearance = appearance4;
			this.btnRentenbeginn.BackColorInternal = System.Drawing.Color.Blue;
			this.btnRentenbeginn.ForeColor = System.Drawing.Color.Blue;
			this.btnRentenbeginn.Location = new System.Drawing.Point(237, 0);
			this.btnRentenbeginn.Margin = new System.Windows.Forms.Padding(0);
			this.btnRentenbeginn.Name = "btnRentenbeginn";
			this.btnRentenbeginn.Size = new System.Drawing.Size(22, 22);
			this.btnRentenbeginn.TabIndex = 295;
			this.btnRentenbeginn.TabStop = false;
			this.btnRentenbeginn.Tag = "calcButton";
			this.btnRentenbeginn.Click += new System.EventHandler(this.btnRentenbeginn_Click);
			// 
			// lblMaximalbeitrag
			// 
			this.lblMaximalbeitrag.Location = new System.Drawing.Point(3, 0);
			this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
			this.lblMaximalbeitrag.Size = new System.Drawing.Size(253, 22);
			this.lblMaximalbeitrag.TabIndex = 1;
			this.lblMaximalbeitrag.Text = "Rentenbeginn im Alter von";
			// 
			// rdbSteuerersparnisRentenbeginn
			// 
			this.rdbSteuerersparnisRentenbeginn.Location = new System.Drawing.Point(6, 47);
			this.rdbSteuerersparnisRentenbeginn.Name = "rdbSteuerersparnisRentenbeginn";
			this.rdbSteuerersparnisRentenbeginn.Size = new System.Drawing.Size(255, 22);
			this.rdbSteuerersparnisRentenbeginn.TabIndex = 346;
			this.rdbSteuerersparnisRentenbeginn.Text = "Summe bis Rentenbeginn";
			this.rdbSteuerersparnisRentenbeginn.CheckedChanged += new System.EventHandler(this.rdbSteuerersparnisAktJahr_CheckedChanged);
			// 
			// rdbSteuerersparnisAktJahr
			// 
			this.rdbSteuerersparnisAktJahr.Checked = true;
			this.rdbSteuerersparnisAktJahr.Location = new System.Drawing.Point(6, 19);
			this.rdbSteuerersparnisAktJahr.Name = "rdbSteuerersparnisAktJahr";
			this.rdbSteuerersparnisAktJahr.Size = new System.Drawing.Size(255, 22);
			this.rdbSteuerersparnisAktJahr.TabIndex = 345;
			this.rdbSteuerersparnisAktJahr.TabStop = true;
			this.rdbSteuerersparnisAktJahr.Text = "pro Monat im aktuellen Jahr";
			this.rdbSteuerersparnisAktJahr.CheckedChanged += new System.EventHandler(this.rdbSteuerersparnisAktJahr_CheckedChanged);
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.pieChart3DFPRSteuerersparnis1);
			this.groupBox2.Controls.Add(this.rdbSteuerersparnisAktJahr);
			this.groupBox2.Controls.Add(this.rdbSteuerersparnisRentenbeginn);
			this.groupBox2.Location = new System.Drawing.Point(418, 3);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(383, 410);
			this.groupBox2.TabIndex = 349;
			this.groupBox2.Text = "Steuerersparnis der Basisrente";
			// 
			// pieChart3DFPRSteuerersparnis1
			// 
			this.pieChart3DFPRSteuerersparnis1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
			paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
			paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
			this.pieChart3DFPRSteuerersparnis1.Axis.PE = paintElement1;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
			this.pieChart3DFPRSteuerersparnis1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.MajorGridLines.Visible = true;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.MinorGridLines.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.X.Visible = true;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Labels.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.MajorGridLines.Visible = true;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.MinorGridLines.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.X2.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.MajorGridLines.Visible = true;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.MinorGridLines.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y.Visible = true;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Labels.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.MajorGridLines.Visible = true;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.MinorGridLines.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Y2.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.Labels.ItemFormatString = "";
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.MajorGridLines.Visible = true;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.MinorGridLines.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Labels.ItemFormatString = "";
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Labels.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.MajorGridLines.Visible = true;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.MinorGridLines.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.Axis.Z2.Visible = false;
			this.pieChart3DFPRSteuerersparnis1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
			this.pieChart3DFPRSteuerersparnis1.ColorModel.AlphaLevel = ((byte)(150));
			this.pieChart3DFPRSteuerersparnis1.Location = new System.Drawing.Point(5, 94);
			this.pieChart3DFPRSteuerersparnis1.Name = "pieChart3DFPRSteuerersparnis1";
			this.pieChart3DFPRSteuerersparnis1.Size = new System.Drawing.Size(376, 304);
			this.pieChart3DFPRSteuerersparnis1.TabIndex = 347;
			// 
			// detailanalysen1
			// 
			this.detailanalysen1.Location = new System.Drawing.Point(19, 419);
			this.detailanalysen1.Name = "detailanalysen1";
			this.detailanalysen1.Size = new System.Drawing.Size(782, 63);
			this.detailanalysen1.Style = null;
			this.detailanalysen1.TabIndex = 348;
			// 
			// rrp1
			// 
			this.rrp1.Location = new System.Drawing.Point(19, 3);
			this.rrp1.Name = "rrp1";
			this.rrp1.Size = new System.Drawing.Size(393, 410);
			this.rrp1.Style = null;
			this.rrp1.TabIndex = 0;
			// 
			// Beitragsvorgabe
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.detailanalysen1);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.rrp1);
			this.Name = "Beitragsvorgabe";
			this.Size = new System.Drawing.Size(804, 553);
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
			this.groupBox1.ResumeLayout(false);
			this.panel1.ClientArea.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.naBruttorenteRentenbeginn)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naNettorenteRentenbeginn)).EndInit();
			this.pnlMaximalBeitrag.ClientArea.ResumeLayout(false);
			this.pnlMaximalBeitrag.ClientArea.PerformLayout();
			this.pnlMaximalBeitrag.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
			this.groupBox2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.pieChart3DFPRSteuerersparnis1)).EndInit();
			this.ResumeLayout(false);
		}
	}
}
