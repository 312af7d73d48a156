/*
 * Extends the shared person-data control with applicant (VI) and partner (PA) birth-date handling.
 * When the occupation group or birth date really changes, it resets the scenario's default cover.
 * The fill overrides run the base logic first, then copy dates from the model into the date
 * controls. InitializeComponent wires BerufsgruppeVI's ValueChanged to the override below.
 */
using System;
using System.Windows.Forms;

using Common_UI.ApplicationControls;
using Common_Base_Calc.Types.Enums;

using EvnoTo.BIO.Model.SzenarioDaten;
using Infragistics.Win;

namespace DrateMex.BIO.ApplicationControls
{
	public class PersonenDaten : Common_UI.ApplicationControls.PersonenDaten
	{
		private System.ComponentModel.IContainer components;

		public PersonenDaten()
			: base()
		{
			InitializeComponent();
            setVisualStyle();
		}
		protected override void BerufsgruppeVI_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (base.Kunde == null)
				return;
			// Read before the base handler runs, so the later comparison is against the value held
			// before this change.
			Berufsgruppe? besteheBgrp = base.Kunde.getInteressent().getBerufsgruppe();
			if(BerufsgruppeVI.Value == null)
				return;
			base.BerufsgruppeVI_SelectedIndexChanged(sender, e);
			// Reselecting the same group skips the reset; a null earlier group counts as a change,
			// because a null Nullable never equals a boxed value.
			if (!besteheBgrp.Equals ((Berufsgruppe)BerufsgruppeVI.Value))
				((BIOSzenario)base.Kunde.getSzenario()).setDefaultAbsicherungZurueck(true, true);
		}

		protected override void fillKundenDaten()
		{
			base.fillKundenDaten();
			this.GeburtsdatumVI.Value = base.Kunde.getInteressent().getGeburtsdatum().getDateTime();
		}

		protected override void fillPartnerDaten()
		{
			base.fillPartnerDaten();
			// Unmarried customers leave GeburtsdatumPA untouched.
			if (this.Kunde.isVerheiratet())
				this.GeburtsdatumPA.Value = this.Kunde.getEhegatte().getGeburtsdatum().getDateTime();
		}

		protected override void GeburtsdatumVI_Validated(object sender, EventArgs e)
		{
			EvraRia.Util.DateTimeJN GbdVIDateTime = this.validateGeburtsdatum(this.GeburtsdatumVI.Text, this.getAlterMinVI(), this.getAlterMaxVI());
			// A nonzero compareDate means the date differs, so base data are reinitialised, marked
			// dirty and cover defaults reset.
			if (GbdVIDateTime.compareDate(Kunde.getInteressent().getGeburtsdatum()) != 0)
			{
				Kunde.getInteressent().getGrunddaten().init();
				Kunde.getInteressent().getGrunddaten().setDirty(true);
				((BIOSzenario)Kunde.getSzenario()).setDefaultAbsicherungZurueck(false, true);
			}
			Kunde.getInteressent().setGeburtsdatum(GbdVIDateTime);
			// Read back from the model so the control shows the stored date.
			GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();

			// Zwangausfüllen Schüler
			if (Kunde.getInteressent().getAlter() <= 5)
			{
				((BIOSzenario)Kunde.getSzenario()).setBerufGFVSKV("Schüler");
			}

			this.Refresh();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.grpPartner.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.NamePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.VornamePA)).BeginInit();
			this.GRPInteressent.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.NameVi)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.VornameVi)).BeginInit();
			this.grpKinder.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).BeginInit();
			this.SuspendLayout();
			// 
			// NamePA
			// 
			this.NamePA.Tag = "";
			// 
			// VornamePA
			// 
			this.VornamePA.Tag = "";
			// 
			// GRPInteressent
			// 
			this.GRPInteressent.Location = new System.Drawing.Point(10, 15);
			// 
			// NameVi
			// 
			this.NameVi.Tag = "";
			// 
			// VornameVi
			// 
			this.VornameVi.Tag = "";
			// 
			// BerufsgruppeVI
			// 
			this.BerufsgruppeVI.ValueChanged += new System.EventHandler(this.BerufsgruppeVI_SelectedIndexChanged);
			// 
			// grpKinder
			// 
			this.grpKinder.Location = new System.Drawing.Point(10, 414);
			// 
			// btnAdressdaten
			// 
			this.btnAdressdaten.Appearance.BorderColor = System.Drawing.SystemColors.Control;
			this.btnAdressdaten.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
			this.btnAdressdaten.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
			// 
			// PersonenDaten
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Name = "PersonenDaten";
			this.ZeigeAdressdatenButtonAn = true;
			this.grpPartner.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.NamePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.VornamePA)).EndInit();
			this.GRPInteressent.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.NameVi)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.VornameVi)).EndInit();
			this.grpKinder.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).EndInit();
			this.ResumeLayout(false);
		}
	}
}
