/*
 * Shows a consultation for one employee across four tabs (personal data, Entgeltumwandlung,
 * Gehaltsabrechnung, Arbeitgebersicht), all bound to one Kunde built from that employee. The
 * employee constructor creates the Kunde through VALNENOSzenario.createKunde and fills every tab
 * once. After that, any child control raising updateGUI re-runs fillGUI, which copies the edited
 * Dienstbeginn back and pushes the same Kunde into all tabs. On close, an OK result saves the
 * employee through the scenario, and every close releases the scenario and detaches it from the
 * Kunde.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using Common_Base.Application;
using Common_Base.Enums;

using Common_Core.Model.Kundendaten;

using Common_UI.ApplicationImplementation.Base;

using EvraRia.Util;

using Common_Base_Calc.Types.Enums;

using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_UI.VALNENO.CustomControls;

namespace Tool_UI.VALNENO.ApplicationFrames
{
	public class EinzelberatungDialog : UIDetailmasken
	{
		private System.ComponentModel.IContainer components;
		
		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		
		
        /// <summary>
        /// Stays true until the first fillGUI finishes. While it is true, fillGUI keeps the
        /// Dienstbeginn taken from the employee instead of reading the still-empty personal data
        /// control.
        /// </summary>
        private bool firststart = true;
        private IMitarbeiter mitArbeiter;
		private Rententyp rententyp;
		private Kunde kundeVALNENO;
		private DateTimeJN dienstbeginn;
		
		protected UCPersonendaten ucPersonendaten1;
        protected Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung ucEmpfehlung1;
		
        public EinzelberatungDialog()
        {
            InitializeComponent();
            // Without an application context the constructor stops after building the controls, so
            // no updateGUI handler is attached and no data is loaded.
            if (AppContextProvider.getApplicationContext() == null) { return; }

            // Every child control, including the three proposal controls inside ucEmpfehlung1,
            // calls back into fillGUI, so an edit in one tab is redistributed to all tabs.
            ucPersonendaten1.updateGUI += new UCPersonendaten.UpdateGUI(fillGUI);
            ucEmpfehlung1.updateGUI += new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung.UpdateGUI(fillGUI);
            ucEmpfehlung1.ucVorschlag1.updateGUI += new Tool_UI.BAVGR2.CustomControls.UCVorschlag.UpdateGUI(fillGUI);
            ucEmpfehlung1.ucVorschlag2.updateGUI += new Tool_UI.BAVGR2.CustomControls.UCVorschlag.UpdateGUI(fillGUI);
            ucEmpfehlung1.ucVorschlag3.updateGUI += new Tool_UI.BAVGR2.CustomControls.UCVorschlag.UpdateGUI(fillGUI);
            ucEmpfehlungArbeitgeber1.updateGUI += new Tool_UI.BAVGR2.CustomControls.UCEmpfehlungArbeitgeber.UpdateGUI(fillGUI);
            ucGehaltsabrechnung1.updateGUI += new Tool_UI.BAVGR2.CustomControls.UCGehaltsabrechnung.UpdateGUI(fillGUI);
        }

        public EinzelberatungDialog(IMitarbeiter mitarbeiter, Rententyp rententyp1) : this()
        {
            if (AppContextProvider.getApplicationContext() == null) { return; }

            mitArbeiter = mitarbeiter;
            // The start date is seeded from the employee before fillGUI runs, because the first
            // fillGUI call uses this value rather than the control's.
            setDienstbeginn(mitarbeiter.getDienstbeginn());
            rententyp = rententyp1;

            registerKeyEventHandler(this);
            setVisualStyle();


            // The Kunde must exist before fillGUI, which dereferences getKundeValneno() without a
            // null check.
            setKundeValneno(VALNENOSzenario.createKunde(mitArbeiter, rententyp, false));
            fillGUI();
        }

        public void setMitarbeiter(IMitarbeiter mitarbeiter)
        {
            mitArbeiter = mitarbeiter;
        }

        public void setRententyp(Rententyp rententyp1)
        {
            rententyp = rententyp1;
        }

        public Rententyp getRententyp()
        {
            return rententyp;
        }

        public void setFirststart(bool value)
        {
            firststart = value;
        }

        public bool isFirststart()
        {
            return firststart;
        }

        public void setDienstbeginn(DateTimeJN value)
        {
            dienstbeginn = value;
        }

        public DateTimeJN getDienstbeginn()
        {
            return dienstbeginn;
        }

        public void setKundeValneno(Kunde value)
        {
            kundeVALNENO = value;
        }

        public Kunde getKundeValneno()
        {
            return kundeVALNENO;
        }

        protected override void OnLoad(EventArgs e)
        {
            if (AppContextProvider.getApplicationContext() == null) { return; }
            base.OnLoad(e);
        }


        /// <summary>
        /// The order matters here: the date is read from the control before setData overwrites that
        /// control, otherwise a user's edit would be lost on refresh.
        /// </summary>
        public virtual void fillGUI()
        {
            #region Bezeichnung in der Titelzeile
            // The title is the Anrede text, Vorname and Name joined by single spaces.
            Titel = EnumTextPairProvider.getEnumTextPair(getKundeValneno().getInteressent().getAnrede()).getText() + " "  + 
                    getKundeValneno().getInteressent().getVorname() + " " + getKundeValneno().getInteressent().getName();
            #endregion

            #region Dienstbeginn 
            // Skipped on the first call, where the control has no data yet and would replace the
            // employee's date.
            if (!isFirststart())
            {
                setDienstbeginn(ucPersonendaten1.getDienstbeginn());
            }
            #endregion

            #region Controls initialisieren
            ucPersonendaten1.setData(getKundeValneno(), getDienstbeginn());
            // All three result tabs receive VIPA.VIPA_0 and the same Kunde instance, so they show
            // one shared state.
            ucEmpfehlung1.setData(VIPA.VIPA_0, null, getKundeValneno(), true, false, false);
            ucGehaltsabrechnung1.setData(VIPA.VIPA_0, getKundeValneno());
            ucEmpfehlungArbeitgeber1.setData(VIPA.VIPA_0, getKundeValneno());
            #endregion

            // From now on, each fillGUI treats the control's Dienstbeginn as the current value.
            setFirststart(false);
        }

        protected virtual void btnOk_Click(object sender, EventArgs e)
        {
            // Setting DialogResult before Close lets OnFormClosing recognise the OK path and save.
            DialogResult = System.Windows.Forms.DialogResult.OK;
			Close();
		}
		
		protected override void OnFormClosing(FormClosingEventArgs e)
		{
			#region  Mitarbeiter übernehmen
            // Only an OK result saves the employee, and it uses the Dienstbeginn currently shown
            // in the personal data control. Cancelling or closing the window discards changes.
            if (DialogResult == System.Windows.Forms.DialogResult.OK)
            {
                ((VALNENOSzenario)Kunde.getSzenario()).saveMitarbeiter(mitArbeiter, getKundeValneno(), ucPersonendaten1.getDienstbeginn());
            }
			#endregion

            #region Kunde freigeben
            // Runs on every close, whatever the result, and leaves the Kunde without a scenario or
            // scenario information.
            getKundeValneno().getSzenario().removeEvents();
            getKundeValneno().getSzenario().deinitSzenario();
            getKundeValneno().setSzenario(null);
            getKundeValneno().setSzenarioInformationen(null);
            #endregion

            base.OnFormClosing(e);
		}
		
		
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		
		#region Windows Form Designer generated code
		/// <summary>
		/// This method is required for Windows Forms designer support.
		/// Do not change the method contents inside the source code editor. The Forms designer might
		/// not be able to load this method if it was changed manually.
		/// </summary>
		private void InitializeComponent()
		{
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucPersonendaten1 = new Tool_UI.VALNENO.CustomControls.UCPersonendaten();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEmpfehlung1 = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucGehaltsabrechnung1 = new Tool_UI.BAVGR2.CustomControls.UCGehaltsabrechnung();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEmpfehlungArbeitgeber1 = new Tool_UI.BAVGR2.CustomControls.UCEmpfehlungArbeitgeber();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.ultraTabPageControl4.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(1011, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(77, 13);
            this.lblTitel.Text = "Einzelberatung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(513, 609);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(400, 609);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.ucPersonendaten1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(998, 538);
            // 
            // ucPersonendaten1
            // 
            this.ucPersonendaten1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucPersonendaten1.Location = new System.Drawing.Point(0, 0);
            this.ucPersonendaten1.Margin = new System.Windows.Forms.Padding(0);
            this.ucPersonendaten1.Name = "ucPersonendaten1";
            this.ucPersonendaten1.Size = new System.Drawing.Size(998, 538);
            this.ucPersonendaten1.TabIndex = 0;
            this.ucPersonendaten1.Tag = "transparent";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.ucEmpfehlung1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(998, 538);
            // 
            // ucEmpfehlung1
            // 
            this.ucEmpfehlung1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEmpfehlung1.Location = new System.Drawing.Point(0, 0);
            this.ucEmpfehlung1.Margin = new System.Windows.Forms.Padding(0);
            this.ucEmpfehlung1.Name = "ucEmpfehlung1";
            this.ucEmpfehlung1.Size = new System.Drawing.Size(998, 538);
            this.ucEmpfehlung1.TabIndex = 0;
            this.ucEmpfehlung1.Tag = "transparent";
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.ucGehaltsabrechnung1);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(998, 538);
            // 
            // ucGehaltsabrechnung1
            // 
            this.ucGehaltsabrechnung1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucGehaltsabrechnung1.Location = new System.Drawing.Point(0, 0);
            this.ucGehaltsabrechnung1.Margin = new System.Windows.Forms.Padding(0);
            this.ucGehaltsabrechnung1.Name = "ucGehaltsabrechnung1";
            this.ucGehaltsabrechnung1.Size = new System.Drawing.Size(998, 538);
            this.ucGehaltsabrechnung1.TabIndex = 0;
            this.ucGehaltsabrechnung1.Tag = "transparent";
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.ucEmpfehlungArbeitgeber1);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(998, 538);
            // 
            // ucEmpfehlungArbeitgeber1
            // 
            this.ucEmpfehlungArbeitgeber1.Location = new System.Drawing.Point(0, 0);
            this.ucEmpfehlungArbeitgeber1.Margin = new System.Windows.Forms.Padding(0);
            this.ucEmpfehlungArbeitgeber1.Name = "ucEmpfehlungArbeitgeber1";
            this.ucEmpfehlungArbeitgeber1.Size = new System.Drawing.Size(787, 534);
            this.ucEmpfehlungArbeitgeber1.TabIndex = 0;
            this.ucEmpfehlungArbeitgeber1.Tag = "transparent";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Location = new System.Drawing.Point(3, 38);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(1002, 564);
            this.ultraTabControl1.TabIndex = 32;
            ultraTab1.Key = "Daten";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Persönliche Daten";
            ultraTab2.Key = "Entgeltumwandlung";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Entgeltumwandlung";
            ultraTab3.Key = "Gehaltsabrechnung";
            ultraTab3.TabPage = this.ultraTabPageControl4;
            ultraTab3.Text = "Gehaltsabrechnung";
            ultraTab4.Key = "Arbeitgebersicht";
            ultraTab4.TabPage = this.ultraTabPageControl3;
            ultraTab4.Text = "Arbeitgebersicht";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(998, 538);
            // 
            // EinzelberatungDialog
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(1011, 646);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "EinzelberatungDialog";
            this.Titel = "Einzelberatung";
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl4.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion

        protected Tool_UI.BAVGR2.CustomControls.UCGehaltsabrechnung ucGehaltsabrechnung1;
        protected Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
                protected Tool_UI.BAVGR2.CustomControls.UCEmpfehlungArbeitgeber ucEmpfehlungArbeitgeber1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        protected Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
    }
}
