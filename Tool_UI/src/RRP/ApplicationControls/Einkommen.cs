/*
 * Extends the shared income control with a retirement-age dropdown and two read-only tax-rate
 * fields. DataUpdated refills the dropdown from the program's age limits, selects the stored VI
 * retirement age and shows the current and old-age marginal tax rates from SteuerUtil. Choosing an
 * age writes it back to the customer's Grunddaten, and the buttons open dialogs for tax rates,
 * life expectancy and an info box.
 */
using System;

using Infragistics.Win.UltraWinEditors;
using Common_UI.ApplicationFrames;
using Common_Core.Util;
using Common_Base.Application;

namespace Tool_UI.RRP.ApplicationControls
{
	/// <summary>
	/// Zusammenfassung für Einkommen.
	/// </summary>
	public partial class Einkommen : Common_UI.ApplicationControls.Einkommen
	{
		
		

		public Einkommen()
		{
			//
			// Erforderlich für die Windows Form-Designerunterstützung
			//
			InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
		}

		public override void DataUpdated()
		{
			base.DataUpdated ();

			// füllt die cbRentenbeginn
			int minAlter = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(),AppContextProvider.getApplicationContext().
				getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
			int maxAlter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

			cbRentenbeginn.Items.Clear();
			for (int index = minAlter; index <= maxAlter; index++)
			{
				cbRentenbeginn.Items.Add(index);
			}
			cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(Common_Base_Calc.Types.Enums.VIPA.VI);
			// With no stored age selected, the program maximum is saved into Grunddaten and read
			// back so the dropdown gets a value.
			if (cbRentenbeginn.Value == null)
			{
				Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
				cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(Common_Base_Calc.Types.Enums.VIPA.VI);
			}
			neGrenzsteuersatzAnsparphase.Value = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
			neGrenzsteuersatzLeistungsphase.Value = SteuerUtil.getGrenzsteuersatzGesamtImAlter(Kunde, null);
		}

		private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Also runs when DataUpdated assigns Value, since the designer wires ValueChanged to
			// this handler. A married spouse whose retirement age was not changed follows the VI
			// age.
			Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);
			if (Kunde.isVerheiratet() && !Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
				Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(Common_Base_Calc.Types.Enums.VIPA.VI));
		}

		private void btnRechnerSteuersatzLeistungsphase_Click(object sender, System.EventArgs e)
		{
			// Ignored while mUpdating is set or no customer is loaded.
			if (mUpdating || Kunde == null)
				return;

			ErfassungGrenzsteuersatzImAlter erfassungGrenzsteuersatzImAlter = new ErfassungGrenzsteuersatzImAlter();
			erfassungGrenzsteuersatzImAlter.ShowDialog();
		}

		private void btnSteuersatzAnsparphase_Click(object sender, System.EventArgs e)
		{
			if (mUpdating || Kunde == null)
				return;

			ErfassungGrenzsteuersatzHeute erfassungGrenzsteuersatzHeute = new ErfassungGrenzsteuersatzHeute();
			erfassungGrenzsteuersatzHeute.ShowDialog();
		}

		private void btnInfoGrenzsteuerssatzAnsparphase_Click(object sender, System.EventArgs e)
		{
            openInfoBox("InfoGrenzsteuersatzAnsparphase", "Steuersatz Ansparphase", "Info");
		}

		private void btnRentenbeginn_Click(object sender, System.EventArgs e)
		{
			ErfassungLebenserwartung erfassungGrenzsteuersatzHeute = new ErfassungLebenserwartung(false);
			erfassungGrenzsteuersatzHeute.ShowDialog();
		}
	}
}
