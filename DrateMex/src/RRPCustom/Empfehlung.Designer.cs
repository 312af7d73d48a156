namespace DrateMex.RRPCustom
{
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;
	using Infragistics.Win;
	using Infragistics.Win.Layout;
	using Infragistics.Win.Misc;
	using Infragistics.Win.UltraWinChart;
	using Infragistics.Win.UltraWinEditors;
	using Infragistics.Win.UltraWinTabControl;
	using Tool_UI.RRP.ApplicationControls;

	/// <summary>
	/// Summary description for Empfehlung.
	/// </summary>
	partial class Empfehlung
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private Container components = null;

		/// <summary>
		/// Initialize the trigger value
		/// </summary>
		private bool firstStart = true;

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new Container();
			var appearance2 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
			var appearance11 = new Infragistics.Win.Appearance();
			var appearance12 = new Infragistics.Win.Appearance();
			this.cbWertentwicklung = new UltraComboEditor();
			this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
			this.label1 = new UltraLabel();
			this.cbProduktlinie = new UltraComboEditor();
			this.bindingProduktlinie = new BindingSource(this.components);
			this.label4 = new UltraLabel();
			this.lblWertentwicklungFKP = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.grpVergleichNettorendite)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoRentePrivateRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoRentePrivateRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragKlassischeRV)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragKlassischeRV)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettorenditeKlassischeRV)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoRenteBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragBasisRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBasisRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettorenditeBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpBerechnungsVorgaben)).BeginInit();
			this.grpBerechnungsVorgaben.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neMaximalerJahresBeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpDetailanalyseInfo)).BeginInit();
			this.grpDetailanalyseInfo.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbProduktlinie)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingProduktlinie)).BeginInit();
			this.SuspendLayout();
			// 
			// grpVergleichNettorendite
			// 
			this.grpVergleichNettorendite.Location = new System.Drawing.Point(19, 109);
			// 
			// lblNettobeitrag
			// 
			this.lblNettobeitrag.Location = new System.Drawing.Point(438, 2);
			// 
			// lblBruttobeitrag
			// 
			this.lblBruttobeitrag.Location = new System.Drawing.Point(349, 2);
			// 
			// btnHoechstbeitrag
			// 
			this.btnHoechstbeitrag.Location = new System.Drawing.Point(257, 75);
			// 
			// lblBruttoRente
			// 
			this.lblBruttoRente.Location = new System.Drawing.Point(527, 2);
			// 
			// lblNettorente
			// 
			this.lblNettorente.Location = new System.Drawing.Point(615, 2);
			// 
			// btnRenteErfassen
			// 
			this.btnRenteErfassen.Location = new System.Drawing.Point(625, 79);
			// 
			// label8
			// 
			this.label8.Location = new System.Drawing.Point(415, 79);
			// 
			// lblTariffinder
			// 
			this.lblTariffinder.Location = new System.Drawing.Point(794, 2);
			// 
			// btnTariffinderPrivateRente
			// 
			this.btnTariffinderPrivateRente.Location = new System.Drawing.Point(818, 0);
			// 
			// btnDetailsPrivateRente
			// 
			this.btnDetailsPrivateRente.Location = new System.Drawing.Point(744, 0);
			// 
			// neNettoRentePrivateRente
			// 
			this.neNettoRentePrivateRente.Location = new System.Drawing.Point(615, 0);
			// 
			// neBruttoRentePrivateRente
			// 
			this.neBruttoRentePrivateRente.Location = new System.Drawing.Point(527, 0);
			// 
			// btnInfoKlassischeRente
			// 
			this.btnInfoKlassischeRente.Location = new System.Drawing.Point(706, 0);
			// 
			// neNettoBeitragKlassischeRV
			// 
			this.neNettoBeitragKlassischeRV.Location = new System.Drawing.Point(438, 0);
			// 
			// neBruttoBeitragKlassischeRV
			// 
			this.neBruttoBeitragKlassischeRV.Location = new System.Drawing.Point(349, 0);
			// 
			// neNettorenditeKlassischeRV
			// 
			this.neNettorenditeKlassischeRV.Location = new System.Drawing.Point(245, 0);
			// 
			// btnTariffinderBasisrente
			// 
			this.btnTariffinderBasisrente.Location = new System.Drawing.Point(818, 0);
			// 
			// btnDetailBasisrente
			// 
			this.btnDetailBasisrente.Location = new System.Drawing.Point(744, 0);
			// 
			// neNettoRenteBasisrente
			// 
			this.neNettoRenteBasisrente.Location = new System.Drawing.Point(615, 0);
			// 
			// neBruttoRenteBasisrente
			// 
			this.neBruttoRenteBasisrente.Location = new System.Drawing.Point(527, 0);
			// 
			// btnInfoBasisrente
			// 
			this.btnInfoBasisrente.Location = new System.Drawing.Point(706, 0);
			// 
			// neNettoBeitragBasisRente
			// 
			this.neNettoBeitragBasisRente.Location = new System.Drawing.Point(438, 0);
			// 
			// neBruttoBeitragBasisRente
			// 
			this.neBruttoBeitragBasisRente.Location = new System.Drawing.Point(349, 0);
			// 
			// neNettorenditeBasisrente
			// 
			this.neNettorenditeBasisrente.Location = new System.Drawing.Point(245, 0);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(700, 2);
			// 
			// label9
			// 
			this.label9.Location = new System.Drawing.Point(729, 2);
			// 
			// lblProduktvergleich
			// 
			this.lblProduktvergleich.Location = new System.Drawing.Point(241, 2);
			// 
			// btnKlassischeRenteRechner
			// 
			this.btnKlassischeRenteRechner.Location = new System.Drawing.Point(321, 0);
			// 
			// btnBasisrenteRechner
			// 
			this.btnBasisrenteRechner.Location = new System.Drawing.Point(321, 0);
			// 
			// lblPrivateRente
			// 
			this.lblPrivateRente.Size = new System.Drawing.Size(235, 22);
			// 
			// lblBasisrente
			// 
			this.lblBasisrente.Size = new System.Drawing.Size(235, 22);
			// 
			// grpBerechnungsVorgaben
			// 
			this.grpBerechnungsVorgaben.Controls.Add(this.cbProduktlinie);
			this.grpBerechnungsVorgaben.Controls.Add(this.label4);
			this.grpBerechnungsVorgaben.Controls.Add(this.cbWertentwicklung);
			this.grpBerechnungsVorgaben.Controls.Add(this.infoButton1);
			this.grpBerechnungsVorgaben.Controls.Add(this.label1);
			this.grpBerechnungsVorgaben.Location = new System.Drawing.Point(19, 4);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.cbProduktauswahl, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.label6, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.lblMaximalerJahresbeitrag, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.neMaximalerJahresBeitrag, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.btnHoechstbeitrag, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.label8, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.btnRenteErfassen, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.btnInfoWirkungsgrad, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.calcInflation, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.label1, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.infoButton1, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.cbWertentwicklung, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.label4, 0);
			this.grpBerechnungsVorgaben.Controls.SetChildIndex(this.cbProduktlinie, 0);
			// 
			// cylinderColumnChart3DNettoRendite1
			// 
			this.cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
			appearance2.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Solid;
			appearance2.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
			this.cylinderColumnChart3DNettoRendite1.Axis.PE = appearance2;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
			this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Stacked;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.X.Visible = true;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Stacked;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.X2.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Stacked;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y.Visible = true;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Stacked;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.ItemFormatString = "";
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Stacked;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Stacked;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.ItemFormatString = "";
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Stacked;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Stacked;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Visible = true;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Visible = false;
			this.cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = ((byte)(150));
			// 
			// neMaximalerJahresBeitrag
			// 
			this.neMaximalerJahresBeitrag.Location = new System.Drawing.Point(283, 75);
			// 
			// lblMaximalerJahresbeitrag
			// 
			this.lblMaximalerJahresbeitrag.Location = new System.Drawing.Point(8, 75);
			// 
			// btnInfoWirkungsgrad
			// 
			this.btnInfoWirkungsgrad.Location = new System.Drawing.Point(554, 44);
			// 
			// cbProduktauswahl
			// 
			appearance11.TextTrimming = TextTrimming.EllipsisCharacter;
			this.cbProduktauswahl.Appearance = appearance11;
			this.cbProduktauswahl.Location = new System.Drawing.Point(609, 44);
			this.cbProduktauswahl.TabIndex = 3;
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(386, 44);
			// 
			// calcInflation
			// 
			this.calcInflation.Location = new System.Drawing.Point(581, 44);
			// 
			// grpDetailanalyseInfo
			// 
			this.grpDetailanalyseInfo.Location = new System.Drawing.Point(19, 449);
			this.grpDetailanalyseInfo.Size = new System.Drawing.Size(786, 85);
			// 
			// btnDetailAnalyse
			// 
			this.btnDetailAnalyse.Location = new System.Drawing.Point(581, 21);
			this.btnDetailAnalyse.Size = new System.Drawing.Size(195, 25);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(9, 50);
			// 
			// btnVorsorgeaufwendungen
			// 
			this.btnVorsorgeaufwendungen.Location = new System.Drawing.Point(581, 50);
			this.btnVorsorgeaufwendungen.Size = new System.Drawing.Size(195, 25);
			// 
			// cbWertentwicklung
			// 
			this.cbWertentwicklung.DisplayMember = "Value";
			this.cbWertentwicklung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbWertentwicklung.Location = new System.Drawing.Point(609, 17);
			this.cbWertentwicklung.Name = "cbWertentwicklung";
			this.cbWertentwicklung.Size = new System.Drawing.Size(160, 21);
			this.cbWertentwicklung.TabIndex = 2;
			this.cbWertentwicklung.ValueMember = "Key";
			this.cbWertentwicklung.ValueChanged += new System.EventHandler(this.cbWertentwicklung_SelectedIndexChanged);
			// 
			// infoButton1
			// 
			appearance12.BackColor = System.Drawing.Color.Red;
			appearance12.ForeColor = System.Drawing.Color.Red;
			this.infoButton1.Appearance = appearance12;
			this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
			this.infoButton1.ForeColor = System.Drawing.Color.Red;
			this.infoButton1.Location = new System.Drawing.Point(581, 17);
			this.infoButton1.Name = "infoButton1";
			this.infoButton1.Size = new System.Drawing.Size(22, 22);
			this.infoButton1.TabIndex = 314;
			this.infoButton1.TabStop = false;
			this.infoButton1.Tag = "infoButton";
			this.infoButton1.Text = "infoButton1";
			this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(386, 17);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(187, 23);
			this.label1.TabIndex = 315;
			this.label1.Text = "angenommene Wertentwicklung";
			// 
			// cbProduktlinie
			// 
			this.cbProduktlinie.DataSource = this.bindingProduktlinie;
			this.cbProduktlinie.DisplayMember = "Value";
			this.cbProduktlinie.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbProduktlinie.Location = new System.Drawing.Point(148, 17);
			this.cbProduktlinie.Name = "cbProduktlinie";
			this.cbProduktlinie.Size = new System.Drawing.Size(222, 21);
			this.cbProduktlinie.TabIndex = 1;
			this.cbProduktlinie.ValueMember = "Key";
			this.cbProduktlinie.ValueChanged += new System.EventHandler(this.cbProduktlinie_SelectedIndexChanged);
			// 
			// bindingProduktlinie
			// 
			this.bindingProduktlinie.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(8, 17);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(136, 23);
			this.label4.TabIndex = 317;
			this.label4.Text = "Auswahl Produktlinie";
			// 
			// lblWertentwicklungFKP
			// 
			this.lblWertentwicklungFKP.AutoSize = true;
			this.lblWertentwicklungFKP.Location = new System.Drawing.Point(35, 240);
			this.lblWertentwicklungFKP.Name = "lblWertentwicklungFKP";
			this.lblWertentwicklungFKP.Size = new System.Drawing.Size(110, 13);
			this.lblWertentwicklungFKP.TabIndex = 8;
			this.lblWertentwicklungFKP.Text = "FKP Wertentwicklung";
			// 
			// Empfehlung
			// 
			this.Controls.Add(this.lblWertentwicklungFKP);
			this.Name = "Empfehlung";
			this.Controls.SetChildIndex(this.grpDetailanalyseInfo, 0);
			this.Controls.SetChildIndex(this.grpVergleichNettorendite, 0);
			this.Controls.SetChildIndex(this.grpBerechnungsVorgaben, 0);
			this.Controls.SetChildIndex(this.lblWertentwicklungFKP, 0);
			((System.ComponentModel.ISupportInitialize)(this.grpVergleichNettorendite)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoRentePrivateRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoRentePrivateRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragKlassischeRV)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragKlassischeRV)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettorenditeKlassischeRV)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoRenteBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragBasisRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBasisRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettorenditeBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpBerechnungsVorgaben)).EndInit();
			this.grpBerechnungsVorgaben.ResumeLayout(false);
			this.grpBerechnungsVorgaben.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neMaximalerJahresBeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpDetailanalyseInfo)).EndInit();
			this.grpDetailanalyseInfo.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbProduktlinie)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingProduktlinie)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion
	}
}
