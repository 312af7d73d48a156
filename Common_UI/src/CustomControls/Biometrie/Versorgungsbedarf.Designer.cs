using System.Windows.Forms;
using Common_Base.Charting.CylinderStackColumnChart3D;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_UI.CustomControls.Biometrie;
namespace Common_UI.CustomControls.Biometrie
{
    partial class Versorgungsbedarf
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

         /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.grpAbsicherungsluecke = new UltraGroupBox();
            this.calcGRV = new Common_UI.ButtonControls.CalcButton();
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1 = new CylinderStackColumnChart3DBUVersorgungsbedarf();
            this.naLueckeVolleEU = new CurrencyInput();
            this.naLueckeTeilweiseEU = new CurrencyInput();
            this.naLueckeBU = new CurrencyInput();
            this.label6 = new UltraLabel();
            this.naBestehendeAbsicherungEU = new CurrencyInput();
            this.neBestehendeAbsicherungEU = new CurrencyInput();
            this.label12 = new UltraLabel();
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig = new CurrencyInput();
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig = new CurrencyInput();
            this.neBestehendeAbsicherungBU = new CurrencyInput();
            this.label11 = new UltraLabel();
            this.naVolleErwerbsminderungsrente = new CurrencyInput();
            this.naTeilweiseErwerbsminderungsrente = new CurrencyInput();
            this.naRentenhoeheteilweiseBU = new CurrencyInput();
            this.label10 = new UltraLabel();
            this.naBUBedarf_vollerwerbsunfaehig = new CurrencyInput();
            this.naBUBedarf_teilwerwerbsunfaehig = new CurrencyInput();
            this.naBUBedarf_Berufsunfaehig = new CurrencyInput();
            this.panel2 = new UltraPanel();
            this.label5 = new UltraLabel();
            this.label4 = new UltraLabel();
            this.label3 = new UltraLabel();
            this.label2 = new UltraLabel();
            this.label1 = new UltraLabel();
            this.grpAbsicherungsbedarf = new UltraGroupBox();
            this.rdbEuro = new System.Windows.Forms.RadioButton();
            this.rdbProzent = new System.Windows.Forms.RadioButton();
            this.neBUBedarfProzent = new PercentageInput();
            this.neBUBedarf = new CurrencyInput();
            this.label13 = new UltraLabel();
            this.label9 = new UltraLabel();
            this.label8 = new UltraLabel();
            this.naNettoArbeitseinkommenAktuellesJahr = new CurrencyInput();
            this.lblNettoArbeitseinkommen = new UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpAbsicherungsluecke)).BeginInit();
            this.grpAbsicherungsluecke.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderStackColumnChart3DbuVersorgungsbedarf1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naLueckeVolleEU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naLueckeTeilweiseEU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naLueckeBU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBestehendeAbsicherungEU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherungEU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBestehendeAbsicherungBU_vollerwerbsunfaehig)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherungBU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVolleErwerbsminderungsrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naTeilweiseErwerbsminderungsrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRentenhoeheteilweiseBU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBUBedarf_vollerwerbsunfaehig)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBUBedarf_teilwerwerbsunfaehig)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBUBedarf_Berufsunfaehig)).BeginInit();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpAbsicherungsbedarf)).BeginInit();
            this.grpAbsicherungsbedarf.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBUBedarfProzent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUBedarf)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoArbeitseinkommenAktuellesJahr)).BeginInit();
            this.SuspendLayout();
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.PE = paintElement1;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Labels.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.X2.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Labels.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Y2.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Labels.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Axis.Z2.Visible = false;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Location = new System.Drawing.Point(9, 189);
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Name = "cylinderStackColumnChart3DbuVersorgungsbedarf1";
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.Size = new System.Drawing.Size(760, 200);
            this.cylinderStackColumnChart3DbuVersorgungsbedarf1.TabIndex = 318;
            // 
            // grpAbsicherungsluecke
            // 
            this.grpAbsicherungsluecke.Controls.Add(this.calcGRV);
            this.grpAbsicherungsluecke.Controls.Add(this.cylinderStackColumnChart3DbuVersorgungsbedarf1);
            this.grpAbsicherungsluecke.Controls.Add(this.naLueckeVolleEU);
            this.grpAbsicherungsluecke.Controls.Add(this.naLueckeTeilweiseEU);
            this.grpAbsicherungsluecke.Controls.Add(this.naLueckeBU);
            this.grpAbsicherungsluecke.Controls.Add(this.label6);
            this.grpAbsicherungsluecke.Controls.Add(this.naBestehendeAbsicherungEU);
            this.grpAbsicherungsluecke.Controls.Add(this.neBestehendeAbsicherungEU);
            this.grpAbsicherungsluecke.Controls.Add(this.label12);
            this.grpAbsicherungsluecke.Controls.Add(this.naBestehendeAbsicherungBU_vollerwerbsunfaehig);
            this.grpAbsicherungsluecke.Controls.Add(this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig);
            this.grpAbsicherungsluecke.Controls.Add(this.neBestehendeAbsicherungBU);
            this.grpAbsicherungsluecke.Controls.Add(this.label11);
            this.grpAbsicherungsluecke.Controls.Add(this.naVolleErwerbsminderungsrente);
            this.grpAbsicherungsluecke.Controls.Add(this.naTeilweiseErwerbsminderungsrente);
            this.grpAbsicherungsluecke.Controls.Add(this.naRentenhoeheteilweiseBU);
            this.grpAbsicherungsluecke.Controls.Add(this.label10);
            this.grpAbsicherungsluecke.Controls.Add(this.naBUBedarf_vollerwerbsunfaehig);
            this.grpAbsicherungsluecke.Controls.Add(this.naBUBedarf_teilwerwerbsunfaehig);
            this.grpAbsicherungsluecke.Controls.Add(this.naBUBedarf_Berufsunfaehig);
            this.grpAbsicherungsluecke.Controls.Add(this.panel2);
            this.grpAbsicherungsluecke.Controls.Add(this.label5);
            this.grpAbsicherungsluecke.Controls.Add(this.label4);
            this.grpAbsicherungsluecke.Controls.Add(this.label3);
            this.grpAbsicherungsluecke.Controls.Add(this.label2);
            this.grpAbsicherungsluecke.Controls.Add(this.label1);
            this.grpAbsicherungsluecke.Location = new System.Drawing.Point(3, 135);
            this.grpAbsicherungsluecke.Name = "grpAbsicherungsluecke";
            this.grpAbsicherungsluecke.Size = new System.Drawing.Size(772, 393);
            this.grpAbsicherungsluecke.TabIndex = 2;
            this.grpAbsicherungsluecke.Text = "Absicherungslücke bei Berufs-/Erwerbsunfähigkeit";
            // 
            // calcGRV
            // 
            this.calcGRV.Appearance.BackColor = System.Drawing.Color.Blue;
            this.calcGRV.Appearance.ForeColor = System.Drawing.Color.Blue;
            this.calcGRV.BackColorInternal = System.Drawing.Color.Blue;
            this.calcGRV.ForeColor = System.Drawing.Color.Blue;
            this.calcGRV.Location = new System.Drawing.Point(400, 78);
            this.calcGRV.Name = "calcGRV";
            this.calcGRV.Size = new System.Drawing.Size(22, 22);
            this.calcGRV.TabIndex = 319;
            this.calcGRV.TabStop = false;
            this.calcGRV.Tag = "calcButton";
            this.calcGRV.Click += new System.EventHandler(this.calcGRV_Click);
            // 
            // naLueckeVolleEU
            // 
            this.naLueckeVolleEU.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naLueckeVolleEU.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naLueckeVolleEU.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naLueckeVolleEU.AutoSize = false;
            this.naLueckeVolleEU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naLueckeVolleEU.Location = new System.Drawing.Point(656, 162);
            this.naLueckeVolleEU.Name = "naLueckeVolleEU";
            this.naLueckeVolleEU.PromptChar = ' ';
            this.naLueckeVolleEU.ReadOnly = true;
            this.naLueckeVolleEU.Size = new System.Drawing.Size(96, 22);
            this.naLueckeVolleEU.TabIndex = 317;
            this.naLueckeVolleEU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naLueckeVolleEU.TabStop = false;
            // 
            // naLueckeTeilweiseEU
            // 
            this.naLueckeTeilweiseEU.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naLueckeTeilweiseEU.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naLueckeTeilweiseEU.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naLueckeTeilweiseEU.AutoSize = false;
            this.naLueckeTeilweiseEU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naLueckeTeilweiseEU.Location = new System.Drawing.Point(541, 162);
            this.naLueckeTeilweiseEU.Name = "naLueckeTeilweiseEU";
            this.naLueckeTeilweiseEU.PromptChar = ' ';
            this.naLueckeTeilweiseEU.ReadOnly = true;
            this.naLueckeTeilweiseEU.Size = new System.Drawing.Size(96, 22);
            this.naLueckeTeilweiseEU.TabIndex = 316;
            this.naLueckeTeilweiseEU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naLueckeTeilweiseEU.TabStop = false;
            // 
            // naLueckeBU
            // 
            this.naLueckeBU.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naLueckeBU.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naLueckeBU.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naLueckeBU.AutoSize = false;
            this.naLueckeBU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naLueckeBU.Location = new System.Drawing.Point(426, 162);
            this.naLueckeBU.Name = "naLueckeBU";
            this.naLueckeBU.PromptChar = ' ';
            this.naLueckeBU.ReadOnly = true;
            this.naLueckeBU.Size = new System.Drawing.Size(96, 22);
            this.naLueckeBU.TabIndex = 315;
            this.naLueckeBU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naLueckeBU.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 162);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(414, 22);
            this.label6.TabIndex = 314;
            this.label6.Text = "= Absicherungslücke pro Monat";
            // 
            // naBestehendeAbsicherungEU
            // 
            this.naBestehendeAbsicherungEU.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBestehendeAbsicherungEU.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naBestehendeAbsicherungEU.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBestehendeAbsicherungEU.AutoSize = false;
            this.naBestehendeAbsicherungEU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBestehendeAbsicherungEU.Location = new System.Drawing.Point(656, 130);
            this.naBestehendeAbsicherungEU.Name = "naBestehendeAbsicherungEU";
            this.naBestehendeAbsicherungEU.PromptChar = ' ';
            this.naBestehendeAbsicherungEU.ReadOnly = true;
            this.naBestehendeAbsicherungEU.Size = new System.Drawing.Size(96, 22);
            this.naBestehendeAbsicherungEU.TabIndex = 313;
            this.naBestehendeAbsicherungEU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBestehendeAbsicherungEU.TabStop = false;
            // 
            // neBestehendeAbsicherungEU
            // 
            this.neBestehendeAbsicherungEU.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBestehendeAbsicherungEU.AutoSize = false;
            this.neBestehendeAbsicherungEU.Location = new System.Drawing.Point(541, 130);
            this.neBestehendeAbsicherungEU.Name = "neBestehendeAbsicherungEU";
            this.neBestehendeAbsicherungEU.PromptChar = ' ';
            this.neBestehendeAbsicherungEU.Size = new System.Drawing.Size(96, 22);
            this.neBestehendeAbsicherungEU.TabIndex = 1;
            this.neBestehendeAbsicherungEU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBestehendeAbsicherungEU.Validated += new System.EventHandler(this.neBestehendeAbsicherungEU_Validated);
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(6, 130);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(414, 22);
            this.label12.TabIndex = 310;
            this.label12.Text = "abzgl. bestehende private Erwerbsunfähigkeitsrente pro Monat";
            // 
            // naBestehendeAbsicherungBU_vollerwerbsunfaehig
            // 
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.AutoSize = false;
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.Location = new System.Drawing.Point(656, 104);
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.Name = "naBestehendeAbsicherungBU_vollerwerbsunfaehig";
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.PromptChar = ' ';
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.ReadOnly = true;
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.Size = new System.Drawing.Size(96, 22);
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.TabIndex = 309;
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBestehendeAbsicherungBU_vollerwerbsunfaehig.TabStop = false;
            // 
            // naBestehendeAbsicherungBU_teilwerwerbsunfaehig
            // 
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.AutoSize = false;
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.Location = new System.Drawing.Point(541, 104);
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.Name = "naBestehendeAbsicherungBU_teilwerwerbsunfaehig";
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.PromptChar = ' ';
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.ReadOnly = true;
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.Size = new System.Drawing.Size(96, 22);
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.TabIndex = 308;
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig.TabStop = false;
            // 
            // neBestehendeAbsicherungBU
            // 
            this.neBestehendeAbsicherungBU.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBestehendeAbsicherungBU.AutoSize = false;
            this.neBestehendeAbsicherungBU.Location = new System.Drawing.Point(426, 104);
            this.neBestehendeAbsicherungBU.Name = "neBestehendeAbsicherungBU";
            this.neBestehendeAbsicherungBU.PromptChar = ' ';
            this.neBestehendeAbsicherungBU.Size = new System.Drawing.Size(96, 22);
            this.neBestehendeAbsicherungBU.TabIndex = 0;
            this.neBestehendeAbsicherungBU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBestehendeAbsicherungBU.Validated += new System.EventHandler(this.neBestehendeAbsicherungBU_Validated);
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(6, 104);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(414, 22);
            this.label11.TabIndex = 306;
            this.label11.Text = "abzgl. bestehende private Berufsunfähigkeitsrente pro Monat";
            // 
            // naVolleErwerbsminderungsrente
            // 
            this.naVolleErwerbsminderungsrente.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVolleErwerbsminderungsrente.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naVolleErwerbsminderungsrente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVolleErwerbsminderungsrente.AutoSize = false;
            this.naVolleErwerbsminderungsrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVolleErwerbsminderungsrente.Location = new System.Drawing.Point(656, 78);
            this.naVolleErwerbsminderungsrente.Name = "naVolleErwerbsminderungsrente";
            this.naVolleErwerbsminderungsrente.PromptChar = ' ';
            this.naVolleErwerbsminderungsrente.ReadOnly = true;
            this.naVolleErwerbsminderungsrente.Size = new System.Drawing.Size(96, 22);
            this.naVolleErwerbsminderungsrente.TabIndex = 305;
            this.naVolleErwerbsminderungsrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naVolleErwerbsminderungsrente.TabStop = false;
            // 
            // naTeilweiseErwerbsminderungsrente
            // 
            this.naTeilweiseErwerbsminderungsrente.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naTeilweiseErwerbsminderungsrente.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naTeilweiseErwerbsminderungsrente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naTeilweiseErwerbsminderungsrente.AutoSize = false;
            this.naTeilweiseErwerbsminderungsrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naTeilweiseErwerbsminderungsrente.Location = new System.Drawing.Point(541, 78);
            this.naTeilweiseErwerbsminderungsrente.Name = "naTeilweiseErwerbsminderungsrente";
            this.naTeilweiseErwerbsminderungsrente.PromptChar = ' ';
            this.naTeilweiseErwerbsminderungsrente.ReadOnly = true;
            this.naTeilweiseErwerbsminderungsrente.Size = new System.Drawing.Size(96, 22);
            this.naTeilweiseErwerbsminderungsrente.TabIndex = 304;
            this.naTeilweiseErwerbsminderungsrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naTeilweiseErwerbsminderungsrente.TabStop = false;
            // 
            // naRentenhoeheteilweiseBU
            // 
            this.naRentenhoeheteilweiseBU.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naRentenhoeheteilweiseBU.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naRentenhoeheteilweiseBU.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naRentenhoeheteilweiseBU.AutoSize = false;
            this.naRentenhoeheteilweiseBU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naRentenhoeheteilweiseBU.Location = new System.Drawing.Point(426, 78);
            this.naRentenhoeheteilweiseBU.Name = "naRentenhoeheteilweiseBU";
            this.naRentenhoeheteilweiseBU.PromptChar = ' ';
            this.naRentenhoeheteilweiseBU.ReadOnly = true;
            this.naRentenhoeheteilweiseBU.Size = new System.Drawing.Size(96, 22);
            this.naRentenhoeheteilweiseBU.TabIndex = 303;
            this.naRentenhoeheteilweiseBU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naRentenhoeheteilweiseBU.TabStop = false;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(6, 78);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(388, 22);
            this.label10.TabIndex = 302;
            this.label10.Text = "abzgl. gesetzliche Erwerbsminderungsrente pro Monat";
            // 
            // naBUBedarf_vollerwerbsunfaehig
            // 
            this.naBUBedarf_vollerwerbsunfaehig.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBUBedarf_vollerwerbsunfaehig.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naBUBedarf_vollerwerbsunfaehig.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBUBedarf_vollerwerbsunfaehig.AutoSize = false;
            this.naBUBedarf_vollerwerbsunfaehig.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBUBedarf_vollerwerbsunfaehig.Location = new System.Drawing.Point(656, 52);
            this.naBUBedarf_vollerwerbsunfaehig.Name = "naBUBedarf_vollerwerbsunfaehig";
            this.naBUBedarf_vollerwerbsunfaehig.PromptChar = ' ';
            this.naBUBedarf_vollerwerbsunfaehig.ReadOnly = true;
            this.naBUBedarf_vollerwerbsunfaehig.Size = new System.Drawing.Size(96, 22);
            this.naBUBedarf_vollerwerbsunfaehig.TabIndex = 301;
            this.naBUBedarf_vollerwerbsunfaehig.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBUBedarf_vollerwerbsunfaehig.TabStop = false;
            // 
            // naBUBedarf_teilwerwerbsunfaehig
            // 
            this.naBUBedarf_teilwerwerbsunfaehig.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBUBedarf_teilwerwerbsunfaehig.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naBUBedarf_teilwerwerbsunfaehig.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBUBedarf_teilwerwerbsunfaehig.AutoSize = false;
            this.naBUBedarf_teilwerwerbsunfaehig.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBUBedarf_teilwerwerbsunfaehig.Location = new System.Drawing.Point(541, 52);
            this.naBUBedarf_teilwerwerbsunfaehig.Name = "naBUBedarf_teilwerwerbsunfaehig";
            this.naBUBedarf_teilwerwerbsunfaehig.PromptChar = ' ';
            this.naBUBedarf_teilwerwerbsunfaehig.ReadOnly = true;
            this.naBUBedarf_teilwerwerbsunfaehig.Size = new System.Drawing.Size(96, 22);
            this.naBUBedarf_teilwerwerbsunfaehig.TabIndex = 300;
            this.naBUBedarf_teilwerwerbsunfaehig.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBUBedarf_teilwerwerbsunfaehig.TabStop = false;
            // 
            // naBUBedarf_Berufsunfaehig
            // 
            this.naBUBedarf_Berufsunfaehig.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBUBedarf_Berufsunfaehig.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naBUBedarf_Berufsunfaehig.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBUBedarf_Berufsunfaehig.AutoSize = false;
            this.naBUBedarf_Berufsunfaehig.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBUBedarf_Berufsunfaehig.Location = new System.Drawing.Point(426, 52);
            this.naBUBedarf_Berufsunfaehig.Name = "naBUBedarf_Berufsunfaehig";
            this.naBUBedarf_Berufsunfaehig.PromptChar = ' ';
            this.naBUBedarf_Berufsunfaehig.ReadOnly = true;
            this.naBUBedarf_Berufsunfaehig.Size = new System.Drawing.Size(96, 22);
            this.naBUBedarf_Berufsunfaehig.TabIndex = 299;
            this.naBUBedarf_Berufsunfaehig.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naBUBedarf_Berufsunfaehig.TabStop = false;
            // 
            // panel2
            // 
            this.panel2.BackColorInternal = System.Drawing.Color.Black;
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(9, 156);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(760, 1);
            this.panel2.TabIndex = 5;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(6, 52);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(414, 22);
            this.label5.TabIndex = 5;
            this.label5.Text = "Absicherungsbedarf pro Monat";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(646, 20);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(123, 22);
            this.label4.TabIndex = 3;
            this.label4.Tag = "labelMiddle";
            this.label4.Text = "voll erwerbsunfähig";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(526, 10);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(129, 33);
            this.label3.TabIndex = 2;
            this.label3.Tag = "labelMiddle";
            this.label3.Text = "teilweise\r\nerwerbsunfähig";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(414, 20);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(123, 22);
            this.label2.TabIndex = 1;
            this.label2.Tag = "labelMiddle";
            this.label2.Text = "berufsunfähig";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 20);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(402, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Grad der Berufs-/Erwerbsunfähigkeit";
            // 
            // grpAbsicherungsbedarf
            // 
            this.grpAbsicherungsbedarf.Controls.Add(this.rdbEuro);
            this.grpAbsicherungsbedarf.Controls.Add(this.rdbProzent);
            this.grpAbsicherungsbedarf.Controls.Add(this.neBUBedarfProzent);
            this.grpAbsicherungsbedarf.Controls.Add(this.neBUBedarf);
            this.grpAbsicherungsbedarf.Controls.Add(this.label13);
            this.grpAbsicherungsbedarf.Controls.Add(this.label9);
            this.grpAbsicherungsbedarf.Controls.Add(this.label8);
            this.grpAbsicherungsbedarf.Controls.Add(this.naNettoArbeitseinkommenAktuellesJahr);
            this.grpAbsicherungsbedarf.Controls.Add(this.lblNettoArbeitseinkommen);
            this.grpAbsicherungsbedarf.Location = new System.Drawing.Point(3, 3);
            this.grpAbsicherungsbedarf.Name = "grpAbsicherungsbedarf";
            this.grpAbsicherungsbedarf.Size = new System.Drawing.Size(537, 126);
            this.grpAbsicherungsbedarf.TabIndex = 1;
            this.grpAbsicherungsbedarf.Text = "Absicherungsbedarf bei Berufs-/Erwerbsunfähigkeit";
            // 
            // rdbEuro
            // 
            this.rdbEuro.Location = new System.Drawing.Point(475, 43);
            this.rdbEuro.Name = "rdbEuro";
            this.rdbEuro.Size = new System.Drawing.Size(48, 22);
            this.rdbEuro.TabIndex = 327;
            this.rdbEuro.TabStop = true;
            this.rdbEuro.Text = "in €";
            // 
            // rdbProzent
            // 
            this.rdbProzent.Location = new System.Drawing.Point(426, 43);
            this.rdbProzent.Name = "rdbProzent";
            this.rdbProzent.Size = new System.Drawing.Size(49, 22);
            this.rdbProzent.TabIndex = 0;
            this.rdbProzent.TabStop = true;
            this.rdbProzent.Text = "in %";
            this.rdbProzent.CheckedChanged += new System.EventHandler(this.rdbProzent_CheckedChanged);
            // 
            // neBUBedarfProzent
            // 
            this.neBUBedarfProzent.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBUBedarfProzent.AutoSize = false;
            this.neBUBedarfProzent.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neBUBedarfProzent.Location = new System.Drawing.Point(426, 69);
            this.neBUBedarfProzent.Margin = new System.Windows.Forms.Padding(0);
            this.neBUBedarfProzent.MaskInput = "nnn.nn\\%";
            this.neBUBedarfProzent.MaxValue = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.neBUBedarfProzent.Name = "neBUBedarfProzent";
            this.neBUBedarfProzent.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Currency;
            this.neBUBedarfProzent.PromptChar = ' ';
            this.neBUBedarfProzent.Size = new System.Drawing.Size(96, 22);
            this.neBUBedarfProzent.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnRight;
            this.neBUBedarfProzent.SpinIncrement = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.neBUBedarfProzent.TabIndex = 1;
            this.neBUBedarfProzent.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBUBedarfProzent.ValueChanged += new System.EventHandler(this.neBUBedarfProzent_Validated);
            this.neBUBedarfProzent.Validated += new System.EventHandler(this.neBUBedarfProzent_Validated);
            // 
            // neBUBedarf
            // 
            this.neBUBedarf.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBUBedarf.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.neBUBedarf.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBUBedarf.AutoSize = false;
            this.neBUBedarf.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBUBedarf.Location = new System.Drawing.Point(426, 95);
            this.neBUBedarf.Name = "neBUBedarf";
            this.neBUBedarf.PromptChar = ' ';
            this.neBUBedarf.ReadOnly = true;
            this.neBUBedarf.Size = new System.Drawing.Size(96, 22);
            this.neBUBedarf.TabIndex = 2;
            this.neBUBedarf.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBUBedarf.TabStop = false;
            this.neBUBedarf.Validated += new System.EventHandler(this.neBUBedarf_Validated);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(6, 95);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(414, 22);
            this.label13.TabIndex = 323;
            this.label13.Text = "Absicherungsbedarf in € pro Monat";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(6, 69);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(414, 22);
            this.label9.TabIndex = 321;
            this.label9.Text = "Absicherungsbedarf in %";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(6, 43);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(414, 22);
            this.label8.TabIndex = 319;
            this.label8.Text = "Vorgabe Absicherungsbedarf";
            // 
            // naNettoArbeitseinkommenAktuellesJahr
            // 
            this.naNettoArbeitseinkommenAktuellesJahr.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettoArbeitseinkommenAktuellesJahr.Appearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.naNettoArbeitseinkommenAktuellesJahr.Appearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naNettoArbeitseinkommenAktuellesJahr.AutoSize = false;
            this.naNettoArbeitseinkommenAktuellesJahr.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettoArbeitseinkommenAktuellesJahr.Location = new System.Drawing.Point(426, 17);
            this.naNettoArbeitseinkommenAktuellesJahr.Name = "naNettoArbeitseinkommenAktuellesJahr";
            this.naNettoArbeitseinkommenAktuellesJahr.PromptChar = ' ';
            this.naNettoArbeitseinkommenAktuellesJahr.ReadOnly = true;
            this.naNettoArbeitseinkommenAktuellesJahr.Size = new System.Drawing.Size(96, 22);
            this.naNettoArbeitseinkommenAktuellesJahr.TabIndex = 318;
            this.naNettoArbeitseinkommenAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.naNettoArbeitseinkommenAktuellesJahr.TabStop = false;
            // 
            // lblNettoArbeitseinkommen
            // 
            this.lblNettoArbeitseinkommen.Location = new System.Drawing.Point(6, 17);
            this.lblNettoArbeitseinkommen.Name = "lblNettoArbeitseinkommen";
            this.lblNettoArbeitseinkommen.Size = new System.Drawing.Size(414, 22);
            this.lblNettoArbeitseinkommen.TabIndex = 318;
            this.lblNettoArbeitseinkommen.Text = "<TextNettoArbeitseinkommen_{VI/PA}> pro Monat";
            // 
            // Versorgungsbedarf
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpAbsicherungsbedarf);
            this.Controls.Add(this.grpAbsicherungsluecke);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "Versorgungsbedarf";
            this.Size = new System.Drawing.Size(778, 564);
            ((System.ComponentModel.ISupportInitialize)(this.grpAbsicherungsluecke)).EndInit();
            this.grpAbsicherungsluecke.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderStackColumnChart3DbuVersorgungsbedarf1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naLueckeVolleEU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naLueckeTeilweiseEU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naLueckeBU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBestehendeAbsicherungEU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherungEU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBestehendeAbsicherungBU_vollerwerbsunfaehig)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBestehendeAbsicherungBU_teilwerwerbsunfaehig)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherungBU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVolleErwerbsminderungsrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naTeilweiseErwerbsminderungsrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRentenhoeheteilweiseBU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBUBedarf_vollerwerbsunfaehig)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBUBedarf_teilwerwerbsunfaehig)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBUBedarf_Berufsunfaehig)).EndInit();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpAbsicherungsbedarf)).EndInit();
            this.grpAbsicherungsbedarf.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBUBedarfProzent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUBedarf)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoArbeitseinkommenAktuellesJahr)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private UltraGroupBox grpAbsicherungsluecke;
        private UltraLabel label5;
        private UltraLabel label4;
        private UltraLabel label3;
        private UltraLabel label2;
        private UltraLabel label1;
        private UltraPanel panel2;
        private UltraLabel label6;
        private UltraLabel label12;
        private UltraLabel label11;
        private UltraLabel label10;
        private UltraGroupBox grpAbsicherungsbedarf;
        private UltraLabel label13;
        private UltraLabel label9;
        private UltraLabel label8;
        private UltraLabel lblNettoArbeitseinkommen;
        private System.Windows.Forms.RadioButton rdbEuro;
        private System.Windows.Forms.RadioButton rdbProzent;
        private CylinderStackColumnChart3DBUVersorgungsbedarf cylinderStackColumnChart3DbuVersorgungsbedarf1;
        private CurrencyInput naLueckeVolleEU;
        private CurrencyInput naLueckeTeilweiseEU;
        private CurrencyInput naLueckeBU;
        private CurrencyInput naBestehendeAbsicherungEU;
        private CurrencyInput neBestehendeAbsicherungEU;
        private CurrencyInput naBestehendeAbsicherungBU_vollerwerbsunfaehig;
        private CurrencyInput naBestehendeAbsicherungBU_teilwerwerbsunfaehig;
        private CurrencyInput neBestehendeAbsicherungBU;
        private CurrencyInput naVolleErwerbsminderungsrente;
        private CurrencyInput naTeilweiseErwerbsminderungsrente;
        private CurrencyInput naRentenhoeheteilweiseBU;
        private CurrencyInput naBUBedarf_vollerwerbsunfaehig;
        private CurrencyInput naBUBedarf_teilwerwerbsunfaehig;
        private CurrencyInput naBUBedarf_Berufsunfaehig;
        private CurrencyInput neBUBedarf;
        private CurrencyInput naNettoArbeitseinkommenAktuellesJahr;
        private PercentageInput neBUBedarfProzent;
        private ButtonControls.CalcButton calcGRV;
    }
}
