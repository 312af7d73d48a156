/*
 * A user control that shows six yearly income amounts of an IEinnahmen model in currency inputs
 * and writes edits back to it. Assigning Einnahmen copies the model into the inputs through
 * DataUpdated, and each input's Validated handler stores its value in the matching model entry.
 * The three calculator buttons open dialogs filled from the model, copy results back only on OK,
 * and then refresh the inputs. The minijob amount is capped on entry by a yearly limit taken from
 * the calculation year's parameters.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Application;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Common_UI.CustomControls
{
	public partial class DetailMaskeEinkuenfte : UIBasisControl
    {
        /// <summary>
        /// Re-entry guard for DataUpdated: while a refresh is copying values into the inputs, any
        /// nested call returns at once.
        /// </summary>
        private bool updating;
		/// <summary>
		/// The model being edited, null until Einnahmen is set; every handler below dereferences
		/// it, so a model must be assigned before the user can edit or click.
		/// </summary>
		private IEinnahmen mEinnahmen;       

		public DetailMaskeEinkuenfte()
		{
			// Dieser Aufruf ist für den Designer erforderlich.
			InitializeComponent();
            this.registerKeyEventHandler(this);
		}

		/// <summary>
		/// A null assignment is ignored and keeps the previous model; a non-null one replaces it
		/// and refreshes all six inputs.
		/// </summary>
		public IEinnahmen Einnahmen
		{
			get { return mEinnahmen; }
			set
			{
				if (value == null) return;
				mEinnahmen = value;
				DataUpdated();
			}
		}

		/// <summary>
		/// Copies in one direction only, from the model into the inputs, and never writes the
		/// model.
		/// </summary>
		protected void DataUpdated()
		{
			if (updating) return;
			updating = true;

			neJahresBruttolohn.Value = mEinnahmen.getBruttogehalt().getBetragswert();
			neMiniJobGehalt.Value = mEinnahmen.getMiniJobGehalt().getBetragswert();
			neEinkuenfteSelbstaendig.Value = mEinnahmen.getEinnahmenSelbstaendigeTaetigkeit().getBetragswert();
			neZinsEinnahmen.Value = mEinnahmen.getZinseinnahmen().getBetragswert();
			neHeutigeMieteinnahmen.Value = mEinnahmen.getHeutigeMieteinnahmen().getBetragswert();
			neWeitereEinkuenfte.Value = mEinnahmen.getWeitereEinnahmen().getBetragswert();

			updating = false;
		}

		/// <summary>
		/// Like the other Validated handlers apart from the minijob one, this stores the typed
		/// value as it is and does not refresh the inputs.
		/// </summary>
		private void neJahresBruttolohn_Validated(object sender, EventArgs e)
		{
			mEinnahmen.getBruttogehalt().setBetragswert(neJahresBruttolohn.Value);
		}

		private void neMiniJobGehalt_Validated(object sender, EventArgs e)
		{
			decimal value = neMiniJobGehalt.Value;
			// The yearly cap is the monthly minijob limit for the calculation year times 12; with
			// a limit of 100 the cap is 1200, so an entry of 1500 is stored as 1200.
			decimal max = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getMinijobgrenze() * 12;
			if (value > max)
				value = max;
			mEinnahmen.getMiniJobGehalt().setBetragswert(value);
			// Refreshes so the input shows the capped model value rather than the amount that was
			// typed.
			DataUpdated();
		}

		private void neEinkuenfteSelbstaendig_Validated(object sender, EventArgs e)
		{
			mEinnahmen.getEinnahmenSelbstaendigeTaetigkeit().setBetragswert(neEinkuenfteSelbstaendig.Value);
		}

		private void neZinsEinnahmen_Validated(object sender, EventArgs e)
		{
			mEinnahmen.getZinseinnahmen().setBetragswert(neZinsEinnahmen.Value);
		}

		private void neHeutigeMieteinnahmen_Validated(object sender, EventArgs e)
		{
			mEinnahmen.getHeutigeMieteinnahmen().setBetragswert(neHeutigeMieteinnahmen.Value);
		}

		private void neWeitereEinkuenfte_Validated(object sender, EventArgs e)
		{
			mEinnahmen.getWeitereEinnahmen().setBetragswert(neWeitereEinkuenfte.Value);
		}

		private void btnInfoBruttoAktuell_Click(object sender, EventArgs e)
		{
            openInfoBox("InfoEinkommenBruttogehalt", "Bruttogehalt", "Info Einkommen");
        }

		private void btnMiniJobInfo_Click(object sender, EventArgs e)
		{
            openInfoBox("InfoEinkommenMinijobgehalt", "Minijob", "Info Einkommen");
        }

		private void btnInfoEinkuenfteSelbstaendig_Click(object sender, EventArgs e)
		{
            openInfoBox("InfoEinkommenSelbstaendigeEinkuenfte", "Einkünfte selbständige Tätigkeit", "Info Einkommen");
        }

		private void btnInfoZinseinnahmen_Click(object sender, EventArgs e)
		{
            openInfoBox("InfoEinkommenZinseinnahmen", "Zinseinnahmen/Dividenden", "Info Einkommen");
        }

		private void btnInfoHeutigeMieteinnahmen_Click(object sender, EventArgs e)
		{
            openInfoBox("InfoEinkommenMieteinkuenfte", "Mieteinkünfte", "Info Einkommen");
        }

		private void btnInfoWeitereEinkuenfte_Click(object sender, EventArgs e)
		{
            openInfoBox("InfoEinkommenEinnahmenProJahr", "Weitere Einkünfte", "Info Einkommen");
        }

		private void btnBruttoAktJahr_Click(object sender, EventArgs e)
		{
			// The dialog is filled with all four parts of the gross salary entry, so it can show
			// and change them together.
			BruttogehaltRechner rechner = new BruttogehaltRechner();
			rechner.AnzahlMonatsGehaelter = mEinnahmen.getBruttogehalt().getAnzahlMonatsGehaelter();
			rechner.BruttoGehaltProJahr = mEinnahmen.getBruttogehalt().getBetragswert();
			rechner.Gehaltssteigerung = mEinnahmen.getBruttogehalt().getGehaltssteigerung();
			rechner.BeruflicheWerbungskosten = mEinnahmen.getBruttogehalt().getWerbungskosten();

			DialogResult result = rechner.ShowDialog(this);
			// Only OK copies the dialog's values back; any other result leaves the model
			// unchanged.
			if (result == DialogResult.OK)
			{
				mEinnahmen.getBruttogehalt().setWerbungskosten(rechner.BeruflicheWerbungskosten);
				mEinnahmen.getBruttogehalt().setGehaltssteigerung(rechner.Gehaltssteigerung);
				mEinnahmen.getBruttogehalt().setBetragswert(rechner.BruttoGehaltProJahr);
				mEinnahmen.getBruttogehalt().setAnzahlMonatsGehaelter(rechner.AnzahlMonatsGehaelter);
			}

			// Runs on both branches, so after the dialog closes the inputs always match the model.
			DataUpdated();
		}

		private void btnMinijobRechner_Click(object sender, EventArgs e)
		{
			// Same pattern as the gross salary calculator, but only the number of monthly payments
			// and the yearly amount are exchanged.
			MinijobGehaltRechner rechner = new MinijobGehaltRechner();
			rechner.AnzahlMonatsGehaelter = mEinnahmen.getMiniJobGehalt().getAnzahlMonatsGehaelter();
			rechner.MinijobGehaltProJahr = mEinnahmen.getMiniJobGehalt().getBetragswert();

			DialogResult result = rechner.ShowDialog(this);
			if (result == DialogResult.OK)
			{
				mEinnahmen.getMiniJobGehalt().setAnzahlMonatsGehaelter(rechner.AnzahlMonatsGehaelter);
				mEinnahmen.getMiniJobGehalt().setBetragswert(rechner.MinijobGehaltProJahr);
			}

			DataUpdated();
		}

		private void btnWeiterEinkuenfteRechner_Click(object sender, EventArgs e)
		{
			// Also exchanges the taxable share, which has no input of its own on this control.
			WeitereEinnahmenRechner rechner = new WeitereEinnahmenRechner();
			rechner.AnzahlMonatsGehaelter = mEinnahmen.getWeitereEinnahmen().getAnzahlMonatsGehaelter();
			rechner.SteuerpflichtigerAnteil = mEinnahmen.getWeitereEinnahmen().getSteuerpflichtigerAnteil();
			rechner.WeitereEinnahmenProJahr = mEinnahmen.getWeitereEinnahmen().getBetragswert();

			DialogResult result = rechner.ShowDialog(this);
			if (result == DialogResult.OK)
			{
				mEinnahmen.getWeitereEinnahmen().setAnzahlMonatsGehaelter(rechner.AnzahlMonatsGehaelter);
				mEinnahmen.getWeitereEinnahmen().setSteuerpflichtigerAnteil(rechner.SteuerpflichtigerAnteil);
				mEinnahmen.getWeitereEinnahmen().setBetragswert(rechner.WeitereEinnahmenProJahr);
			}

			DataUpdated();
		}

		/// <summary>
		/// Disposes the designer's component container on explicit disposal and then lets the base
		/// class release the rest.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
	}
}
