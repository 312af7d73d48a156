/*
 * Shows the coverage need of the prospect and, if married, of the spouse on two tabs. Each tab
 * holds an Absicherungsbedarf control fed with VIPA.VI or VIPA.PA. Singles without children and
 * retirees see a notice instead. DataUpdated reloads both controls and runs whenever the selected
 * tab changes.
 */
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinTabControl;

namespace Tool_UI.TALVANEX.ApplicationControls
{
	public partial class Versorgungsbedarf : UIBasis
	{
		/// <summary>
		/// Blocks re-entry into DataUpdated while the two setData calls run.
		/// </summary>
		private bool updating;

		public Versorgungsbedarf()
		{
			InitializeComponent();
			registerKeyEventHandler(this);
			setVisualStyle();
			customInitialization();
		}

		private void customInitialization()
		{
			absicherungsbedarfVI.setData(VIPA.VI);
			absicherungsbedarfPA.setData(VIPA.PA);
			ultraTabControl1.Tabs["PA"].Visible = Kunde.isVerheiratet();
			// This label and the retiree label sit at the same spot, so both cases hide the same
			// control.
			if (!Kunde.isHatKinder() && !Kunde.isVerheiratet())
			{
				lblLedigOhneKind.Visible = true;
				absicherungsbedarfVI.Visible = false;
			}
			if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.RentnerPensionaer)
			{
				lblRentnerPesionaerVI.Visible = true;
				absicherungsbedarfVI.Visible = false;
			}
			// The spouse is checked only when married, matching the partner tab's visibility.
			if (Kunde.isVerheiratet())
			{
				if (Kunde.getEhegatte().getBerufsgruppe() == Berufsgruppe.RentnerPensionaer)
				{
					lblRentnerPesionaerPA.Visible = true;
					absicherungsbedarfPA.Visible = false;
				}
			}
		}

		public override void DataUpdated()
		{
			if (updating)
			{
				return;
			}
			updating = true;
			absicherungsbedarfVI.setData(VIPA.VI);
			absicherungsbedarfPA.setData(VIPA.PA);
			updating = false;
			// Runs after the flag is reset, outside the guarded section.
			checkValidation();
		}

		private void ultraTabControl1_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
		{
			DataUpdated();
		}
	}
}
