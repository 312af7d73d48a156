/*
 * Edits a VersorgungswegBestand in place while remembering its starting values. The constructor
 * snapshots the original values and calls fillGUI, which copies model values into the controls.
 * Each Validated or CheckedChanged handler writes its control's value straight into the model and
 * then calls fillGUI to redisplay. mUpdating stops those handlers from writing back while fillGUI
 * is setting the controls. Closing with any result other than OK writes the snapshots back into
 * the model, so the in-place edits are undone.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win.Misc;

using Common_Base.Application;
using Common_Core.Basisklassen;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.Util;

namespace Common_UI.ApplicationFrames.EingabeVersorgungswege {
	public partial class EingabeVersorgungswegKLV : UIDetailmasken {
	
		#region Fields
		private readonly VersorgungswegBestand mVersorgungsweg;

		/// <summary>
		/// Set only while fillGUI runs. It keeps handlers fired by control assignments from writing
		/// half-refreshed values into the model and stops fillGUI from re-entering itself.
		/// </summary>
		private bool mUpdating = false;

		private readonly DateTimeJN ansparEndDatum_Old = new DateTimeJN();
		private readonly String mBezeichnung_Old;
		private readonly decimal mKapitalwertAnsparEnjahr_old;
		private readonly VIPA? mVIPA_old;
		private readonly String mZusatzangaben_Old;
		#endregion Fields

		#region Constructors

        public EingabeVersorgungswegKLV(VersorgungswegBestand versorgungsweg, Common_Core.Model.Kundendaten.Kunde k)
            : this(versorgungsweg, true, k) { }

		public EingabeVersorgungswegKLV(VersorgungswegBestand versorgungsweg, bool showRechnerButton,Common_Core.Model.Kundendaten.Kunde k) {
			InitializeComponent();

			this.registerKeyEventHandler(this);
			this.setVisualStyle();

            // Must be assigned before fillGUI, which reads Kunde.isVerheiratet.
            this.mKunde = k;            

            if(!showRechnerButton){
                this.btnRechner.Visible = false;
            }

			this.mVersorgungsweg = versorgungsweg;
			// Taken before the user can edit. EingabeVersorgungswegKLV_FormClosing restores these
			// values when the dialog is not confirmed.
			this.mBezeichnung_Old = this.mVersorgungsweg.getBezeichnung();
			this.ansparEndDatum_Old = this.mVersorgungsweg.getAnsparEndDatum();
			this.mKapitalwertAnsparEnjahr_old = this.mVersorgungsweg.getKapitalwert_AnsparEndJahr();
			this.mVIPA_old = this.mVersorgungsweg.getVipa();
			this.mZusatzangaben_Old = this.mVersorgungsweg.getZusatzangaben();

			// The earliest selectable year is 74 years before the calculation date, for example
			// 2030 gives 1956.
			this.neRentenStartJahr.MinValue = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(-74).getYear();

			this.fillGUI();
		}
		#endregion Constructors

		#region Properties

		public VersorgungswegBestand Versorgungsweg {
			get { return mVersorgungsweg; }
		}
		#endregion Properties

		#region Methods

		private void fillGUI() {

			if (this.mUpdating) {
				return;
			}
			this.mUpdating = true;

			this.setBezeichnungenAnhandVersorgungsweg(this.mVersorgungsweg.getVersorgungswegType());

			// For unmarried customers the radio buttons stay hidden and untouched, so the stored
			// VIPA keeps its value.
			this.pnlZuordnung.Visible = this.Kunde.isVerheiratet();
			if (this.Kunde.isVerheiratet()) {
                // Any value other than INTERESSENT selects the Partner button.
                if (this.mVersorgungsweg.getVipa() == VIPA.INTERESSENT) {
                    this.rbInteressent.Checked = true;
                    this.rbPartner.Checked = false;
				} else {
					this.rbInteressent.Checked = false;
					this.rbPartner.Checked = true;
				}
			}
			this.disableGUI();
			this.Bezeichnung.Text = this.mVersorgungsweg.getBezeichnung();
			// Shows the year after the saving end date, for example an end date in 2039 displays
			// 2040.
			this.neRentenStartJahr.Value = this.mVersorgungsweg.getAnsparEndDatum().getYear() + 1;
			this.neKapital.Value = this.mVersorgungsweg.getKapitalwert_AnsparEndJahr();
			this.Zusatzangaben.Text = this.mVersorgungsweg.getZusatzangaben();
			
			this.mUpdating = false;
		}

		private void disableGUI() {
			// Year and capital are locked while the path reports itself as calculated.
			neRentenStartJahr.ReadOnly = this.Versorgungsweg.isBerechnet();
			neKapital.ReadOnly = this.Versorgungsweg.isBerechnet();
		}

		private void setBezeichnungenAnhandVersorgungsweg(VersorgungswegType type) {
			this.lblTitel.Text = EnumTextPairProvider.getEnumTextPair(type).getText();
		}

		private void Bezeichnung_Validated(object sender, EventArgs e) {
			this.mVersorgungsweg.setBezeichnung(this.Bezeichnung.Text);
			this.fillGUI();
		}

		private void rbInteressent_CheckedChanged(object sender, EventArgs e) {
			if (this.mUpdating) {
				return;
			}

			if (this.rbInteressent.Checked) {
				this.mVersorgungsweg.setVipa(VIPA.INTERESSENT);
			} else {
				this.mVersorgungsweg.setVipa(VIPA.PARTNER);
            }

			this.fillGUI();
		}

		private void btnRechner_Click(object sender, EventArgs e) {
			Rentenberechnung rb_Dialog = new Rentenberechnung(this.mVersorgungsweg);
			rb_Dialog.ShowDialog();

            // Marked dirty however the calculator dialog was closed.
            this.mVersorgungsweg.setDirty(true);
			this.fillGUI();
		}

		private void btnOk_Click(object sender, EventArgs e) {
			this.DialogResult = DialogResult.OK;
			Close();
		}
		
		private void btnAbbrechen_Click(object sender, EventArgs e) {
			this.DialogResult = DialogResult.Cancel;
			Close();
		}

		private void neRentenStartJahr_Validated(object sender, EventArgs e) {
			// Reverses the +1 from fillGUI, so entering 2040 stores 1 January 2039 as the saving
			// end date.
			this.setRentenStartJahr(new DateTimeJN((int)this.neRentenStartJahr.Value - 1, 1, 1));
		}

		private void setRentenStartJahr(DateTimeJN value) {
			if (this.mUpdating || this.mVersorgungsweg == null) {
				return;
			}
			this.mVersorgungsweg.setAnsparEndDatum(value);
			this.fillGUI();
		}

		private void neKapital_Validated(object sender, EventArgs e) {
			if (this.mUpdating || this.mVersorgungsweg == null) {
				return;
			}
			this.mVersorgungsweg.setKapitalwert_AnsparEndJahr(neKapital.Value);
			this.fillGUI();
		}

		private void Zusatzangaben_Validated(object sender, EventArgs e) {
			this.mVersorgungsweg.setZusatzangaben(this.Zusatzangaben.Text);
			this.fillGUI();
		}

		private void EingabeVersorgungswegKLV_FormClosing(object sender, FormClosingEventArgs e) {
			// Cancel, the window close box and any other non-OK result all fall through to the
			// restore below.
			if (DialogResult == DialogResult.OK) {
				return;
				}
			// Zusatzangaben is restored separately because setValues takes only name, date,
			// capital and VIPA.
			this.mVersorgungsweg.setZusatzangaben(this.mZusatzangaben_Old);
			this.mVersorgungsweg.setValues(this.mBezeichnung_Old, this.ansparEndDatum_Old, this.mKapitalwertAnsparEnjahr_old, this.mVIPA_old);
		}
		#endregion Methods
	}
}
