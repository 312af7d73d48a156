/*
 * A scrolling WinForms control that stacks fourteen numbered question controls in one vertical
 * column and feeds them all the same data. InitializeComponent builds the children, numbers them 1
 * to 14 and gives them to a flow layout manager. setData must run after construction to fill them.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;

using EvnoTo.INVEST.Model.Szenariodaten;
using EvraRia.Util;



namespace DrateMex.CustomControls.INVEST.Fragen
{
    public class ctrlEFAFragenListe : UIBasisControl
	{
		private System.ComponentModel.IContainer components;
		private UltraPanel flowLayoutPanel1;
        internal ctrlFrage ctrlFrage21;
        internal ctrlFrage ctrlFrage31;
        internal ctrlFrage ctrlFrage41;
        internal ctrlFrage ctrlFrage51;
        internal ctrlFrage ctrlFrage61;
        internal ctrlFrage ctrlFrage71;
        internal ctrlFrage ctrlFrage81;
        internal ctrlFrage ctrlFrage91;
        public ctrlFrage ctrlFrage101;
        internal ctrlFrage ctrlFrage111;
        internal ctrlFrage ctrlFrage121;
        internal ctrlFrage ctrlFrage131;
        internal ctrlFrage ctrlFrage141;
        public ctrlFrage1 ctrlFrage11;
        /// <summary>
        /// Created with the components container, so Dispose releases it along with the container.
        /// </summary>
        private UltraFlowLayoutManager ultraFlowLayoutManager1;

		public ctrlEFAFragenListe()
		{
			this.InitializeComponent();
		}

        /// <summary>
        /// Keeps no state of its own: passes the same four arguments, plus a trailing false, to
        /// each child in question order. A null model reaches every child unchecked.
        /// </summary>
        public void setData(InvestmentFragen investmentFragen, DateTimeJN versicherungsbeginn, bool isStandalone, int anzahlProdukte)
        {
            // The first question uses a different control type from the other thirteen but takes
            // the same setData arguments.
            this.ctrlFrage11.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage21.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage31.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage41.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage51.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage61.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage71.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage81.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage91.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage101.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage111.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage121.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage131.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
            this.ctrlFrage141.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, false);
        }

		/// <summary>
		/// Only the container holding the layout manager is released here. The child controls are
		/// disposed by the base class through its Controls collection.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

        /// <summary>
        /// The fixed Locations follow a 4-pixel gap: question 2 is at 4 + 226 + 4 = 234. The
        /// vertical, non-wrapping flow manager sets the final positions.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlFrage11 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage1();
            this.ctrlFrage21 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage31 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage41 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage51 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage61 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage71 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage81 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage91 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage101 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage111 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage121 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage131 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ctrlFrage141 = new DrateMex.CustomControls.INVEST.Fragen.ctrlFrage();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.AutoScroll = true;
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage11);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage21);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage31);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage41);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage51);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage61);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage71);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage81);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage91);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage101);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage111);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage121);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage131);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.ctrlFrage141);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(786, 433);
            this.flowLayoutPanel1.TabIndex = 0;
            // 
            // ctrlFrage11
            // 
            this.ctrlFrage11.Fragennummer = 1;
            this.ctrlFrage11.Location = new System.Drawing.Point(0, 4);
            this.ctrlFrage11.Name = "ctrlFrage11";
            this.ctrlFrage11.Size = new System.Drawing.Size(761, 226);
            this.ctrlFrage11.Style = null;
            this.ctrlFrage11.TabIndex = 0;
            // 
            // ctrlFrage21
            // 
            this.ctrlFrage21.Fragennummer = 2;
            this.ctrlFrage21.Location = new System.Drawing.Point(0, 234);
            this.ctrlFrage21.Name = "ctrlFrage21";
            this.ctrlFrage21.Size = new System.Drawing.Size(761, 102);
            this.ctrlFrage21.Style = null;
            this.ctrlFrage21.TabIndex = 1;
            // 
            // ctrlFrage31
            // 
            this.ctrlFrage31.Fragennummer = 3;
            this.ctrlFrage31.Location = new System.Drawing.Point(0, 340);
            this.ctrlFrage31.Name = "ctrlFrage31";
            this.ctrlFrage31.Size = new System.Drawing.Size(761, 152);
            this.ctrlFrage31.Style = null;
            this.ctrlFrage31.TabIndex = 2;
            // 
            // ctrlFrage41
            // 
            this.ctrlFrage41.Fragennummer = 4;
            this.ctrlFrage41.Location = new System.Drawing.Point(0, 496);
            this.ctrlFrage41.Name = "ctrlFrage41";
            this.ctrlFrage41.Size = new System.Drawing.Size(761, 152);
            this.ctrlFrage41.Style = null;
            this.ctrlFrage41.TabIndex = 3;
            // 
            // ctrlFrage51
            // 
            this.ctrlFrage51.Fragennummer = 5;
            this.ctrlFrage51.Location = new System.Drawing.Point(0, 652);
            this.ctrlFrage51.Name = "ctrlFrage51";
            this.ctrlFrage51.Size = new System.Drawing.Size(761, 178);
            this.ctrlFrage51.Style = null;
            this.ctrlFrage51.TabIndex = 4;
            // 
            // ctrlFrage61
            // 
            this.ctrlFrage61.Fragennummer = 6;
            this.ctrlFrage61.Location = new System.Drawing.Point(0, 834);
            this.ctrlFrage61.Name = "ctrlFrage61";
            this.ctrlFrage61.Size = new System.Drawing.Size(761, 154);
            this.ctrlFrage61.Style = null;
            this.ctrlFrage61.TabIndex = 5;
            // 
            // ctrlFrage71
            // 
            this.ctrlFrage71.Fragennummer = 7;
            this.ctrlFrage71.Location = new System.Drawing.Point(0, 992);
            this.ctrlFrage71.Name = "ctrlFrage71";
            this.ctrlFrage71.Size = new System.Drawing.Size(761, 220);
            this.ctrlFrage71.Style = null;
            this.ctrlFrage71.TabIndex = 6;
            // 
            // ctrlFrage81
            // 
            this.ctrlFrage81.Fragennummer = 8;
            this.ctrlFrage81.Location = new System.Drawing.Point(0, 1216);
            this.ctrlFrage81.Name = "ctrlFrage81";
            this.ctrlFrage81.Size = new System.Drawing.Size(761, 197);
            this.ctrlFrage81.Style = null;
            this.ctrlFrage81.TabIndex = 7;
            // 
            // ctrlFrage91
            // 
            this.ctrlFrage91.Fragennummer = 9;
            this.ctrlFrage91.Location = new System.Drawing.Point(0, 1417);
            this.ctrlFrage91.Name = "ctrlFrage91";
            this.ctrlFrage91.Size = new System.Drawing.Size(761, 201);
            this.ctrlFrage91.Style = null;
            this.ctrlFrage91.TabIndex = 8;
            // 
            // ctrlFrage101
            // 
            this.ctrlFrage101.Fragennummer = 10;
            this.ctrlFrage101.Location = new System.Drawing.Point(0, 1622);
            this.ctrlFrage101.Name = "ctrlFrage101";
            this.ctrlFrage101.Size = new System.Drawing.Size(761, 198);
            this.ctrlFrage101.Style = null;
            this.ctrlFrage101.TabIndex = 9;
            // 
            // ctrlFrage111
            // 
            this.ctrlFrage111.Fragennummer = 11;
            this.ctrlFrage111.Location = new System.Drawing.Point(0, 1824);
            this.ctrlFrage111.Name = "ctrlFrage111";
            this.ctrlFrage111.Size = new System.Drawing.Size(761, 222);
            this.ctrlFrage111.Style = null;
            this.ctrlFrage111.TabIndex = 10;
            // 
            // ctrlFrage121
            // 
            this.ctrlFrage121.Fragennummer = 12;
            this.ctrlFrage121.Location = new System.Drawing.Point(0, 2050);
            this.ctrlFrage121.Name = "ctrlFrage121";
            this.ctrlFrage121.Size = new System.Drawing.Size(761, 177);
            this.ctrlFrage121.Style = null;
            this.ctrlFrage121.TabIndex = 11;
            // 
            // ctrlFrage131
            // 
            this.ctrlFrage131.Fragennummer = 13;
            this.ctrlFrage131.Location = new System.Drawing.Point(0, 2231);
            this.ctrlFrage131.Name = "ctrlFrage131";
            this.ctrlFrage131.Size = new System.Drawing.Size(761, 177);
            this.ctrlFrage131.Style = null;
            this.ctrlFrage131.TabIndex = 12;
            // 
            // ctrlFrage141
            // 
            this.ctrlFrage141.Fragennummer = 14;
            this.ctrlFrage141.Location = new System.Drawing.Point(0, 2412);
            this.ctrlFrage141.Name = "ctrlFrage141";
            this.ctrlFrage141.Size = new System.Drawing.Size(761, 198);
            this.ctrlFrage141.Style = null;
            this.ctrlFrage141.TabIndex = 13;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ctrlEFAFragenListe
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Name = "ctrlEFAFragenListe";
            this.Size = new System.Drawing.Size(786, 433);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
		
		
	}
}
