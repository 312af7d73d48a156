/*
 * Shows a settings dialog with three tabs (statutory parameters, designations and BU rules), built
 * on the UIDetailmasken base form. The constructors build the controls and then call
 * CustomInitialization. When an application context exists, CustomInitialization loads three
 * increase rates from the new-customer defaults, and clones of the stored Bezeichnungen and
 * BURegeln objects, into the tab controls. btnOk_Click writes the edited values back, saves the
 * new-customer defaults, the general settings and the custom settings, and then closes the dialog.
 * Cancel only closes it, so nothing is written back.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Core.Model.Einstellungen;
using Common_Core.UserConfig;
using Common_Base.Config;
using EvraRia.Util;
using Infragistics.Win.Misc;
using Common_Core.UserConfig.Util;
using Common_Core.Util;
using System.Collections.Generic;

namespace Common_UI.ApplicationFrames
{

	public class AllgemeingueltigeEinstellungen : Common_UI.ApplicationImplementation.Base.UIDetailmasken
	{
		private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Settings object taken from UserConfigManager; it stays null when no application context
        /// exists, for example in the designer, and btnOk_Click writes the edited tab contents into
        /// it.
        /// </summary>
        protected Common_Core.Model.Einstellungen.AllgemeingueltigeEinstellungen allgemeingueltigeEinstellungen = null;

        /// <summary>
        /// Default Constructor, initialisiert den Dialog
        /// </summary>
		public AllgemeingueltigeEinstellungen()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();	
            this.CustomInitialization();
            registerKeyEventHandler(this);
		}

		/// <summary>
		/// Same setup as the default constructor, but the flags hide individual tabs. A hidden tab
		/// keeps its page and is still written back on OK.
		/// </summary>
		public AllgemeingueltigeEinstellungen(bool showBezeichnungen, bool showBURegeln, bool showGesetzliche)
		{
			//
			// Required for Windows Form Designer support
			
			InitializeComponent();						
            this.CustomInitialization();
			// The string indexers must match the Key values assigned in InitializeComponent; the
			// tab page names alone are not enough.
			this.utabCtrlEinstellungen.Tabs["uTabGesetzlicheVorgaben"].Visible = showGesetzliche;
			this.utabCtrlEinstellungen.Tabs["utabBezeichnungen"].Visible = showBezeichnungen;
			this.utabCtrlEinstellungen.Tabs["utabBURegeln"].Visible = showBURegeln;
            // Runs after InitializeComponent so that every nested editor already exists and gets
            // the Enter-to-next-field handler.
            registerKeyEventHandler(this);
		}

        /// <summary>
        /// Diese Methode wird immer beim Aufruf eines Konstruktors aufgerufen
        /// </summary>
        private void CustomInitialization()
        {
            // Without an application context the configuration managers are not queried, and the
            // tab controls keep their designer values (null instances).
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                this.lblHinweis.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ShowHinweis();
                this.allgemeingueltigeEinstellungen = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen();
                // The argument order is BBG GRV West, BBG GRV Ost, then Bezugsgröße GKV West, all
                // read from the same AllgemeineDaten of the new-customer defaults.
                this.gesetzlicheVorgaben1.setData(UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
                this.gesetzlicheVorgaben1.ShowGroupSozialversicherung = true;
                this.gesetzlicheVorgaben1.ShowGroupKernParameterGRV = true;
                // The controls receive the results of Clone() rather than the stored objects; the
                // stored settings are only replaced when OK copies them back via
                // setBezeichnungen/setBURegeln.
                this.bezeichnungen1.BezeichnungenInstance = (Common_Core.Model.Basisdaten.Bezeichnungen)allgemeingueltigeEinstellungen.getBezeichnungen().Clone();
                this.buRegeln1.BU_Regeln = (Common_Core.Model.Basisdaten.BURegeln)allgemeingueltigeEinstellungen.getBURegeln().Clone();
            }
        }


         /// <summary>
        /// Aktiviert/ Inaktiviert alle Controls
        /// </summary>
        /// <param name="editierbar">boolean editerbar flag</param>
        public void setzeAlleFelderReadOnly(bool editierbar)
        {
            // Forwards the flag unchanged and only to the statutory tab; the designation and
            // BU-rule tabs are not affected.
            this.gesetzlicheVorgaben1.setzteAlleFelderAufReadOnly(editierbar);
        }

		#region Button Events
		private void btnAbbrechen_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}

		protected virtual void btnOk_Click(object sender, System.EventArgs e)
		{
        	// With the tariff finder enabled, the "Firma" table is written to Firmenschluessel.xml
        	// in the common config path before any other save.
        	if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder())
        	{
        		UserConfigManager.getInstance().getTariffinderTarife().Tables["Firma"].WriteXml(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "Firmenschluessel.xml");
        	}
        	
			// Read-modify-write: only the three increase rates of the existing AllgemeineDaten are
			// overwritten, and the object is set back afterwards.
			Common_Core.Model.Basisdaten.AllgemeineDaten allgDaten = UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten();
            allgDaten.setSteigerungBBGGRVOst(this.gesetzlicheVorgaben1.getSteigerungBBGGRVOst());
            allgDaten.setSteigerungBBGGRVWest(this.gesetzlicheVorgaben1.getSteigerungBBGGRVWest());
            allgDaten.setSteigerungBezugsgroesseGKVWest(this.gesetzlicheVorgaben1.getSteigerungBezugsgroesseGKVWest());
            UserConfigManager.getInstance().getVoreinstellungenNeuKunden().setAllgemeineDaten(allgDaten);
            // Stamps the current assembly version before saving so the stored file records which
            // version wrote it.
            UserConfigManager.getInstance().getVoreinstellungenNeuKunden().setVersion(VersionUtilJN.getApplicationAssemblyversion());

            // Die Voreinstellungen für NeuKunden werden gesondert gespeichert, auch wenn sie auch im Objekt enthalten sind!
            VoreinstellungenNeuKundenUtil.save(UserConfigManager.getInstance().getVoreinstellungenNeuKunden());

            // AllgeminagueltogeEinstellungen
            this.allgemeingueltigeEinstellungen.setBezeichnungen(this.bezeichnungen1.BezeichnungenInstance);
            // The control properties hold the edited clones from CustomInitialization, which now
            // replace the stored objects.
            this.allgemeingueltigeEinstellungen.setBURegeln(this.buRegeln1.BU_Regeln);
            this.allgemeingueltigeEinstellungen.setVersion(VersionUtilJN.getApplicationAssemblyversion());
            AllgemeingueltigeEinstellungenUtil.save(UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen());


            // Custom settings are saved as well, although this dialog does not edit them itself.
            CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
			this.Close();
		}

		#endregion	

		#region Dispose

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion

        #region Windows Form Designer generated code
		/// <summary>
		/// Designer layout: inactive tab pages sit at -10000,-10000 until the tab control shows
		/// them, and the tab Key strings here are the ones the flag constructor looks up.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.UltraWinTabControl.UltraTab utabGesetzlicheVorgaben = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab utabBezeichnungen = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab utabBURegeln = new Infragistics.Win.UltraWinTabControl.UltraTab();
			this.uTabGesetzlicheVorgaben = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.gesetzlicheVorgaben1 = new Common_UI.Einstellungen.GesetzlicheVorgaben.GesetzlicheVorgaben();
			this.utabBezeichnungen = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.bezeichnungen1 = new Common_UI.Einstellungen.Bezeichnungen.Bezeichnungen();
			this.utabBURegeln = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.buRegeln1 = new Common_UI.CustomControls.BURegeln();
			this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
			this.utabCtrlEinstellungen = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
			this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
			this.pnlHeader.SuspendLayout();
			this.uTabGesetzlicheVorgaben.SuspendLayout();
			this.utabBezeichnungen.SuspendLayout();
			this.utabBURegeln.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlEinstellungen)).BeginInit();
			this.utabCtrlEinstellungen.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(870, 32);
			this.pnlHeader.TabIndex = 1;
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(152, 13);
			this.lblTitel.TabIndex = 0;
			this.lblTitel.Text = " Allgemeingültige Einstellungen";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(127)), ((System.Byte)(157)), ((System.Byte)(185)));
			this.btnAbbrechen.Location = new System.Drawing.Point(453, 675);
			this.btnAbbrechen.TabIndex = 1;
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
            // btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(127)), ((System.Byte)(157)), ((System.Byte)(185)));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(200)), ((System.Byte)(214)), ((System.Byte)(225)));
			this.btnOk.Location = new System.Drawing.Point(323, 675);
			this.btnOk.TabIndex = 0;
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// gesetzlicheVorgaben
			// 
            this.uTabGesetzlicheVorgaben.Controls.Add(this.gesetzlicheVorgaben1);
			this.uTabGesetzlicheVorgaben.Location = new System.Drawing.Point(2, 24);
            this.uTabGesetzlicheVorgaben.Name = "uTabGesetzlicheVorgaben";
			this.uTabGesetzlicheVorgaben.Size = new System.Drawing.Size(831, 582);
            // 
            // gesetzlicheVorgaben1
            // 
            this.gesetzlicheVorgaben1.Location = new System.Drawing.Point(7, 9);
            this.gesetzlicheVorgaben1.Name = "gesetzlicheVorgaben1";
            this.gesetzlicheVorgaben1.ShowGroupKernParameterGRV = true;
            this.gesetzlicheVorgaben1.ShowGroupSozialversicherung = true;
            this.gesetzlicheVorgaben1.Size = new System.Drawing.Size(706, 569);
            this.gesetzlicheVorgaben1.TabIndex = 0;
			// 
			// bezeichnungen
			// 
			this.utabBezeichnungen.Controls.Add(this.bezeichnungen1);
			this.utabBezeichnungen.Location = new System.Drawing.Point(-10000, -10000);
			this.utabBezeichnungen.Name = "utabBezeichnungen";
			this.utabBezeichnungen.Size = new System.Drawing.Size(831, 582);
			// 
			// bezeichnungen1
			// 
			this.bezeichnungen1.BezeichnungenInstance = null;
			this.bezeichnungen1.Location = new System.Drawing.Point(3, 3);
			this.bezeichnungen1.Name = "bezeichnungen1";
			this.bezeichnungen1.Size = new System.Drawing.Size(821, 352);
			this.bezeichnungen1.TabIndex = 0;
			// 
			// utabBURegeln
			// 
			this.utabBURegeln.Controls.Add(this.buRegeln1);
			this.utabBURegeln.Location = new System.Drawing.Point(-10000, -10000);
			this.utabBURegeln.Name = "utabBURegeln";
			this.utabBURegeln.Size = new System.Drawing.Size(831, 582);
			// 
			// buRegeln1
			// 
			this.buRegeln1.BU_Regeln = null;
			this.buRegeln1.Location = new System.Drawing.Point(3, 3);
			this.buRegeln1.Name = "buRegeln1";
			this.buRegeln1.Size = new System.Drawing.Size(912, 519);
			this.buRegeln1.TabIndex = 0;
			// 
			// lblHinweis
			// 
			this.lblHinweis.AutoSize = true;
			this.lblHinweis.Location = new System.Drawing.Point(18, 43);
			this.lblHinweis.Name = "lblHinweis";
			this.lblHinweis.Size = new System.Drawing.Size(538, 13);
			this.lblHinweis.TabIndex = 2;
			this.lblHinweis.Text = "Info: Die allgemeingültigen Einstellungen wirken sich unmittelbar auf alle Berech" +
				"nungen zu jedem Kundenfall aus.";
			// 
			// utabCtrlEinstellungen
			// 
			this.utabCtrlEinstellungen.SharedControlsPage = this.ultraTabSharedControlsPage1;

            this.utabCtrlEinstellungen.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabCtrlEinstellungen.Controls.Add(this.uTabGesetzlicheVorgaben);
			this.utabCtrlEinstellungen.Controls.Add(this.utabBezeichnungen);
			this.utabCtrlEinstellungen.Controls.Add(this.utabBURegeln);
			this.utabCtrlEinstellungen.Location = new System.Drawing.Point(17, 59);
			this.utabCtrlEinstellungen.Name = "utabCtrlEinstellungen";
			this.utabCtrlEinstellungen.Size = new System.Drawing.Size(835, 608);
			this.utabCtrlEinstellungen.TabIndex = 3;
            //
            // uTabGesetzlicheVorgaben
            //
			utabGesetzlicheVorgaben.TabPage = this.uTabGesetzlicheVorgaben;
			utabGesetzlicheVorgaben.Text = "Gesetzliche Vorgaben";
			utabGesetzlicheVorgaben.Key = "uTabGesetzlicheVorgaben";
			// 
			// utabBezeichnungen
			// 
			utabBezeichnungen.TabPage = this.utabBezeichnungen;
			utabBezeichnungen.Text = "Bezeichnungen";
			utabBezeichnungen.Key = "utabBezeichnungen";
			// 
			// utabBURegeln
			// 
			utabBURegeln.TabPage = this.utabBURegeln;
			utabBURegeln.Text = "BU-Regeln";
			utabBURegeln.Key = "utabBURegeln";
			this.utabCtrlEinstellungen.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
																											utabGesetzlicheVorgaben,
																											utabBezeichnungen,
																											utabBURegeln});
             //
             // SharedControlspage
             //
			this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
			this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(831, 582);
			// 
			// AllgemeingueltigeEinstellungen
			// 
			this.AutoScaleMode = AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(870, 706);
			this.Controls.Add(this.utabCtrlEinstellungen);
			this.Controls.Add(this.lblHinweis);
			this.Name = "AllgemeingueltigeEinstellungen";
			this.Text = "AltersvorsorgePLANER";

			this.Titel = " Allgemeingültige Einstellungen";

			this.Controls.SetChildIndex(this.lblHinweis, 0);
			this.Controls.SetChildIndex(this.utabCtrlEinstellungen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.uTabGesetzlicheVorgaben.ResumeLayout(false);
			this.utabBezeichnungen.ResumeLayout(false);
			this.utabBURegeln.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlEinstellungen)).EndInit();
			this.utabCtrlEinstellungen.ResumeLayout(false);
			this.ResumeLayout(false);
			this.PerformLayout();
		}

     
		#endregion

		protected Infragistics.Win.Misc.UltraLabel lblHinweis;
		/// <summary>
		/// Public so callers can reach the tabs, for example to change their visibility after
		/// construction.
		/// </summary>
		public Infragistics.Win.UltraWinTabControl.UltraTabControl utabCtrlEinstellungen;

		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabGesetzlicheVorgaben;
		/// <summary>
		/// Public, unlike the other tab contents, so outside code can reach the statutory parameter
		/// control.
		/// </summary>
		public Common_UI.Einstellungen.GesetzlicheVorgaben.GesetzlicheVorgaben gesetzlicheVorgaben1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBezeichnungen;
		private Common_UI.Einstellungen.Bezeichnungen.Bezeichnungen bezeichnungen1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBURegeln;
		private Common_UI.CustomControls.BURegeln buRegeln1;

	}
}
