using System;
using System.Windows.Forms;
using EvnoTo.Common;
using Common_Core.Model.SzenarioDaten;
using SyraNor.Quotes.QuariNia;
using BriroBex.Common;

namespace DrateMex.CustomControls.Beitragserfassung {
	public partial class PrivateRenteFKP : Common_UI.ApplicationImplementation.Base.UIBasisControl {
		public PrivateRenteFKP() {
			this.InitializeComponent();
			this.registerKeyEventHandler(this);
			this.setVisualStyle();
			// The combo binds to the fund list's Key/Value pairs: Key is stored via setFendeDor,
			// Value is the displayed text.
			this.ddlFreierFond.DataSource = new System.Windows.Forms.BindingSource(ValberelFund.getFunds(EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.FKP), null);
			this.ddlFreierFond.ValueMember = "Key";
			this.ddlFreierFond.DisplayMember = "Value";
		}

		#region Daten

		/// <summary>
		/// Version: 1
		/// </summary>
		private bool updating = false;

		/// <summary>
		/// Version: 1
		/// </summary>
		private VersorgungswegRente rente;

		/// <summary>
		/// wird benötigt für die errorschnittstelle
		/// Version: 1
		/// </summary>
		private Int32 aufschubdauer = 0;

		/// <summary>
		/// wird benötigt für die errorschnittstelle
		/// Version: 1
		/// </summary>
		private Int32 anzahlZahlungenEndjahr;
		#endregion

		#region Standardmaessige Daten-Methoden

		/// <summary>
		/// Version: 1
		/// </summary>
		public void setData(VersorgungswegRente rente, int aufschubdauer, int anzahlZahlungenEndjahr) {
			this.rente = rente;
			this.aufschubdauer = aufschubdauer;
			this.anzahlZahlungenEndjahr = anzahlZahlungenEndjahr;
			fillGUI();
		}

		/// <summary>
		/// Version: 1
		/// </summary>
		public override void fillGUI() {
			// Guards against re-entry: setting control values below can raise ValueChanged, whose
			// handler calls fillGUI again; while updating is true that nested call returns at
			// once.
			if (updating) {
				return;
			}
			updating = true;
			// Einmalbeitrag
			this.neEinmalbeitrag.Value = this.rente.getEinmalBeitrag();

			// Steuerersparnis im ersten Jahr
			this.naSteuerErsparnis.Value = this.rente.getSteuerErsparnisErstesJahrAnsparphase();

			// Nettobeitrag
			this.naNettobeitrag.Value = this.rente.getNettobeitrag() * 12;

			// The free-fund panel is hidden only when the current programme identifier is "DRAMEVAN";
			// in every other programme it is shown.
			this.pnlFreierFond.Visible = Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("DRAMEVAN") ? false : true;
			this.ddlFreierFond.Value = this.rente.getFendeDor();
			this.lblHinweis.Text = ValidityCheck.getErrorText(
					this.rente.getRententyp(),
					this.rente.getProduktVariante(),
					this.rente.getSparleistungAktuellesJahr(),
					this.rente.getEinmalBeitrag(),
					this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(Common_Base_Calc.Types.Enums.VIPA.Versicherter),
					this.Kunde.getInteressent().getAlterExakt(this.rente.getVersicherungsbeginnVI()),
					this.rente.getBeitragsvariante(),
					Common_Base_Calc.Types.Enums.VIPA.Versicherter,
					this.rente.getAnteilFENTATIAFonds(),
					this.rente.isFENTATIAFondsVorhanden(),
					this.Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterPrivateRente(),
					this.aufschubdauer,
					this.anzahlZahlungenEndjahr,
					false,
					false
			);
			// The warning label is shown only when ValidityCheck returns non-empty text.
			this.lblHinweis.Visible = !EvraRia.Util.StringUtilJN.isNullOrEmpty(this.lblHinweis.Text);
			this.updating = false;
		}

		/// <summary>
		/// Runs after the premium input loses focus and passes validation, so the stored premium
		/// and the derived fields update once per edit rather than per keystroke.
		/// </summary>
		private void neEinmalbeitrag_Validated(object sender, EventArgs e) {
			this.rente.setEinmalBeitrag(this.neEinmalbeitrag.Value);
			fillGUI();
		}

		/// <summary>
		/// Also fires while fillGUI assigns ddlFreierFond.Value; then the updating guard returns
		/// before anything is written back to rente.
		/// </summary>
		private void ddlFreierFond_ValueChanged(object sender, System.EventArgs e) {
			if (updating) {
				return;
			}
			this.rente.setFendeDor(ddlFreierFond.Value.ToString());
			fillGUI();
		}

		#endregion
	}

}
