/*
 * Shows a client's pension provision in three tabs, one per provision layer, each filled by a
 * SchichtenBasis control with that layer's values. When an application context exists, the
 * constructor puts one image on the three annuity buttons, registers key handling and fills all
 * tabs. Each tab's annuity button opens a dialog for the same client, then marks the calculation
 * parameters dirty and refills every tab from the model. The dialog is left only through its close
 * button.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base;
using Common_Base.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Util;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Versorgungssituation;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;

namespace Tool_UI.DRAMEVAN.ApplicationFrames
{
	public class ErfassungBruttoVersorgung : UIDetailmasken
	{
		private IContainer components;

		protected internal BindingSource bindingVersorgungsweg;

		private UltraTabControl utabCtrlSchichten;

		private UltraTabSharedControlsPage ultraTabSharedControlsPage2;

		private UltraTabPageControl utabSchicht1;

		private UltraTabPageControl utabSchicht2;

		private UltraTabPageControl utabSchicht3;

		private UltraButton btnKapitalverrentung1;

		private SchichtenBasis schichtenBasis1;

		private SchichtenBasis schichtenBasis2;

		private SchichtenBasis schichtenBasis3;

		private UltraButton btnKapitalverrentung2;

		private UltraButton btnKapitalverrentung3;

		public ErfassungBruttoVersorgung()
		{
			InitializeComponent();
			// Image loading and the data fill run only when an application context exists; without
			// one the dialog keeps its designer state and the tabs stay empty.
			if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
			{
				AppearanceBase appearance = btnKapitalverrentung1.Appearance;
				AppearanceBase appearance2 = btnKapitalverrentung2.Appearance;
				AppearanceBase appearance3 = btnKapitalverrentung3.Appearance;
				System.Drawing.Image resourceImage = ResourceHelper.getResourceImage("Kapitalverrentung.png");
				// One image instance is shared by all three button appearances.
				object image = (appearance3.Image = resourceImage);
				appearance.Image = (appearance2.Image = image);
				registerKeyEventHandler(this);
				fillGUI();
			}
		}

		/// <summary>
		/// Refills all three tabs from the current client, so it is also the refresh path after any
		/// change.
		/// </summary>
		public void fillGUI()
		{
			// Each call passes the client, the layer, that layer's allowed values from EnumHelper
			// and the tab caption; the false and null arguments are the same for all three layers.
			schichtenBasis1.setData(base.Kunde, VersorgungsSchicht.VersorgungsSchicht_1, EnumHelper.getValuesSchicht1(), "1. Schicht", false, null);
			schichtenBasis2.setData(base.Kunde, VersorgungsSchicht.VersorgungsSchicht_2, EnumHelper.getValuesSchicht2(), "2. Schicht", false, null);
			schichtenBasis3.setData(base.Kunde, VersorgungsSchicht.VersorgungsSchicht_3, EnumHelper.getValuesSchicht3(), "3. Schicht", false, null);
		}

		/// <summary>
		/// Shared by all three buttons, so it does not depend on which tab raised it.
		/// </summary>
		private void btnKapitalverrentung_Click(object sender, EventArgs e)
		{
			// ShowDialog blocks, so setting the dirty flag and refilling the tabs below wait until
			// the annuity dialog is closed.
			new Kapitalverrentung(base.Kunde).ShowDialog();
			// Marked dirty whatever the annuity dialog returned, because it may have changed the
			// client's data; the tabs are then rebuilt from the model.
			base.Kunde.getBerechnungsparameter().setDirty(true);
			fillGUI();
		}

		/// <summary>
		/// Closing is the only exit offered, since the cancel button is hidden.
		/// </summary>
		private void btnOk_Click(object sender, EventArgs e)
		{
			Close();
		}

		protected override void Dispose(bool disposing)
		{
			// The components container owns the binding source created in InitializeComponent, so
			// it is released only on an explicit dispose.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Pages 1 and 2 and the shared page start off-screen at -10000 until the tab control shows
		/// them; all three annuity buttons share one location and one click handler.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			this.utabSchicht1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.btnKapitalverrentung1 = new Infragistics.Win.Misc.UltraButton();
			this.schichtenBasis1 = new Common_UI.Versorgungssituation.SchichtenBasis();
			this.utabSchicht2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.schichtenBasis2 = new Common_UI.Versorgungssituation.SchichtenBasis();
			this.utabSchicht3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.schichtenBasis3 = new Common_UI.Versorgungssituation.SchichtenBasis();
			this.bindingVersorgungsweg = new System.Windows.Forms.BindingSource(this.components);
			this.utabCtrlSchichten = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
			this.ultraTabSharedControlsPage2 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
			this.btnKapitalverrentung2 = new Infragistics.Win.Misc.UltraButton();
			this.btnKapitalverrentung3 = new Infragistics.Win.Misc.UltraButton();
			this.pnlHeader.ClientArea.SuspendLayout();
			this.pnlHeader.SuspendLayout();
			this.utabSchicht1.SuspendLayout();
			this.utabSchicht2.SuspendLayout();
			this.utabSchicht3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.bindingVersorgungsweg)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlSchichten)).BeginInit();
			this.utabCtrlSchichten.SuspendLayout();
			this.SuspendLayout();
			this.pnlHeader.Size = new System.Drawing.Size(804, 32);
			this.lblTitel.Size = new System.Drawing.Size(116, 14);
			this.lblTitel.Text = "Bruttoversorgung p.M.";
			this.btnAbbrechen.Location = new System.Drawing.Point(418, 294);
			this.btnAbbrechen.Visible = false;
			this.btnOk.Location = new System.Drawing.Point(345, 294);
			this.btnOk.Size = new System.Drawing.Size(120, 25);
			this.btnOk.Text = "Schließen";
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			this.utabSchicht1.Controls.Add(this.btnKapitalverrentung1);
			this.utabSchicht1.Controls.Add(this.schichtenBasis1);
			this.utabSchicht1.Location = new System.Drawing.Point(-10000, -10000);
			this.utabSchicht1.Name = "utabSchicht1";
			this.utabSchicht1.Size = new System.Drawing.Size(784, 222);
			this.btnKapitalverrentung1.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			appearance.ImageHAlign = Infragistics.Win.HAlign.Left;
			appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
			appearance.TextHAlignAsString = "Right";
			appearance.TextVAlignAsString = "Middle";
			this.btnKapitalverrentung1.Appearance = appearance;
			this.btnKapitalverrentung1.BackColorInternal = System.Drawing.SystemColors.Window;
			this.btnKapitalverrentung1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
			this.btnKapitalverrentung1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
			this.btnKapitalverrentung1.ForeColor = System.Drawing.Color.MidnightBlue;
			this.btnKapitalverrentung1.Location = new System.Drawing.Point(663, 194);
			this.btnKapitalverrentung1.Name = "btnKapitalverrentung1";
			this.btnKapitalverrentung1.ShowFocusRect = false;
			this.btnKapitalverrentung1.ShowOutline = false;
			this.btnKapitalverrentung1.Size = new System.Drawing.Size(120, 23);
			this.btnKapitalverrentung1.TabIndex = 17;
			this.btnKapitalverrentung1.Tag = "ignore";
			this.btnKapitalverrentung1.Text = "Kapitalverrentung";
			this.btnKapitalverrentung1.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
			this.btnKapitalverrentung1.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.btnKapitalverrentung1.Click += new System.EventHandler(btnKapitalverrentung_Click);
			this.schichtenBasis1.BackColor = System.Drawing.SystemColors.Control;
			this.schichtenBasis1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.schichtenBasis1.Location = new System.Drawing.Point(0, 0);
			this.schichtenBasis1.Name = "schichtenBasis1";
			this.schichtenBasis1.Size = new System.Drawing.Size(784, 222);
			this.schichtenBasis1.TabIndex = 2;
			this.utabSchicht2.Controls.Add(this.btnKapitalverrentung2);
			this.utabSchicht2.Controls.Add(this.schichtenBasis2);
			this.utabSchicht2.Location = new System.Drawing.Point(-10000, -10000);
			this.utabSchicht2.Name = "utabSchicht2";
			this.utabSchicht2.Size = new System.Drawing.Size(784, 222);
			this.schichtenBasis2.BackColor = System.Drawing.SystemColors.Control;
			this.schichtenBasis2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.schichtenBasis2.Location = new System.Drawing.Point(0, 0);
			this.schichtenBasis2.Name = "schichtenBasis2";
			this.schichtenBasis2.Size = new System.Drawing.Size(784, 222);
			this.schichtenBasis2.TabIndex = 3;
			this.utabSchicht3.Controls.Add(this.btnKapitalverrentung3);
			this.utabSchicht3.Controls.Add(this.schichtenBasis3);
			this.utabSchicht3.Location = new System.Drawing.Point(1, 23);
			this.utabSchicht3.Name = "utabSchicht3";
			this.utabSchicht3.Size = new System.Drawing.Size(784, 222);
			this.schichtenBasis3.BackColor = System.Drawing.SystemColors.Control;
			this.schichtenBasis3.Dock = System.Windows.Forms.DockStyle.Fill;
			this.schichtenBasis3.Location = new System.Drawing.Point(0, 0);
			this.schichtenBasis3.Name = "schichtenBasis3";
			this.schichtenBasis3.Size = new System.Drawing.Size(784, 222);
			this.schichtenBasis3.TabIndex = 4;
			this.bindingVersorgungsweg.DataSource = typeof(VersorgungswegBestand);
			this.utabCtrlSchichten.Controls.Add(this.ultraTabSharedControlsPage2);
			this.utabCtrlSchichten.Controls.Add(this.utabSchicht1);
			this.utabCtrlSchichten.Controls.Add(this.utabSchicht2);
			this.utabCtrlSchichten.Controls.Add(this.utabSchicht3);
			this.utabCtrlSchichten.Location = new System.Drawing.Point(7, 38);
			this.utabCtrlSchichten.Name = "utabCtrlSchichten";
			this.utabCtrlSchichten.SharedControlsPage = this.ultraTabSharedControlsPage2;
			this.utabCtrlSchichten.Size = new System.Drawing.Size(788, 248);
			this.utabCtrlSchichten.TabIndex = 39;
			ultraTab.Key = "utabSchicht1";
			ultraTab.TabPage = this.utabSchicht1;
			ultraTab.Text = "1. Schicht";
			ultraTab2.Key = "utabSchicht2";
			ultraTab2.TabPage = this.utabSchicht2;
			ultraTab2.Text = "2. Schicht";
			ultraTab3.Key = "utabSchicht3";
			ultraTab3.TabPage = this.utabSchicht3;
			ultraTab3.Text = "3. Schicht";
			this.utabCtrlSchichten.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[3] { ultraTab, ultraTab2, ultraTab3 });
			this.ultraTabSharedControlsPage2.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
			this.ultraTabSharedControlsPage2.Size = new System.Drawing.Size(784, 222);
			this.btnKapitalverrentung2.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			appearance2.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			appearance2.ImageHAlign = Infragistics.Win.HAlign.Left;
			appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle;
			appearance2.TextHAlignAsString = "Right";
			appearance2.TextVAlignAsString = "Middle";
			this.btnKapitalverrentung2.Appearance = appearance2;
			this.btnKapitalverrentung2.BackColorInternal = System.Drawing.SystemColors.Window;
			this.btnKapitalverrentung2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
			this.btnKapitalverrentung2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
			this.btnKapitalverrentung2.ForeColor = System.Drawing.Color.MidnightBlue;
			this.btnKapitalverrentung2.Location = new System.Drawing.Point(663, 194);
			this.btnKapitalverrentung2.Name = "btnKapitalverrentung2";
			this.btnKapitalverrentung2.ShowFocusRect = false;
			this.btnKapitalverrentung2.ShowOutline = false;
			this.btnKapitalverrentung2.Size = new System.Drawing.Size(120, 23);
			this.btnKapitalverrentung2.TabIndex = 18;
			this.btnKapitalverrentung2.Tag = "ignore";
			this.btnKapitalverrentung2.Text = "Kapitalverrentung";
			this.btnKapitalverrentung2.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
			this.btnKapitalverrentung2.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.btnKapitalverrentung2.Click += new System.EventHandler(btnKapitalverrentung_Click);
			this.btnKapitalverrentung3.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			appearance3.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			appearance3.ImageHAlign = Infragistics.Win.HAlign.Left;
			appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle;
			appearance3.TextHAlignAsString = "Right";
			appearance3.TextVAlignAsString = "Middle";
			this.btnKapitalverrentung3.Appearance = appearance3;
			this.btnKapitalverrentung3.BackColorInternal = System.Drawing.SystemColors.Window;
			this.btnKapitalverrentung3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
			this.btnKapitalverrentung3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
			this.btnKapitalverrentung3.ForeColor = System.Drawing.Color.MidnightBlue;
			this.btnKapitalverrentung3.Location = new System.Drawing.Point(663, 194);
			this.btnKapitalverrentung3.Name = "btnKapitalverrentung3";
			this.btnKapitalverrentung3.ShowFocusRect = false;
			this.btnKapitalverrentung3.ShowOutline = false;
			this.btnKapitalverrentung3.Size = new System.Drawing.Size(120, 23);
			this.btnKapitalverrentung3.TabIndex = 18;
			this.btnKapitalverrentung3.Tag = "ignore";
			this.btnKapitalverrentung3.Text = "Kapitalverrentung";
			this.btnKapitalverrentung3.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
			this.btnKapitalverrentung3.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.btnKapitalverrentung3.Click += new System.EventHandler(btnKapitalverrentung_Click);
			base.ClientSize = new System.Drawing.Size(804, 323);
			base.Controls.Add(this.utabCtrlSchichten);
			base.Name = "ErfassungBruttoVersorgung";
			base.Titel = "Bruttoversorgung p.M.";
			base.Controls.SetChildIndex(this.utabCtrlSchichten, 0);
			base.Controls.SetChildIndex(this.pnlHeader, 0);
			base.Controls.SetChildIndex(this.btnAbbrechen, 0);
			base.Controls.SetChildIndex(this.btnOk, 0);
			this.pnlHeader.ClientArea.ResumeLayout(false);
			this.pnlHeader.ClientArea.PerformLayout();
			this.pnlHeader.ResumeLayout(false);
			this.utabSchicht1.ResumeLayout(false);
			this.utabSchicht2.ResumeLayout(false);
			this.utabSchicht3.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.bindingVersorgungsweg)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlSchichten)).EndInit();
			this.utabCtrlSchichten.ResumeLayout(false);
			base.ResumeLayout(false);
		}
	}
}
