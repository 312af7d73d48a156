/*
 * A modal dialog for editing one person's wage tax data and health insurance data, with the person
 * chosen by vipa. The constructor snapshots the model values and then calls FillGUI, which builds
 * every control from the model. Each input handler writes straight into the model and calls
 * FillGUI again, and the updating flag stops the nested refreshes that setting controls would
 * start. Amounts are kept per year in the model and shown per month. Closing with OK keeps the
 * edits, and any other close writes the snapshot back in OnFormClosing.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.Misc;

using Common_Core.Model.Adapter.Sozialversicherung.Input;

using Common_Base.Enums;

using Common_Base_Calc.Types.Enums;

using EvraRia.Collection;

using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationFrames
{
	/// <summary>
	/// Kunde, openInfoBox, registerKeyEventHandler, setVisualStyle, btnOk, btnAbbrechen, pnlHeader
	/// and lblTitel are not declared in this class, so they come from UIDetailmasken or its bases.
	/// </summary>
	public class ErfassungLohnsteuerdaten : UIDetailmasken
	{
		/// <summary>
		/// The order matters. InitializeComponent creates the controls that FillGUI fills, and vipa
		/// must be set before the snapshot because getPerson(this.vipa) and getPartner both read
		/// it.
		/// </summary>
		public ErfassungLohnsteuerdaten(VIPA vipa)
		{
			// This call is required by the Windows Form Designer.
			InitializeComponent();
			registerKeyEventHandler(this);

			this.setVisualStyle();

			this.vipa = vipa;

			// The snapshot must be taken before FillGUI runs, because FillGUI can set off handlers
			// that already write to the model. Cancel restores these values.
			this.oldLohnsteuerklasse				= this.Kunde.getPerson(this.vipa).getLohnsteuerklasse();
			// getPartner returns null only when vipa is V and the customer is not married. In that
			// case oldPartnerLohnsteuerklasse keeps its default, and OnFormClosing skips the
			// partner as well, so that default is never written.
			if (this.getPartner() != null)
			{
				this.oldPartnerLohnsteuerklasse		= this.getPartner().getLohnsteuerklasse();
			}
			// The factor is one value on Kunde rather than on a person, so it is saved whichever
			// person the dialog edits.
			this.oldFaktorF							= this.Kunde.getFaktorF();
			this.oldLohnsteuerhinzurechnungsbetrag	= this.Kunde.getPerson(this.vipa).getLohnsteuerhinzurechnungsbetrag();
			this.oldLohnsteuerfreibetrag			= this.Kunde.getPerson(this.vipa).getLohnsteuerfreibetrag();

			this.oldStatusKrankenversicherung		= this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getStatusKrankenversicherung();
			this.oldBeitragKPVGesetzlichEingegeben	= this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getBeitragKPVGesetzlichEingegeben();
			this.oldBeitragKPVPrivatEingegeben		= this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben();
			this.oldZusatzbeitragGKV				= this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getZusatzBeitragGKV();


			// This runs last so that the snapshot holds the values from before any handler fired.
			this.FillGUI();
		}


		#region Variables and Methods

		/// <summary>
		/// Selects which of Kunde's persons is read and written. It is also passed on to the
		/// calculator dialog and to InputSozialversicherung.
		/// </summary>
		private readonly VIPA vipa;

		/// <summary>
		/// These fields are set once in the constructor and read only by OnFormClosing, where they
		/// undo the changes made since the dialog opened.
		/// </summary>
		private readonly Lohnsteuerklasse oldLohnsteuerklasse;
		private readonly Lohnsteuerklasse oldPartnerLohnsteuerklasse;
		private readonly decimal oldFaktorF;
		private readonly decimal oldLohnsteuerhinzurechnungsbetrag;
		private readonly decimal oldLohnsteuerfreibetrag;

		private readonly Krankenversicherung oldStatusKrankenversicherung;
		private readonly decimal oldBeitragKPVGesetzlichEingegeben;
		private readonly decimal oldBeitragKPVPrivatEingegeben;
		private readonly decimal oldZusatzbeitragGKV;

		/// <summary>
		/// True only while FillGUI is running. Handlers run during that time still write to the
		/// model, but their own FillGUI call returns at once.
		/// </summary>
		private bool updating;

		/// <summary>
		/// Rebuilds every control from the model. Setting control values here raises ValueChanged
		/// and CheckedChanged, whose handlers write to the model and call FillGUI again. The
		/// updating flag makes those nested calls return at once, so the refresh is never
		/// re-entered.
		/// </summary>
		private void FillGUI()
		{
			if (this.updating)
			{
				return;
			}
			this.updating = true;


			// The factor is loaded in both modes. Whether the field is visible or read-only is
			// decided below.
			this.neLohnSteuerFaktor.Value = this.Kunde.getFaktorF();

			// The factor field depends on the Interessent's class even when the spouse is being
			// edited. With class 4 on both sides, the factor applies to the couple and is stored
			// on Kunde.
			if (this.Kunde.getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.STKL4)
			{
				this.neLohnSteuerFaktor.Visible	= true;
				this.lblLohnsteuer.Text			= "Lohnsteuerklasse/-faktor";
				this.infoLStFaktor.Visible		= true;
			}
			else
			{
				this.neLohnSteuerFaktor.Visible	= false;
				this.lblLohnsteuer.Text			= "Lohnsteuerklasse";
				this.infoLStFaktor.Visible		= false;
			}


			// The list is rebuilt on every refresh because the allowed classes depend on both
			// spouses' liability, which may have changed.
			this.bindingLohnsteuerklasse.Clear();

			// With V, the Interessent is edited and the factor is editable. Otherwise the spouse
			// is edited, the list is always built for a married couple, and the factor is shown
			// read-only.
			if (this.vipa == VIPA.V)
			{
				this.neLohnSteuerFaktor.ReadOnly = false;

				if (this.Kunde.isVerheiratet())
				{
					// The first argument tells getValideLSTKlasse whether the couple is married.
					// In the unmarried branch below, the spouse's liability is passed as false,
					// because no spouse is consulted there.
					foreach (KeyValuePairJN<Enum, string> keyValuePair in EnumHelper.getValideLSTKlasse(true, this.Kunde.getInteressent().isLohnsteuerpflichtig(), this.Kunde.getEhegatte().isLohnsteuerpflichtig()))
					{
						this.bindingLohnsteuerklasse.Add(keyValuePair);
					}
				}
				else
				{
					foreach (KeyValuePairJN<Enum, string> keyValuePair in EnumHelper.getValideLSTKlasse(false, this.Kunde.getInteressent().isLohnsteuerpflichtig(), false))
					{
						this.bindingLohnsteuerklasse.Add(keyValuePair);
					}
				}

				// The value is set only after the list is filled, so the key can match one of the
				// new items.
				this.cbLohnsteuerklasse.Value = this.Kunde.getInteressent().getLohnsteuerklasse();

				// A list with a single class leaves nothing to choose, so the combo box is
				// disabled.
				if (this.cbLohnsteuerklasse.Items.Count < 2)
				{
					// Enabled is also set back to true in the else branch, so a later refresh that
					// yields a longer list enables the box again.
					this.cbLohnsteuerklasse.Enabled = false;
				}
				else
				{
					this.cbLohnsteuerklasse.Enabled = true;
				}
			}
			else
			{
				// In this mode the factor can only be shown, so neLohnSteuerFaktor_Validated
				// cannot change it from here.
				this.neLohnSteuerFaktor.ReadOnly = true;

				// This branch never changes Enabled, so the combo box keeps its designer state
				// here even with a single class.
				foreach (KeyValuePairJN<Enum, string> keyValuePair in EnumHelper.getValideLSTKlasse(true, this.Kunde.getInteressent().isLohnsteuerpflichtig(), this.Kunde.getEhegatte().isLohnsteuerpflichtig()))
				{
					this.bindingLohnsteuerklasse.Add(keyValuePair);
				}

				this.cbLohnsteuerklasse.Value = this.Kunde.getEhegatte().getLohnsteuerklasse();
			}

			// A read-only factor is not reachable with the Tab key.
			this.neLohnSteuerFaktor.TabStop = !this.neLohnSteuerFaktor.ReadOnly;

			// The model holds yearly amounts and the dialog shows monthly ones. For example, 2400
			// a year is shown as 200 a month.
			this.neLZZHINZU.Value = this.Kunde.getPerson(this.vipa).getLohnsteuerhinzurechnungsbetrag() / decimal.Parse("12");
			this.neLZZFREIB.Value = this.Kunde.getPerson(this.vipa).getLohnsteuerfreibetrag() / decimal.Parse("12");


			// Civil servants and private persons cannot select statutory insurance.
			if (this.Kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.BEAMTER
			 || this.Kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.PRIVATIER)
			{
				// Only the statutory button is disabled. The stored insurance status is not
				// changed here, so a person already set to GKV keeps that status.
				this.rdbKRV_Pflicht.Enabled = false;
			}
			else
			{
				this.rdbKRV_Pflicht.Enabled = true;
			}

			// This must run while updating is still true, because it sets the radio buttons.
			this.setBeitragKrankenversicherung();

			// It is cleared only after every control has been set, so later user edits trigger
			// their handlers and refresh normally.
			this.updating = false;
		}

		#endregion


		#region Event-Handler

		#region Buttons

		/// <summary>
		/// Closing with OK keeps the edits already written to the model while the dialog was open.
		/// </summary>
		private void btnOk_Click(object sender, EventArgs e)
		{
			// DialogResult is set before Close, so OnFormClosing sees OK and keeps the model
			// changes.
			this.DialogResult = DialogResult.OK;
			this.Close();
		}

		private void btnAbbrechen_Click(object sender, EventArgs e)
		{
			// OnFormClosing sees a result other than OK here and writes the snapshot back.
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}


		/// <summary>
		/// The other spouse, whose tax class a change of this one's can move; null for an
		/// unmarried customer's own dialog.
		/// </summary>
		private Common_Core.Model.Personendaten.Person getPartner()
		{
			if (this.vipa == VIPA.V)
			{
				return this.Kunde.isVerheiratet() ? this.Kunde.getEhegatte() : null;
			}
			// For any vipa other than V, the Interessent is the partner, so a partner always
			// exists in that mode.
			return this.Kunde.getInteressent();
		}

		/// <summary>
		/// Any close other than OK restores the snapshot, including the window close box. It
		/// restores the person selected by vipa, the partner's tax class and the shared factor.
		/// </summary>
		protected override void OnFormClosing(FormClosingEventArgs e)
		{
			if (this.DialogResult != DialogResult.OK)
			{
				// The edited person's class and the partner's class are both restored, because the
				// pairing rules may have changed the partner's class too.
				this.Kunde.getPerson(this.vipa).setLohnsteuerklasse(this.oldLohnsteuerklasse);
				if (this.getPartner() != null)
				{
					this.getPartner().setLohnsteuerklasse(this.oldPartnerLohnsteuerklasse);
				}
				// The factor is restored in both modes, including the spouse mode where it was
				// read-only. It then receives its own unchanged value.
				this.Kunde.setFaktorF(this.oldFaktorF);
				this.Kunde.getPerson(this.vipa).setLohnsteuerhinzurechnungsbetrag(this.oldLohnsteuerhinzurechnungsbetrag);
				this.Kunde.getPerson(this.vipa).setLohnsteuerfreibetrag(this.oldLohnsteuerfreibetrag);

				// Only the status and the gesetzlich, privat and Zusatzbeitrag fields are
				// restored. setBeitragKPVEingegeben, written by
				// neBeitragKrankenversicherung_Validated, has no snapshot and keeps its edited
				// value.
				this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setStatusKrankenversicherung(this.oldStatusKrankenversicherung);
				this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setBeitragKPVGesetzlichEingegeben(this.oldBeitragKPVGesetzlichEingegeben);
				this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setBeitragKPVPrivatEingegeben(this.oldBeitragKPVPrivatEingegeben);
				this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setZusatzBeitragGKV(this.oldZusatzbeitragGKV);
			}

			// The base handler runs after the restore, so the model is already reset by the time
			// it sees the event.
			base.OnFormClosing(e);
		}


		private void infoLStFaktor_Click(object sender, EventArgs e)
		{
			// The first argument is a key passed to openInfoBox, and the other two are display
			// texts.
			this.openInfoBox("InfoGehaltLohnsteuerfaktor", "Lohnsteuerfaktor", "Info Lohnsteuerfaktor");
		}


		private void btnRechner_Click(object sender, EventArgs e)
		{
			// The calculator gets the same Kunde and vipa and opens modally over this form. No
			// FillGUI call follows when it closes.
			RegelSatzSteigerungKrankenversicherung regelSatzSteigerungKrankenversicherung = new RegelSatzSteigerungKrankenversicherung(this.vipa, this.Kunde);
			regelSatzSteigerungKrankenversicherung.ShowDialog(this);
		}


		private void btnKVInfo_Click(object sender, EventArgs e)
		{
			this.openInfoBox("InfoSozialVersKPVBeitrag", "Beitrag pro Jahr", "Info Einkommen");
		}

		private void infoLstFreibetrag_Click(object sender, EventArgs e)
		{
			this.openInfoBox("InfoGehaltKuerzungsbetrag", "Freibetrag", "Info Freibetrag");
		}

		private void infoLstHinzu_Click(object sender, EventArgs e)
		{
			this.openInfoBox("InfoGehaltHinzurechnungsbetrag", "Hinzurechnungsbetrag", "Info Hinzurechnungsbetrag");
		}

		#endregion

		#region InputComponent


		private void cbLohnsteuerklasse_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Value is null while the binding list is cleared and refilled, so nothing is written
			// then.
			if (this.cbLohnsteuerklasse.Value == null)
			{
				return;
			}

			if (this.vipa == VIPA.V)
			{
				// Pairing rules for a married couple where both pay wage tax: class 3 gives the
				// spouse 5, class 5 gives 3, and class 4 gives 4. Any other class leaves the
				// spouse's class unchanged.
				this.Kunde.getInteressent().setLohnsteuerklasse((Lohnsteuerklasse)this.cbLohnsteuerklasse.Value);

				// All three conditions must hold. If either spouse does not pay wage tax, only the
				// Interessent's own class changes.
				if (this.Kunde.isVerheiratet() && this.Kunde.getInteressent().isLohnsteuerpflichtig() && this.Kunde.getEhegatte().isLohnsteuerpflichtig())
				{
					// setEhegattenSteuerklasse
					if (this.Kunde.getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.STKL3)
					{
						this.Kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.STKL5);
					}
					// These are separate checks, but they all test the class just set, so at most
					// one of them matches. For example, choosing 5 sets the spouse to 3.
					if (this.Kunde.getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.STKL5)
					{
						this.Kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.STKL3);
					}

					if (this.Kunde.getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.STKL4)
					{
						this.Kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.STKL4);
					}
				}
			}
			else
			{
				// This mirrors the branch above with the roles swapped. Being married is not
				// checked here, because the spouse form is only used with a spouse present.
				this.Kunde.getEhegatte().setLohnsteuerklasse((Lohnsteuerklasse)this.cbLohnsteuerklasse.Value);

				// Only the Interessent's liability is checked here. The spouse's own liability is
				// not part of the condition.
				if (this.Kunde.getInteressent().isLohnsteuerpflichtig())
				{
					// setEhegattenSteuerklasse
					if (this.Kunde.getEhegatte().getLohnsteuerklasse() == Lohnsteuerklasse.STKL3)
					{
						this.Kunde.getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.STKL5);
					}
					if (this.Kunde.getEhegatte().getLohnsteuerklasse() == Lohnsteuerklasse.STKL5)
					{
						this.Kunde.getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.STKL3);
					}

					if (this.Kunde.getEhegatte().getLohnsteuerklasse() == Lohnsteuerklasse.STKL4)
					{
						this.Kunde.getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.STKL4);
					}
				}
			}

			// The partner's class may have changed, so the controls and the class list are
			// rebuilt.
			this.FillGUI();
		}

		/// <summary>
		/// The validator keeps focus on the field while the value is outside 0 to 1, so this runs
		/// only with a value in that range.
		/// </summary>
		private void neLohnSteuerFaktor_Validated(object sender, EventArgs e)
		{
			// Validated does not run while the validator holds focus, so no value outside 0 to 1
			// is stored.
			this.Kunde.setFaktorF((Decimal)this.neLohnSteuerFaktor.Value);
			// The factor display is refreshed from the stored value.
			this.FillGUI();
		}

		private void neLZZFREIB_Validated(object sender, EventArgs e)
		{
			// A monthly entry is stored as a yearly amount. For example, 150 a month becomes 1800.
			this.Kunde.getPerson(this.vipa).setLohnsteuerfreibetrag(this.neLZZFREIB.Value * decimal.Parse("12"));
			this.FillGUI();
		}

		private void neLZZHINZU_Validated(object sender, EventArgs e)
		{
			// The same monthly-to-yearly rule applies here. For example, 50 a month is stored as
			// 600.
			this.Kunde.getPerson(this.vipa).setLohnsteuerhinzurechnungsbetrag(this.neLZZHINZU.Value * decimal.Parse("12"));
			this.FillGUI();
		}


		private void rdbKRV_Pflicht_CheckedChanged(object sender, EventArgs e)
		{
			// It is assigned in both branches below, so the status write always has a value.
			Krankenversicherung statusKrankenversicherung;
			// Only the Pflicht button has a handler. Because the two radio buttons switch each
			// other, it fires for both choices. Statutory applies only while Pflicht is checked
			// and Private is not.
			if (this.rdbKRV_Pflicht.Checked && !this.rdbKRV_Private.Checked)
			{
				statusKrankenversicherung = Krankenversicherung.GKV;
			}
			else
			{
				statusKrankenversicherung = Krankenversicherung.PKV;
			}

			// The status is written first, so the FillGUI call below shows the panel that matches
			// it.
			this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setStatusKrankenversicherung(statusKrankenversicherung);

			this.FillGUI();
		}


		private void neBeitragKrankenversicherung_Validated(object sender, EventArgs e)
		{
			// The yearly premium is always stored as the general entered value. It is also copied
			// to the private or statutory field, depending on the current status.
			this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setBeitragKPVEingegeben(this.neBeitragKrankenversicherung.Value * decimal.Parse("12"));

			// The premium is written to at most one of the two specific fields. With any status
			// other than PKV or GKV, only the general value changes.
			if (this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.PKV)
			{
				this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setBeitragKPVPrivatEingegeben(this.neBeitragKrankenversicherung.Value * decimal.Parse("12"));
			}
			else if (this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.GKV)
			{
				// The statutory input is built from the current Kunde state. Its status is read
				// only for the RUHEGNB case.
				IInputSozialversicherung inputSozialversicherung = new InputSozialversicherung(this.Kunde, this.vipa);

				// A statutory premium is kept only for employees, pensioners and ALG recipients,
				// or for RUHEGNB persons whose statutory status is compulsory. For all other
				// groups, only the general value is updated.
				if (this.Kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.ARBNEHMER
				 || this.Kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.RENTNER
				 || this.Kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.ALGGER
				 || (inputSozialversicherung.getInputGKV().getVersicherungsstatus() == VersicherungsstatusGKVPV.Pflicht
				  && this.Kunde.getPerson(this.vipa).getBerufsgruppe() == Berufsgruppe.RUHEGNB))
				{
					// The same yearly value is stored here. For example, 300 a month becomes 3600.
					this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setBeitragKPVGesetzlichEingegeben(this.neBeitragKrankenversicherung.Value * decimal.Parse("12"));
				}
			}
		}

		#endregion

		#endregion

		/// <summary>
		/// Shows the panel that matches the insurance status. Private insurance shows the monthly
		/// premium, derived from the yearly value divided by 12. Statutory insurance shows the
		/// additional contribution rate.
		/// </summary>
		private void setBeitragKrankenversicherung()
		{
			// The private premium field is loaded only in this branch. With GKV, its displayed
			// value is left as it was.
			if (this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.PKV)
			{
				this.pnlGKV.Visible = false;
				this.pnlPKV.Visible = true;

				// Setting the radio buttons raises CheckedChanged. The updating flag set by
				// FillGUI stops the handler from refreshing again.
				this.rdbKRV_Pflicht.Checked = false;
				this.rdbKRV_Private.Checked = true;

				// This file never sets the premium field to read-only, so it stays editable
				// whenever the PKV panel is shown.
				this.neBeitragKrankenversicherung.ReadOnly	= false;
				this.neBeitragKrankenversicherung.Value		= this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben() / decimal.Parse("12");
			}
			else
			{
				this.pnlGKV.Visible = true;
				this.pnlPKV.Visible = false;

				// The rate is shown as stored, without any division by 12.
				this.neZusatzBeitragGKV.Value = this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().getZusatzBeitragGKV();
			}

			// Read-only fields are skipped by the Tab key.
			this.neBeitragKrankenversicherung.TabStop = !this.neBeitragKrankenversicherung.ReadOnly;
		}

		#region Event-Handler

		/// <summary>
		/// No FillGUI call follows, because the rate affects no other control.
		/// </summary>
		private void neZusatzBeitragGKV_Validated(object sender, EventArgs e)
		{
			// The rate is stored as entered, in percent, without dividing by 12. The mask allows
			// at most 100.
			this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setZusatzBeitragGKV((decimal)this.neZusatzBeitragGKV.Value);
		}

		#endregion


		#region Designer generated code

		private System.ComponentModel.IContainer components;
		private Infragistics.Win.Misc.UltraPanel pnlCenter;
		private Common_UI.ButtonControls.InfoButton infoLStFaktor;
		private Infragistics.Win.Misc.UltraPanel flPnlEinkommenVI;
		private Common_UI.ButtonControls.InfoButton btnKVInfo;
		private Common_UI.ButtonControls.CalcButton btnRechner;
		private UltraLabel lblBeitragKrankenversicherung;
		private Common_UI.Components.Input.CurrencyInput neBeitragKrankenversicherung;
		private System.Windows.Forms.RadioButton rdbKRV_Pflicht;
		private System.Windows.Forms.RadioButton rdbKRV_Private;
		private UltraLabel lblKrankenversicherung;
		private Common_UI.Components.Input.CurrencyInput neLZZHINZU;
		private Common_UI.Components.Input.CurrencyInput neLZZFREIB;
		private Common_UI.Components.Input.DecimalInput neLohnSteuerFaktor;
		private UltraLabel label7;
		private UltraLabel label6;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor cbLohnsteuerklasse;
		private UltraLabel lblLohnsteuer;
		private Common_UI.ButtonControls.InfoButton infoLstHinzu;
		private Common_UI.ButtonControls.InfoButton infoLstFreibetrag;
		/// <summary>
		/// Holds KeyValuePairJN items for the combo box, which shows each item's Value and uses its
		/// Key, the enum, as the selected value.
		/// </summary>
		private System.Windows.Forms.BindingSource bindingLohnsteuerklasse;
		private Infragistics.Win.Misc.UltraPanel pnlGKV;
		private Common_UI.Components.Input.PercentageInput neZusatzBeitragGKV;
		private UltraLabel label11;
		private Infragistics.Win.Misc.UltraPanel pnlPKV;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
		/// <summary>
		/// Checks the factor field on validating against a decimal range of 0 to 1. On an error it
		/// shows a message box and keeps focus in the field.
		/// </summary>
		private Infragistics.Win.Misc.UltraValidator uVLohnsteuerfaktor;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// Components owns the binding source, the flow layout manager and the validator, so
			// disposing it disposes them too.
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance118 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance119 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance120 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance126 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance127 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance128 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance129 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance130 = new Infragistics.Win.Appearance();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ErfassungLohnsteuerdaten));
			this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
			this.pnlPKV = new Infragistics.Win.Misc.UltraPanel();
			this.lblBeitragKrankenversicherung = new Infragistics.Win.Misc.UltraLabel();
			this.neBeitragKrankenversicherung = new Common_UI.Components.Input.CurrencyInput();
			this.flPnlEinkommenVI = new Infragistics.Win.Misc.UltraPanel();
			this.btnKVInfo = new Common_UI.ButtonControls.InfoButton();
			this.btnRechner = new Common_UI.ButtonControls.CalcButton();
			this.pnlGKV = new Infragistics.Win.Misc.UltraPanel();
			this.neZusatzBeitragGKV = new Common_UI.Components.Input.PercentageInput();
			this.label11 = new Infragistics.Win.Misc.UltraLabel();
			this.infoLstHinzu = new Common_UI.ButtonControls.InfoButton();
			this.infoLstFreibetrag = new Common_UI.ButtonControls.InfoButton();
			this.infoLStFaktor = new Common_UI.ButtonControls.InfoButton();
			this.rdbKRV_Pflicht = new System.Windows.Forms.RadioButton();
			this.rdbKRV_Private = new System.Windows.Forms.RadioButton();
			this.lblKrankenversicherung = new Infragistics.Win.Misc.UltraLabel();
			this.neLZZHINZU = new Common_UI.Components.Input.CurrencyInput();
			this.neLZZFREIB = new Common_UI.Components.Input.CurrencyInput();
			this.neLohnSteuerFaktor = new Common_UI.Components.Input.DecimalInput();
			this.label7 = new Infragistics.Win.Misc.UltraLabel();
			this.label6 = new Infragistics.Win.Misc.UltraLabel();
			this.cbLohnsteuerklasse = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingLohnsteuerklasse = new System.Windows.Forms.BindingSource(this.components);
			this.lblLohnsteuer = new Infragistics.Win.Misc.UltraLabel();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.uVLohnsteuerfaktor = new Infragistics.Win.Misc.UltraValidator(this.components);
			this.pnlHeader.ClientArea.SuspendLayout();
			this.pnlHeader.SuspendLayout();
			this.pnlCenter.ClientArea.SuspendLayout();
			this.pnlCenter.SuspendLayout();
			this.pnlPKV.ClientArea.SuspendLayout();
			this.pnlPKV.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neBeitragKrankenversicherung)).BeginInit();
			this.flPnlEinkommenVI.ClientArea.SuspendLayout();
			this.flPnlEinkommenVI.SuspendLayout();
			this.pnlGKV.ClientArea.SuspendLayout();
			this.pnlGKV.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neZusatzBeitragGKV)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neLZZHINZU)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neLZZFREIB)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neLohnSteuerFaktor)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbLohnsteuerklasse)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingLohnsteuerklasse)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.uVLohnsteuerfaktor)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(403, 32);
			this.pnlHeader.TabIndex = 1;
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(89, 14);
			this.lblTitel.TabIndex = 0;
			this.lblTitel.Text = "Lohnsteuerdaten";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Location = new System.Drawing.Point(218, 198);
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Location = new System.Drawing.Point(86, 198);
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// pnlCenter.ClientArea
			// 
			this.pnlCenter.ClientArea.Controls.Add(this.pnlPKV);
			this.pnlCenter.ClientArea.Controls.Add(this.pnlGKV);
			this.pnlCenter.ClientArea.Controls.Add(this.infoLstHinzu);
			this.pnlCenter.ClientArea.Controls.Add(this.infoLstFreibetrag);
			this.pnlCenter.ClientArea.Controls.Add(this.infoLStFaktor);
			this.pnlCenter.ClientArea.Controls.Add(this.rdbKRV_Pflicht);
			this.pnlCenter.ClientArea.Controls.Add(this.rdbKRV_Private);
			this.pnlCenter.ClientArea.Controls.Add(this.lblKrankenversicherung);
			this.pnlCenter.ClientArea.Controls.Add(this.neLZZHINZU);
			this.pnlCenter.ClientArea.Controls.Add(this.neLZZFREIB);
			this.pnlCenter.ClientArea.Controls.Add(this.neLohnSteuerFaktor);
			this.pnlCenter.ClientArea.Controls.Add(this.label7);
			this.pnlCenter.ClientArea.Controls.Add(this.label6);
			this.pnlCenter.ClientArea.Controls.Add(this.cbLohnsteuerklasse);
			this.pnlCenter.ClientArea.Controls.Add(this.lblLohnsteuer);
			// 
			// pnlCenter
			// 
			this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlCenter.Location = new System.Drawing.Point(0, 0);
			this.pnlCenter.Name = "pnlCenter";
			this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
			this.pnlCenter.Size = new System.Drawing.Size(403, 230);
			this.pnlCenter.TabIndex = 0;
			// 
			// pnlPKV.ClientArea
			// 
			this.pnlPKV.ClientArea.Controls.Add(this.lblBeitragKrankenversicherung);
			this.pnlPKV.ClientArea.Controls.Add(this.neBeitragKrankenversicherung);
			this.pnlPKV.ClientArea.Controls.Add(this.flPnlEinkommenVI);
			// 
			// pnlPKV
			// 
			this.pnlPKV.Location = new System.Drawing.Point(12, 149);
			this.pnlPKV.Name = "pnlPKV";
			this.pnlPKV.Size = new System.Drawing.Size(376, 22);
			this.pnlPKV.TabIndex = 335;
			// 
			// lblBeitragKrankenversicherung
			// 
			this.lblBeitragKrankenversicherung.BackColorInternal = System.Drawing.Color.Transparent;
			this.lblBeitragKrankenversicherung.Location = new System.Drawing.Point(0, 0);
			this.lblBeitragKrankenversicherung.Name = "lblBeitragKrankenversicherung";
			this.lblBeitragKrankenversicherung.Size = new System.Drawing.Size(193, 22);
			this.lblBeitragKrankenversicherung.TabIndex = 328;
			this.lblBeitragKrankenversicherung.Text = "Monatsbeitrag";
			// 
			// neBeitragKrankenversicherung
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBeitragKrankenversicherung.Appearance = appearance2;
			this.neBeitragKrankenversicherung.AutoSize = false;
			this.neBeitragKrankenversicherung.Location = new System.Drawing.Point(251, 0);
			this.neBeitragKrankenversicherung.Name = "neBeitragKrankenversicherung";
			this.neBeitragKrankenversicherung.PromptChar = ' ';
			this.neBeitragKrankenversicherung.Size = new System.Drawing.Size(117, 20);
			this.neBeitragKrankenversicherung.TabIndex = 330;
			this.neBeitragKrankenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neBeitragKrankenversicherung.Validated += new System.EventHandler(this.neBeitragKrankenversicherung_Validated);
			// 
			// flPnlEinkommenVI.ClientArea
			// 
			this.flPnlEinkommenVI.ClientArea.Controls.Add(this.btnKVInfo);
			this.flPnlEinkommenVI.ClientArea.Controls.Add(this.btnRechner);
			// 
			// flPnlEinkommenVI
			// 
			this.flPnlEinkommenVI.Location = new System.Drawing.Point(197, 0);
			this.flPnlEinkommenVI.Margin = new System.Windows.Forms.Padding(0);
			this.flPnlEinkommenVI.Name = "flPnlEinkommenVI";
			this.flPnlEinkommenVI.Size = new System.Drawing.Size(49, 22);
			this.flPnlEinkommenVI.TabIndex = 329;
			// 
			// btnKVInfo
			// 
			this.btnKVInfo.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			appearance118.BackColor = Color.Red;
			appearance118.ForeColor = Color.Red;
			this.btnKVInfo.Appearance = appearance118;
			this.btnKVInfo.BackColorInternal = Color.Red;
			this.btnKVInfo.ForeColor = Color.Red;
			this.btnKVInfo.Location = new System.Drawing.Point(5, 0);
			this.btnKVInfo.Margin = new System.Windows.Forms.Padding(0);
			this.btnKVInfo.Name = "btnKVInfo";
			this.btnKVInfo.Size = new System.Drawing.Size(22, 22);
			this.btnKVInfo.TabIndex = 8;
			this.btnKVInfo.TabStop = false;
			this.btnKVInfo.Tag = "infoButton";
			this.btnKVInfo.Click += new System.EventHandler(this.btnKVInfo_Click);
			// 
			// btnRechner
			// 
			this.btnRechner.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			appearance119.BackColor = Color.Blue;
			appearance119.ForeColor = Color.Blue;
			this.btnRechner.Appearance = appearance119;
			this.btnRechner.BackColorInternal = Color.Blue;
			this.btnRechner.ForeColor = Color.Blue;
			this.btnRechner.Location = new System.Drawing.Point(27, 0);
			this.btnRechner.Margin = new System.Windows.Forms.Padding(0);
			this.btnRechner.Name = "btnRechner";
			this.btnRechner.Size = new System.Drawing.Size(22, 22);
			this.btnRechner.TabIndex = 7;
			this.btnRechner.TabStop = false;
			this.btnRechner.Tag = "calcButton";
			this.btnRechner.Click += new System.EventHandler(this.btnRechner_Click);
			// 
			// pnlGKV.ClientArea
			// 
			this.pnlGKV.ClientArea.Controls.Add(this.neZusatzBeitragGKV);
			this.pnlGKV.ClientArea.Controls.Add(this.label11);
			// 
			// pnlGKV
			// 
			this.pnlGKV.Location = new System.Drawing.Point(12, 149);
			this.pnlGKV.Name = "pnlGKV";
			this.pnlGKV.Size = new System.Drawing.Size(372, 22);
			this.pnlGKV.TabIndex = 334;
			// 
			// neZusatzBeitragGKV
			// 
			appearance120.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neZusatzBeitragGKV.Appearance = appearance120;
			this.neZusatzBeitragGKV.AutoSize = false;
			this.neZusatzBeitragGKV.DataFilter = percentageDataFilter2;
			this.neZusatzBeitragGKV.Location = new System.Drawing.Point(251, 0);
			this.neZusatzBeitragGKV.Margin = new System.Windows.Forms.Padding(0);
			this.neZusatzBeitragGKV.MaskInput = "nnn.nn\\%";
			this.neZusatzBeitragGKV.MaxValue = 100;
			this.neZusatzBeitragGKV.Name = "neZusatzBeitragGKV";
			this.neZusatzBeitragGKV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neZusatzBeitragGKV.PromptChar = ' ';
			this.neZusatzBeitragGKV.Size = new System.Drawing.Size(117, 22);
			this.neZusatzBeitragGKV.TabIndex = 321;
			this.neZusatzBeitragGKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neZusatzBeitragGKV.Validated += new System.EventHandler(this.neZusatzBeitragGKV_Validated);
			// 
			// label11
			// 
			this.label11.Location = new System.Drawing.Point(0, 0);
			this.label11.Name = "label11";
			this.label11.Size = new System.Drawing.Size(219, 22);
			this.label11.TabIndex = 320;
			this.label11.Text = "KV - Zusatzbeitrag";
			// 
			// infoLstHinzu
			// 
			appearance1.BackColor = Color.Red;
			appearance1.ForeColor = Color.Red;
			this.infoLstHinzu.Appearance = appearance1;
			this.infoLstHinzu.BackColorInternal = Color.Red;
			this.infoLstHinzu.ForeColor = Color.Red;
			this.infoLstHinzu.Location = new System.Drawing.Point(237, 97);
			this.infoLstHinzu.Margin = new System.Windows.Forms.Padding(0);
			this.infoLstHinzu.Name = "infoLstHinzu";
			this.infoLstHinzu.Size = new System.Drawing.Size(22, 22);
			this.infoLstHinzu.TabIndex = 333;
			this.infoLstHinzu.TabStop = false;
			this.infoLstHinzu.Tag = "infoButton";
			this.infoLstHinzu.Click += new System.EventHandler(this.infoLstHinzu_Click);
			// 
			// infoLstFreibetrag
			// 
			appearance126.BackColor = Color.Red;
			appearance126.ForeColor = Color.Red;
			this.infoLstFreibetrag.Appearance = appearance126;
			this.infoLstFreibetrag.BackColorInternal = Color.Red;
			this.infoLstFreibetrag.ForeColor = Color.Red;
			this.infoLstFreibetrag.Location = new System.Drawing.Point(237, 71);
			this.infoLstFreibetrag.Margin = new System.Windows.Forms.Padding(0);
			this.infoLstFreibetrag.Name = "infoLstFreibetrag";
			this.infoLstFreibetrag.Size = new System.Drawing.Size(22, 22);
			this.infoLstFreibetrag.TabIndex = 332;
			this.infoLstFreibetrag.TabStop = false;
			this.infoLstFreibetrag.Tag = "infoButton";
			this.infoLstFreibetrag.Click += new System.EventHandler(this.infoLstFreibetrag_Click);
			// 
			// infoLStFaktor
			// 
			appearance127.BackColor = Color.Red;
			appearance127.ForeColor = Color.Red;
			this.infoLStFaktor.Appearance = appearance127;
			this.infoLStFaktor.BackColorInternal = Color.Red;
			this.infoLStFaktor.ForeColor = Color.Red;
			this.infoLStFaktor.Location = new System.Drawing.Point(237, 45);
			this.infoLStFaktor.Margin = new System.Windows.Forms.Padding(0);
			this.infoLStFaktor.Name = "infoLStFaktor";
			this.infoLStFaktor.Size = new System.Drawing.Size(22, 22);
			this.infoLStFaktor.TabIndex = 331;
			this.infoLStFaktor.TabStop = false;
			this.infoLStFaktor.Tag = "infoButton";
			this.infoLStFaktor.Click += new System.EventHandler(this.infoLStFaktor_Click);
			// 
			// rdbKRV_Pflicht
			// 
			this.rdbKRV_Pflicht.AutoSize = true;
			this.rdbKRV_Pflicht.Checked = true;
			this.rdbKRV_Pflicht.Location = new System.Drawing.Point(238, 123);
			this.rdbKRV_Pflicht.Name = "rdbKRV_Pflicht";
			this.rdbKRV_Pflicht.Size = new System.Drawing.Size(72, 17);
			this.rdbKRV_Pflicht.TabIndex = 322;
			this.rdbKRV_Pflicht.TabStop = true;
			this.rdbKRV_Pflicht.Text = "gesetzlich";
			this.rdbKRV_Pflicht.CheckedChanged += new System.EventHandler(this.rdbKRV_Pflicht_CheckedChanged);
			// 
			// rdbKRV_Private
			// 
			this.rdbKRV_Private.AutoSize = true;
			this.rdbKRV_Private.Location = new System.Drawing.Point(336, 123);
			this.rdbKRV_Private.Name = "rdbKRV_Private";
			this.rdbKRV_Private.Size = new System.Drawing.Size(51, 17);
			this.rdbKRV_Private.TabIndex = 323;
			this.rdbKRV_Private.TabStop = true;
			this.rdbKRV_Private.Text = "privat";
			// 
			// lblKrankenversicherung
			// 
			this.lblKrankenversicherung.BackColorInternal = System.Drawing.Color.Transparent;
			this.lblKrankenversicherung.Location = new System.Drawing.Point(12, 123);
			this.lblKrankenversicherung.Name = "lblKrankenversicherung";
			this.lblKrankenversicherung.Size = new System.Drawing.Size(194, 22);
			this.lblKrankenversicherung.TabIndex = 327;
			this.lblKrankenversicherung.Text = "Kranken-/Pflegeversicherung";
			// 
			// neLZZHINZU
			// 
			appearance128.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neLZZHINZU.Appearance = appearance128;
			this.neLZZHINZU.AutoSize = false;
			this.neLZZHINZU.Location = new System.Drawing.Point(264, 97);
			this.neLZZHINZU.Name = "neLZZHINZU";
			this.neLZZHINZU.PromptChar = ' ';
			this.neLZZHINZU.Size = new System.Drawing.Size(117, 22);
			this.neLZZHINZU.TabIndex = 321;
			this.neLZZHINZU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neLZZHINZU.Validated += new System.EventHandler(this.neLZZHINZU_Validated);
			// 
			// neLZZFREIB
			// 
			appearance129.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neLZZFREIB.Appearance = appearance129;
			this.neLZZFREIB.AutoSize = false;
			this.neLZZFREIB.Location = new System.Drawing.Point(264, 71);
			this.neLZZFREIB.Name = "neLZZFREIB";
			this.neLZZFREIB.PromptChar = ' ';
			this.neLZZFREIB.Size = new System.Drawing.Size(117, 22);
			this.neLZZFREIB.TabIndex = 320;
			this.neLZZFREIB.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neLZZFREIB.Validated += new System.EventHandler(this.neLZZFREIB_Validated);
			// 
			// neLohnSteuerFaktor
			// 
			appearance130.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neLohnSteuerFaktor.Appearance = appearance130;
			this.neLohnSteuerFaktor.AutoSize = false;
			this.neLohnSteuerFaktor.Location = new System.Drawing.Point(319, 45);
			this.neLohnSteuerFaktor.MaskInput = "n.nnn";
			this.neLohnSteuerFaktor.MaxValue = new decimal(new int[] {
			-2147483648,
			0,
			0,
			0});
			this.neLohnSteuerFaktor.Name = "neLohnSteuerFaktor";
			this.neLohnSteuerFaktor.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neLohnSteuerFaktor.PromptChar = ' ';
			this.neLohnSteuerFaktor.Size = new System.Drawing.Size(62, 22);
			this.neLohnSteuerFaktor.TabIndex = 319;
			this.neLohnSteuerFaktor.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).Condition = new Infragistics.Win.RangeCondition("0", "1", typeof(decimal));
			this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).DataType = typeof(decimal);
			this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).NotificationSettings.Action = Infragistics.Win.Misc.NotificationAction.MessageBox;
			this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).NotificationSettings.Caption = "Hinweis";
			this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).NotificationSettings.Text = resources.GetString("resource.Text");
			this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).RetainFocusOnError = true;
			this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).ValidationTrigger = Infragistics.Win.Misc.ValidationTrigger.OnValidating;
			this.neLohnSteuerFaktor.Validated += new System.EventHandler(this.neLohnSteuerFaktor_Validated);
			// 
			// label7
			// 
			this.label7.Location = new System.Drawing.Point(12, 97);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(216, 22);
			this.label7.TabIndex = 326;
			this.label7.Text = "Hinzurechnungsbetrag p.M. ";
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(12, 71);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(216, 22);
			this.label6.TabIndex = 325;
			this.label6.Text = "Freibetrag p.M. ";
			// 
			// cbLohnsteuerklasse
			// 
			this.cbLohnsteuerklasse.DataSource = this.bindingLohnsteuerklasse;
			this.cbLohnsteuerklasse.DisplayMember = "Value";
			this.cbLohnsteuerklasse.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
			this.cbLohnsteuerklasse.Location = new System.Drawing.Point(264, 45);
			this.cbLohnsteuerklasse.Name = "cbLohnsteuerklasse";
			this.cbLohnsteuerklasse.Size = new System.Drawing.Size(43, 21);
			this.cbLohnsteuerklasse.TabIndex = 318;
			this.cbLohnsteuerklasse.ValueMember = "Key";
			this.cbLohnsteuerklasse.ValueChanged += new System.EventHandler(this.cbLohnsteuerklasse_SelectedIndexChanged);
			// 
			// bindingLohnsteuerklasse
			// 
			this.bindingLohnsteuerklasse.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<Enum, string>);
			// 
			// lblLohnsteuer
			// 
			this.lblLohnsteuer.Location = new System.Drawing.Point(12, 45);
			this.lblLohnsteuer.Name = "lblLohnsteuer";
			this.lblLohnsteuer.Size = new System.Drawing.Size(216, 23);
			this.lblLohnsteuer.TabIndex = 324;
			this.lblLohnsteuer.Text = "Lohnsteuerklasse/-faktor";
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flPnlEinkommenVI.ClientArea;
			this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Far;
			this.ultraFlowLayoutManager1.HorizontalGap = 0;
			this.ultraFlowLayoutManager1.VerticalGap = 0;
			// 
			// ErfassungLohnsteuerdaten
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(403, 230);
			this.Controls.Add(this.pnlCenter);
			this.Name = "ErfassungLohnsteuerdaten";
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Text = "Lohnsteuerdaten";
			this.Titel = "Lohnsteuerdaten";
			this.Controls.SetChildIndex(this.pnlCenter, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.pnlHeader.ClientArea.ResumeLayout(false);
			this.pnlHeader.ClientArea.PerformLayout();
			this.pnlHeader.ResumeLayout(false);
			this.pnlCenter.ClientArea.ResumeLayout(false);
			this.pnlCenter.ClientArea.PerformLayout();
			this.pnlCenter.ResumeLayout(false);
			this.pnlPKV.ClientArea.ResumeLayout(false);
			this.pnlPKV.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neBeitragKrankenversicherung)).EndInit();
			this.flPnlEinkommenVI.ClientArea.ResumeLayout(false);
			this.flPnlEinkommenVI.ResumeLayout(false);
			this.pnlGKV.ClientArea.ResumeLayout(false);
			this.pnlGKV.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neZusatzBeitragGKV)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neLZZHINZU)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neLZZFREIB)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neLohnSteuerFaktor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbLohnsteuerklasse)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingLohnsteuerklasse)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.uVLohnsteuerfaktor)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion
	}
}
