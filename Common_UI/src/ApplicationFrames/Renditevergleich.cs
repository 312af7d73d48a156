/*
 * Shows a dialog that compares pension products as a bar chart. For each product, the net return
 * is grossed up by the Abgeltungsteuer rate that SteuerService computes for the current Kunde. The
 * pre-tax return, the net return and the tax share go as items to ChartFactory, and the chart it
 * builds replaces the one on the form. The intro label's resource text is filled with the first
 * three product names, and the Schließen button closes the dialog with OK.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Steema.TeeChart;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using EvraRia.Collection;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection.Interfaces;
using Common_Base.Types.Finance;
using ZaldeNor.Steuer.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Base.Charting.ChartUtil;

namespace Common_UI.ApplicationFrames
{
	public class Renditevergleich : UIDetailmasken
	{
		/// <summary>
		/// Products to compare; fillGUI reads entries 0 to 2 for the label text, so the list needs
		/// at least three entries.
		/// </summary>
		protected IListJN<VersorgungswegRente> mRentenProdukte;
		private IContainer components = null;
		private TChart tChart1;
		private UltraLabel label1;

		#region contructor
		/// <summary>
		/// Standard ctor
		/// </summary>
		public Renditevergleich(IListJN<VersorgungswegRente> renten)
		{
			// The controls must exist before fillGUI writes to label1 and tChart1, and
			// mRentenProdukte must be assigned before fillGUI reads it.
			InitializeComponent();
			setVisualStyle();
			mRentenProdukte = renten;
			fillGUI();
		}

		#endregion

		#region members
		protected void fillGUI()
		{
			IListJN<RenditevergleichItem> lstRenditevergleich = new ListJN<RenditevergleichItem>();
			// label1.Text is loaded from the resources as a format string, and formatting
			// overwrites it, so fillGUI can fill it only once.
			label1.Text = string.Format(label1.Text, mRentenProdukte.get(0).getProdukt(), mRentenProdukte.get(1).getProdukt(), mRentenProdukte.get(2).getProdukt());

			IInputSteuer inputSteuer = new InputSteuer(Kunde);
			SteuerService steuer = new SteuerService(inputSteuer);

			decimal abgeltungsteuerSatz = steuer.getOutput().getAbgeltungsteuersatz();


			foreach (VersorgungswegRente  renteProdukt in mRentenProdukte)
			{
				// Grosses up the net return: with net 3 and a rate of 0.25, 3 / 0.75 = 4 before
				// tax, and the difference of 1 is the tax share; a rate of exactly 1 makes this
				// decimal division throw DivideByZeroException.
				decimal renditevorSteuer = renteProdukt.getNettorendite() / (1 - abgeltungsteuerSatz);
				decimal steuerzusatz = renditevorSteuer - renteProdukt.getNettorendite();

				// Each of the three product types yields the same kind of item, and a product of
				// any other type gets no bar.
				if (renteProdukt is VersorgungsWegBasisrente)
				{	
					RenditevergleichItem basisRenteItem = new RenditevergleichItem(renditevorSteuer, renteProdukt.getNettorendite(),
					                                                               steuerzusatz, string.Empty, string.Empty,
					                                                               renteProdukt.getProduktDruckName());
					lstRenditevergleich.add(basisRenteItem);
				}
				else if (renteProdukt is VersorgungswegKlassischeRente)
				{
					RenditevergleichItem basisRenteItem = new RenditevergleichItem(renditevorSteuer, renteProdukt.getNettorendite(),
					                                                               steuerzusatz, string.Empty, string.Empty,
					                                                               renteProdukt.getProduktDruckName());
					lstRenditevergleich.add(basisRenteItem);
				}
				else if (renteProdukt is VersorgungswegInvestmendFonds)
				{
					RenditevergleichItem basisRenteItem = new RenditevergleichItem(renditevorSteuer, renteProdukt.getNettorendite(),
					                                                               steuerzusatz, string.Empty, string.Empty,
					                                                               renteProdukt.getProduktDruckName());
					lstRenditevergleich.add(basisRenteItem);
				}
			}
			// Replaces the chart object on tChart1 with the one built from the items, then
			// repaints the chart and the form.
			tChart1.Chart=ChartFactory.createBarChartRenditeVergleich(lstRenditevergleich);
			tChart1.Refresh();
			Refresh();
		}

		#endregion events
		private void btnOk_Click(object sender, System.EventArgs e)
		{
			DialogResult = DialogResult.OK;
			Close();
		}

		/// <summary>
		/// InitializeComponent sets this button invisible.
		/// </summary>
		private void btnAbbrechen_Click(object sender, System.EventArgs e)
		{
			DialogResult = DialogResult.Cancel;
			Close();
		}
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if(components != null)
					components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Creates the chart and the intro label and places them on the form; label1's text is
		/// loaded from the form's resources.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Renditevergleich));
			this.tChart1 = new Steema.TeeChart.TChart();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			pnlHeader.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(974, 32);
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(87, 13);
			this.lblTitel.Text = "Renditevergleich";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((byte)(127)), ((byte)(157)), ((byte)(185)));
			this.btnAbbrechen.Location = new System.Drawing.Point(583, 617);
			this.btnAbbrechen.Visible = false;
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((byte)(127)), ((byte)(157)), ((byte)(185)));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((byte)(200)), ((byte)(214)), ((byte)(225)));
			this.btnOk.Location = new System.Drawing.Point(439, 617);
			this.btnOk.Size = new System.Drawing.Size(105, 25);
			this.btnOk.Text = "Schließen";
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// tChart1
			// 
			this.tChart1.Aspect.ElevationFloat = 345D;
			this.tChart1.Aspect.RotationFloat = 345D;
			this.tChart1.Axes.Bottom.Automatic = true;
			this.tChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Bottom.Grid.ZPosition = 0D;
			this.tChart1.Axes.Depth.Automatic = true;
			this.tChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Depth.Grid.ZPosition = 0D;
			this.tChart1.Axes.DepthTop.Automatic = true;
			this.tChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.DepthTop.Grid.ZPosition = 0D;
			this.tChart1.Axes.Left.Automatic = true;
			this.tChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Left.Grid.ZPosition = 0D;
			this.tChart1.Axes.Right.Automatic = true;
			this.tChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Right.Grid.ZPosition = 0D;
			this.tChart1.Axes.Top.Automatic = true;
			this.tChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Top.Grid.ZPosition = 0D;
			this.tChart1.BackColor = System.Drawing.Color.White;
			this.tChart1.Header.Lines = new string[] {
        "TeeChart"};
			this.tChart1.Legend.Shadow.Visible = true;
			this.tChart1.Legend.Title.Font.Bold = true;
			this.tChart1.Legend.Title.Pen.Visible = false;
			this.tChart1.Location = new System.Drawing.Point(3, 122);
			this.tChart1.Name = "tChart1";
			this.tChart1.Panel.Brush.Color = System.Drawing.Color.White;
			this.tChart1.Size = new System.Drawing.Size(967, 489);
			this.tChart1.TabIndex = 37;
			this.tChart1.Walls.Back.AutoHide = false;
			this.tChart1.Walls.Bottom.AutoHide = false;
			this.tChart1.Walls.Left.AutoHide = false;
			this.tChart1.Walls.Right.AutoHide = false;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(68, 44);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(850, 75);
			this.label1.TabIndex = 38;
			this.label1.Text = resources.GetString("label1.Text");
			// 
			// Renditevergleich
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(974, 652);
			this.Controls.Add(this.tChart1);
			this.Controls.Add(this.label1);
			this.Name = "Renditevergleich";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Renditevergleich";
			this.Titel = "Renditevergleich";
			this.Controls.SetChildIndex(this.label1, 0);
			this.Controls.SetChildIndex(this.tChart1, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.ResumeLayout(false);

		}
	}
}
