/*
 * Shows an investment analysis as three tabs (investor mentality, investment choice, result) and
 * keeps their child controls filled from one shared set of data. setData stores its arguments in
 * fields. When the control is not standalone, it routes the updateGUI events of nested child
 * controls to fillGUI and then runs fillGUI once. fillGUI passes the stored fields to the children
 * and shows either the APM pair or the EFA pair of controls, depending on the investment choice.
 * Tab changes update the recorded current tab, which setSelectedTab uses as the base for stepping
 * forward or back.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Shared;
using Infragistics.Win.UltraWinTabControl;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;

namespace DrateMex.CustomControls.INVEST
{
    /// <summary>
    /// Control zur Bedarfsanalyse.
    /// </summary>
	public class ctrlInvestment : UIBasisControl
	{
        #region Attribute

        /// <summary>
        /// These fields keep the last arguments given to setData. Every later fillGUI, including
        /// one raised by a child event, reads them again, so setData has to run before fillGUI can
        /// do any work.
        /// </summary>
        InvestmentData investmentData;
        InvestmentFragen investmentFragen;
        bool isStandalone;
        DateTimeJN versicherungsbeginn;
        VersorgungswegRente rente;
        int anzahlProdukte;
        bool isEBT;
        /// <summary>
        /// This is the reference tab for setSelectedTab. The constructor sets it to the first tab,
        /// and SelectedTabChanged updates it.
        /// </summary>
        UltraTab aktuellerTab;
        #endregion

        #region Constructor

        /// <summary>
        /// Konstruktor
        /// </summary>
        public ctrlInvestment()
		{
			// Initialisierung für Windows Form-Designer
            //
            InitializeComponent();
            // This must come after InitializeComponent, because the tabs are created there. Index
            // 0 is the "Anleger" tab.
            aktuellerTab = ultraTabControl1.Tabs[0];
        }
        #endregion

        #region Properties

        /// <summary>
        /// Setzt die aktuelle Tabpage.
        /// </summary>
        public void setAktuellerTab(UltraTab value)
        {
            // Only the stored reference changes here; the tab shown in ultraTabControl1 is not
            // switched.
            aktuellerTab = value;
        }

        /// <summary>
        /// Liefert die aktuelle Tabpage.
        /// </summary>
        public UltraTab getAktuellerTab()
        {
            return aktuellerTab;
        }
        #endregion

        #region Methoden

        /// <summary>
        /// Setzt das Control.
        /// </summary>
        public void setData(InvestmentData investmentData, InvestmentFragen investmentFragen, bool isStandalone, 
            DateTimeJN versicherungsbeginn, VersorgungswegRente rente=null, int anzahlProdukte=1, bool isEBT=false)
        {
            // All values are stored before any handler is attached or fillGUI runs, so each
            // refresh sees the new data.
            this.investmentData = investmentData;
            this.investmentFragen = investmentFragen;
            this.isStandalone = isStandalone;
            this.versicherungsbeginn = versicherungsbeginn;
            this.anzahlProdukte = anzahlProdukte;
            this.rente = rente;
            this.isEBT = isEBT;

            // In standalone mode no child events are wired. The control is then filled only by the
            // fillGUI call at the end of this method.
            if (!isStandalone)
            {
                // fillGUI is attached only when isUpdateGUIUsed returns false. Each extra += on a
                // C# event adds another call, so a repeated setData would otherwise refresh the
                // control several times per event.
                if (!ctrlAnlegermentalitaet1.isUpdateGUIUsed())
                {
                    // Every question control on both the APM and EFA lists feeds into fillGUI. A
                    // change anywhere therefore re-runs the whole refresh, including the APM/EFA
                    // choice below.
                    ctrlAnlegermentalitaet1.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragen1.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage11.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage21.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage31.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage41.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage61.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragen1.ctrlFrage151.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage11.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage21.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage31.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage41.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage61.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlAPMFragenListe1.ctrlFrage151.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage11.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage21.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage31.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage41.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage51.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage61.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage71.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage81.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage91.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage101.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage111.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage121.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage131.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragen1.ctrlFrage141.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage11.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage21.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage31.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage41.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage51.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage61.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage71.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage81.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage91.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage101.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage111.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage121.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage131.updateGUI += fillGUI;
                    ctrlAnlegermentalitaet1.ctrlEFAFragenListe1.ctrlFrage141.updateGUI += fillGUI;
                }
                // Each child has its own guard, so the APM and EFA controls are wired on their
                // own, apart from the mentality control.
                if (!ctrlAPMInvestment1.isUpdateGUIUsed())
                {
                    ctrlAPMInvestment1.updateGUI += fillGUI;
                    ctrlAPMInvestment1.ctrlAnlegertypBestimmen1.updateGUI += fillGUI;
                }
                if (!ctrlEFAInvestment1.isUpdateGUIUsed())
                {
                    ctrlEFAInvestment1.updateGUI += fillGUI;
                    ctrlEFAInvestment1.ctrlEFAInvestmentFonds1.updateGUI += fillGUI;
                    ctrlEFAInvestment1.ctrlAnlegertypBestimmen1.updateGUI += fillGUI;
                }
            }
            // This runs in both modes and fills the children with the values just stored.
            fillGUI();
        }

        /// <summary>
        /// Füllt das GUI.
        /// </summary>
        public override void fillGUI()
        {
            // With no application context the method returns and leaves every child control as it
            // was.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // The mentality tab is filled on every refresh, whichever investment choice is active.
            ctrlAnlegermentalitaet1.setData(investmentData, investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte);

            // Both investment controls sit docked Fill on one page, and both result controls on
            // another, so these Visible flags decide which one is seen. Any value other than APM
            // leads to the EFA branch.
            if (investmentData.getInvestmentwahl() == Investmentwahl.APM)
            {
                ctrlAPMInvestment1.Visible = true;
                ctrlAPMErgebnis1.Visible = true;
                ctrlEFAInvestment1.Visible = false;
                ctrlEFAErgebnis1.Visible = false;
                // The input control and the result control get the same arguments except the
                // third. It is false for the input and true for the result.
                ctrlAPMInvestment1.setData(investmentData, investmentFragen, false, versicherungsbeginn, isStandalone, rente, isEBT);
                ctrlAPMErgebnis1.setData(investmentData, investmentFragen, true, versicherungsbeginn, isStandalone, rente, isEBT);
            }
            else 
            {
                ctrlAPMInvestment1.Visible = false;
                ctrlAPMErgebnis1.Visible = false;
                ctrlEFAInvestment1.Visible = true;
                ctrlEFAErgebnis1.Visible = true;
                // The EFA controls take the same data without that flag and without
                // anzahlProdukte.
                ctrlEFAInvestment1.setData(investmentData, investmentFragen, versicherungsbeginn, isStandalone, rente, isEBT);
                ctrlEFAErgebnis1.setData(investmentData, investmentFragen, versicherungsbeginn, isStandalone, rente, isEBT);
            }
        }

        /// <summary>
        /// Behandelt die geänderte Tab.
        /// </summary>
        private void ultraTabControl1_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
        {
            // The tab is recorded before fireUpdateGUI, so anything that reacts to that call sees
            // the new tab through getAktuellerTab.
            setAktuellerTab(ultraTabControl1.SelectedTab);
            fireUpdateGUI();
        }

        /// <summary>
        /// Selektiert die Tabpage.
        /// </summary>
        /// <param name="direction">0 = forward, x = backward</param>
        public void setSelectedTab(int direction)
        {
            // The step is relative to aktuellerTab, not to the tab shown. For example, with the
            // recorded index 1, direction 0 selects index 2 ("Result"), and any other value
            // selects index 0. The index is not clamped, so callers must stay inside 0 to
            // getAnzahlTabs() - 1.
            if (direction == 0)
            {
                ultraTabControl1.SelectedTab = ultraTabControl1.Tabs[getAktuellerTab().Index + 1];
            }
            else
            {
                ultraTabControl1.SelectedTab = ultraTabControl1.Tabs[getAktuellerTab().Index - 1];
            }
        }

        /// <summary>
        /// Anzahl Tabs zurückgeben
        /// </summary>
        public int getAnzahlTabs()
        {
            // InitializeComponent creates three tabs, so this is 3 unless tabs are added or
            // removed later.
            return ultraTabControl1.Tabs.Count;
        }
        #endregion

        #region Komponenten-Designer-generierter Code

        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.Container components = null;
		/// <summary>
		/// The tab control fills this whole control. Its tabs are keyed "Anleger", "Invest" and
		/// "Result".
		/// </summary>
		private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		/// <summary>
		/// Page 2 holds the mentality control, page 3 both investment controls, and page 4 both
		/// result controls.
		/// </summary>
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
		private ctrlAPMInvestment ctrlAPMInvestment1;
        private ctrlAnlegermentalitaet ctrlAnlegermentalitaet1;
        private ctrlEFAErgebnis ctrlEFAErgebnis1;
        private ctrlEFAInvestment ctrlEFAInvestment1;
        private ctrlAPMErgebnis ctrlAPMErgebnis1;

		/// <summary> 
		/// Die verwendeten Ressourcen bereinigen.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only the components container is disposed here. The child controls are reached
			// through the Controls collection when base.Dispose runs.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			
			// This runs whether disposing is true or false, so the base control always gets to
			// release its own resources.
			base.Dispose( disposing );
		}

		#region Vom Komponenten-Designer generierter Code
		
		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ctrlAnlegermentalitaet1 = new DrateMex.CustomControls.INVEST.ctrlAnlegermentalitaet();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ctrlEFAInvestment1 = new DrateMex.CustomControls.INVEST.ctrlEFAInvestment();
            this.ctrlAPMInvestment1 = new DrateMex.CustomControls.INVEST.ctrlAPMInvestment();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ctrlAPMErgebnis1 = new DrateMex.CustomControls.INVEST.ctrlAPMErgebnis();
            this.ctrlEFAErgebnis1 = new DrateMex.CustomControls.INVEST.ctrlEFAErgebnis();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabPageControl2.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            this.ultraTabPageControl4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.ctrlAnlegermentalitaet1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(798, 528);
            // 
            // ctrlAnlegermentalitaet1
            // 
            this.ctrlAnlegermentalitaet1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ctrlAnlegermentalitaet1.Location = new System.Drawing.Point(0, 0);
            this.ctrlAnlegermentalitaet1.Name = "ctrlAnlegermentalitaet1";
            this.ctrlAnlegermentalitaet1.Size = new System.Drawing.Size(798, 528);
            this.ctrlAnlegermentalitaet1.TabIndex = 0;
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.ctrlEFAInvestment1);
            this.ultraTabPageControl3.Controls.Add(this.ctrlAPMInvestment1);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(798, 528);
            // 
            // ctrlEFAInvestment1
            // 
            this.ctrlEFAInvestment1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ctrlEFAInvestment1.Location = new System.Drawing.Point(0, 0);
            this.ctrlEFAInvestment1.Name = "ctrlEFAInvestment1";
            this.ctrlEFAInvestment1.Size = new System.Drawing.Size(798, 528);
            this.ctrlEFAInvestment1.TabIndex = 1;
            // 
            // ctrlAPMInvestment1
            // 
            this.ctrlAPMInvestment1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ctrlAPMInvestment1.Location = new System.Drawing.Point(0, 0);
            this.ctrlAPMInvestment1.Name = "ctrlAPMInvestment1";
            this.ctrlAPMInvestment1.Size = new System.Drawing.Size(798, 528);
            this.ctrlAPMInvestment1.TabIndex = 2;
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.ctrlAPMErgebnis1);
            this.ultraTabPageControl4.Controls.Add(this.ctrlEFAErgebnis1);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(798, 528);
            // 
            // ctrlAPMErgebnis1
            // 
            this.ctrlAPMErgebnis1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ctrlAPMErgebnis1.Location = new System.Drawing.Point(0, 0);
            this.ctrlAPMErgebnis1.Name = "ctrlAPMErgebnis1";
            this.ctrlAPMErgebnis1.Size = new System.Drawing.Size(798, 528);
            this.ctrlAPMErgebnis1.TabIndex = 2;
            // 
            // ctrlEFAErgebnis1
            // 
            this.ctrlEFAErgebnis1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ctrlEFAErgebnis1.Location = new System.Drawing.Point(0, 0);
            this.ctrlEFAErgebnis1.Name = "ctrlEFAErgebnis1";
            this.ctrlEFAErgebnis1.Size = new System.Drawing.Size(798, 528);
            this.ctrlEFAErgebnis1.TabIndex = 1;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraTabControl1.Location = new System.Drawing.Point(0, 0);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(802, 554);
            this.ultraTabControl1.TabIndex = 0;
            ultraTab1.Key = "Anleger";
            ultraTab1.TabPage = this.ultraTabPageControl2;
            ultraTab1.Text = "Anlegermentalität";
            ultraTab2.Key = "Invest";
            ultraTab2.TabPage = this.ultraTabPageControl3;
            ultraTab2.Text = "Investmentwahl";
            ultraTab3.Key = "Result";
            ultraTab3.TabPage = this.ultraTabPageControl4;
            ultraTab3.Text = "Ergebnis";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3});
            this.ultraTabControl1.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.ultraTabControl1_SelectedTabChanged);
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(798, 528);
            // 
            // ctrlInvestment
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "ctrlInvestment";
            this.Size = new System.Drawing.Size(802, 554);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            this.ultraTabPageControl4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion
        #endregion
    }
}
