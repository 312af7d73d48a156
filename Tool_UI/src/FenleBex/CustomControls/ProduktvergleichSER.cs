/*
 * Shows one read-only row per retirement product way (Basisrente, two bAV groups, Riester-Rente
 * and private Rente), each with a yield figure, gross and net contribution, and gross and net
 * pension, and wires each row's buttons to dialogs. setData must be called first. It caches the
 * scenario from Kunde and the tax-savings output, titles the header columns and calls DataUpdated.
 * DataUpdated guards against re-entry and runs fillGUI, which hands each row's way object to a
 * fill method. Every way is fetched from the scenario with the same four output-derived arguments,
 * so the button handlers also need the output to be set. Handlers that edit preset values call
 * DataUpdated afterwards to redraw the rows.
 */
using Common_Base_Calc.Util;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_Core.UserConfig;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.Application.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;
using Infragistics.Win.Misc;
using System;
using System.Windows.Forms;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using ZaldeNor.Steuerersparnis.Output;
using ZaldeNor.Tariffinder.Input;
using Common_Base_Calc.Types.Enums;



namespace Tool_UI.FenleBex.CustomControls
{
    public partial class ProduktvergleichSER : UIBasisControl
    {
        /// <summary>
        /// Tax-savings result handed in by setData. Every way lookup in this class reads four
        /// series from it, so it must be set before fillGUI or any button handler runs; while it is
        /// still null, the first call on it throws a NullReferenceException.
        /// </summary>
        protected ZaldeNor.Steuerersparnis.Output.IOutputSteuerersparnis outputSteuerersparnis;
        /// <summary>
        /// Scenario cached by setData from Kunde. Most lookups read it through getSzenario, while
        /// several handlers cast Kunde's scenario again directly instead of using this field.
        /// </summary>
        private FenleBexSzenario szenario;
        /// <summary>
        /// Re-entry flag for DataUpdated. While it is true, DataUpdated returns at once without
        /// touching any row.
        /// </summary>
        private bool updating;

        /// <summary>
        /// Only builds the designer controls. Values, labels and row visibility stay at their
        /// designer defaults until setData supplies a scenario and an output.
        /// </summary>
        public ProduktvergleichSER()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Setter des Controllers.
        /// </summary>
        public IController Controller { get; set; }
        /// <summary>
        /// Setter für das Updating.
        /// </summary>
        /// <param name="value">Der gesetzte Wert.</param>
        public void setUpdating(bool value)
        {
            // Being public, this also lets outside code hold off DataUpdated. As long as the flag
            // stays true, every DataUpdated call, including those after the preset dialogs,
            // returns without redrawing.
            updating = value;
        }
        /// <summary>
        /// Getter für das Updating.
        /// </summary>
        /// <returns>Der Wert.</returns>
        public bool isUpdating()
        {
            return updating;
        }
        /// <summary>
        /// Setter für das Szenario.
        /// </summary>
        /// <param name="value">Das Szenario.</param>
        public void setSzenario(FenleBexSzenario value)
        {
            // Only stores the reference; nothing is redrawn until DataUpdated or fillGUI runs.
            this.szenario = value;
        }
        /// <summary>
        /// Getter für das Szenario.
        /// </summary>
        public FenleBexSzenario getSzenario()
        {
            return szenario;
        }

        /// <summary>
        /// Setzt die Daten der Outputs für die weitere Verarbeitung.
        /// </summary>
        /// <param name="outputSteuerersparnis1">Die Outputs für die Steuerersparnis.</param>
        public void setData(IOutputSteuerersparnis outputSteuerersparnis1)
        {
            // Casts Kunde's scenario to FenleBexSzenario. A scenario of another type makes the
            // cast throw an InvalidCastException before any field or label changes.
            setSzenario((FenleBexSzenario)this.Kunde.getSzenario());

            // Stored before the headers are built, because the header expressions below already
            // read series from it.
            outputSteuerersparnis = outputSteuerersparnis1;

            // This is the lookup pattern used throughout the class. The parameterless getter
            // supplies the way's insurance start date, and ListHelper picks the year value of the
            // total savings for that date. That value, together with the three other savings
            // series, goes into the overload that returns the way. Here only the start year of the
            // Basisrente way is kept, as the header of the gross contribution column.
            lblBruttoBeitragJetzt.Text = "Bruttobeitrag p.M. " + getSzenario().getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear();
            // Pension columns are titled with the year of the retirement start date from the
            // base-data outputs for VIPA.VI. Both contribution headers follow the Basisrente start
            // year, while both pension headers follow this retirement year.
            lblBruttoRente.Text = "Bruttorente p.M. " + this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();
            // Same expression as the gross contribution header, so both contribution columns
            // always show the same year.
            lblNettobeitragJetzt.Text = "Nettobeitrag p.M. " + getSzenario().getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear();
            lblNettorente.Text = "Nettorente p.M. " + this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();
            // The yield column header shows the text paired with the product selection. The fill
            // methods test the same selection to choose between net yield and Wirkungsgrad, so
            // header and values stay consistent.
            lblProduktvergleich.Text = EnumTextPairProvider.getEnumTextPair(getSzenario().getProduktauswahl()).getText();

            // Runs last so the rows are drawn with the new scenario, output and headers. If the
            // updating flag is already set, this call does nothing and the rows keep their old
            // values.
            DataUpdated();
        }

		/// <summary>
        /// Ist aufzurufen, wenn sich Daten geändert haben, um die Selektion neu zu berechnen.
        /// </summary>
        protected virtual void DataUpdated()
        {
            // Returns early while a refresh is already in progress or while outside code has set
            // the flag through setUpdating.
            if (isUpdating())
            {
                return;
            }
            setUpdating(true);

            // Row visibility for Basisrente and Riester is set here from isIgnore. fillGUI sets
            // the same two rows again through the fill methods, so calling fillGUI on its own also
            // keeps them right.
            pnlBasisrente.Visible = !getSzenario().getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore();
            // The Riester lookup takes its savings value from the Riester way's own start date,
            // not from the Basisrente date.
            pnlRiesterRente.Visible = !getSzenario().getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegRiester().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore();

            fillGUI();

            // Cleared after drawing so that the next DataUpdated, for example the one after a
            // preset dialog, can redraw.
            setUpdating(false);
        }

        /// <summary>
        /// Befüllt jede Rentezeit mit der
        /// richtigen Rente in der GUI.
        /// </summary>
        public override void fillGUI()
		{
			// The way for the currently selected DVPKPF option. For every bAV lookup, the start
			// date comes from the generic getVersorgungsWegBetrieblicheAltersVorsorge way,
			// whichever option is selected.
			VersorgungswegRente bav = getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
			// The DVPKPF row's label and tooltip are set here, not inside
			// fillVersorgungswegBAV_DVPKPF, which sets no tooltip. The label then shows the
			// selected way's product name, even when the row ends up hidden.
			SetToolTip(toolTipbAV_DVPKPF, bav.getProdukt(), lblBAVVersorgungsweg_DVPKPF, bav.getRententyp(), bav.getProduktVariante(), bav.getAnteilFENTATIAFonds());

			// Basisrente row; the fill method also sets its visibility.
			fillVersorgungswegBasisrente(getSzenario().getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));

			// Each of the three DVPKPF options fills the row from its own way object, so the row
			// follows whichever option the scenario reports as selected.
			switch (getSzenario().getAusgewaehltenBAVWeg_DVPKPF())
			{
				case Rententyp.bAV_Direktversicherung:
					fillVersorgungswegBAV_DVPKPF(getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
					break;
				case Rententyp.bAV_Pensionskasse:
					fillVersorgungswegBAV_DVPKPF(getSzenario().getVersorgungsWegBAVPensionskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
					break;
				case Rententyp.bAV_Pensionsfonds:
					fillVersorgungswegBAV_DVPKPF(getSzenario().getVersorgungsWegBAVPensionsfonds(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
					break;
				default:
					// With no recognised selection the row is not filled. It is shown only if none
					// of the Direktversicherung, Pensionsfonds and Pensionskasse ways is ignored,
					// and its fields keep whatever values they last held.
					pnlBAV_DVPKPF.Visible = !getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
						&& !getSzenario().getVersorgungsWegBAVPensionsfonds(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
						&& !getSzenario().getVersorgungsWegBAVPensionskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore();
					break;
			}

			// The UKDZ group has two options and no default branch. For any other selection the
			// UKDZ row is neither filled nor changed in visibility, so it keeps its previous
			// state.
			switch (getSzenario().getAusgewaehltenBAVWeg_UKDZ())
			{
				case Rententyp.bAV_Unterstuetzungskasse:
					fillVersorgungswegBAV_UKDZ(getSzenario().getVersorgungsWegBAVUnterstuetzungskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
					break;
				case Rententyp.bAV_Direktzusage:
					fillVersorgungswegBAV_UKDZ(getSzenario().getVersorgungsWegBAVDirektzusage(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
					break;
			}	


			// The classic annuity way fills the row captioned private Rente.
			fillVersorgungswegKlassischeRente(getSzenario().getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
			fillVersorgungswegRiesterRente(getSzenario().getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegRiester().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
			// Buttons for entering preset values follow the isShowButtonAblaufleistung UI setting.
			// These five lines read the same setting, so all five rows always agree.
			btnRenteErfassenBasisrente.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			btnRenteBAV_DVPKPF.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			btnRenteBAV_UKDZ.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			btnRenteErfassenPrivateRente.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			btnRenteErfassenRiester.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			// Tariff finder column. When the application has a tariff finder, the label is shown
			// and the four buttons are only enabled or disabled by the user setting. Without one,
			// the label and the buttons are hidden. The UKDZ row has no tariff finder button at
			// all.
			if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder() == true)
			{
				lblTariffinder.Visible = true;
				// In this branch only Enabled changes; Visible is not set, so the buttons keep
				// their current visibility.
				if (UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv() == true)
				{
					btnTariffinderBasisrente.Enabled = true;
					btnTariffinderBAV_DVPKPF.Enabled = true;
					btnTariffinderRiester.Enabled = true;
					btnTariffinderPrivateRente.Enabled = true;
				}
				else
				{
					btnTariffinderBasisrente.Enabled = false;
					btnTariffinderBAV_DVPKPF.Enabled = false;
					btnTariffinderRiester.Enabled = false;
					btnTariffinderPrivateRente.Enabled = false;
				}
			}
			else
			{
				lblTariffinder.Visible = false;
				btnTariffinderBasisrente.Visible = false;
				btnTariffinderBAV_DVPKPF.Visible = false;
				btnTariffinderRiester.Visible = false;
				btnTariffinderPrivateRente.Visible = false;
			}
		}

        /// <summary>
        /// Befüllt den Basisrenten-Bereich mit Werten.
        /// </summary>
        /// <param name="weg">Der Weg von dem die Werte abgenommen werden.</param>
        private void fillVersorgungswegBasisrente(IVersorgungswegRente weg)
        {
            // Visibility is set before the early return, so an ignored way hides the row and
            // leaves its fields and label untouched.
            pnlBasisrente.Visible = !weg.isIgnore();
            if (weg.isIgnore())
            {
                return;
            }
            // The label text becomes the product name, replacing the designer caption. It is cut
            // to the label width, with the full name in the tooltip when it does not fit.
            SetToolTip(toolTipBasisrente, weg.getProdukt(), lblBasisrente, weg.getRententyp(), weg.getProduktVariante(), weg.getAnteilFENTATIAFonds());

            // The yield field shows the net yield when the product selection is erzielbare_Rendite
            // and the Wirkungsgrad for every other selection. The same rule holds in all four fill
            // methods.
            if (getSzenario().getProduktauswahl() == Produktvergleichsauswahl.erzielbare_Rendite)
            {
                neRenditeBasisrente.Value = weg.getNettorendite();
            }
            else
            {
                neRenditeBasisrente.Value = weg.getWirkungsgrad();
            }
            // The four currency fields are read-only, use a currency mask with two decimal places,
            // and take their values straight from the way object.
            neBruttoBeitragBasisrente.Value = weg.getBruttobeitrag();
            neBruttoRenteBasisrente.Value = weg.getBruttorente();
            neNettoBeitragBasisrente.Value = weg.getNettobeitrag();
            neNettoRenteBasisrente.Value = weg.getNettorente();
        }

        /// <summary>
        /// Befüllt den aktuellen Versorgungsweg-Bereich mit Werten.
        /// </summary>
        /// <param name="weg">Der Weg von dem die Werte abgenommen werden.</param>
        private void fillVersorgungswegBAV_DVPKPF(IVersorgungswegRente weg)
        {
            // Same visibility and value steps as the Basisrente fill, minus the tooltip, which
            // fillGUI sets beforehand for this row.
            pnlBAV_DVPKPF.Visible = !weg.isIgnore();
            if (weg.isIgnore())
            {
                return;
            }

            if (getSzenario().getProduktauswahl() == Produktvergleichsauswahl.erzielbare_Rendite)
            {
                neRenditeBAV_DVPKPF.Value = weg.getNettorendite();
            }
            else
            {
                neRenditeBAV_DVPKPF.Value = weg.getWirkungsgrad();
            }
            neBruttoBeitragBAV_DVPKPF.Value = weg.getBruttobeitrag();
            neBruttoRenteBAV_DVPKPF.Value = weg.getBruttorente();
            neNettoBeitragBAV_DVPKPF.Value = weg.getNettobeitrag();
            neNettoRenteBAV_DVPKPF.Value = weg.getNettorente();
        }

        /// <summary>
        /// Befüllt den BAV_UKDZ-Bereich mit Werten.
        /// </summary>
        /// <param name="weg">Der Weg von dem die Werte abgenommen werden.</param>
        private void fillVersorgungswegBAV_UKDZ(IVersorgungswegRente weg)
        {
            // Same steps as the other rows; this row uses its own tooltip and label.
            pnlBAV_UKDZ.Visible = !weg.isIgnore();
            if (weg.isIgnore())
            {
                return;
            }
            SetToolTip(toolTipbAV_UKDZ, weg.getProdukt(), lblBAVVersorgungsweg_UKDZ, weg.getRententyp(), weg.getProduktVariante(), weg.getAnteilFENTATIAFonds());

            if (getSzenario().getProduktauswahl() == Produktvergleichsauswahl.erzielbare_Rendite)
            {
                neRenditeBAV_UKDZ.Value = weg.getNettorendite();
            }
            else
            {
                neRenditeBAV_UKDZ.Value = weg.getWirkungsgrad();
            }
            neBruttoBeitragBAV_UKDZ.Value = weg.getBruttobeitrag();
            neBruttoRenteBAV_UKDZ.Value = weg.getBruttorente();
            neNettoBeitragBAV_UKDZ.Value = weg.getNettobeitrag();
            neNettoRenteBAV_UKDZ.Value = weg.getNettorente();
        }

        /// <summary>
        /// Befüllt den KlassischeRente-Bereich mit Werten.
        /// </summary>
        /// <param name="weg">Der Weg von dem die Werte abgenommen werden.</param>
        private void fillVersorgungswegKlassischeRente(IVersorgungswegRente weg)
        {
            // Writes into the controls named PrivateRente, so the classic annuity way and the
            // private Rente row are one and the same.
            pnlPrivateRente.Visible = !weg.isIgnore();
            if (weg.isIgnore())
            {
                return;
            }
            SetToolTip(toolTipPrivateRente, weg.getProdukt(), lblPrivateRente, weg.getRententyp(), weg.getProduktVariante(), weg.getAnteilFENTATIAFonds());

            if (getSzenario().getProduktauswahl() == Produktvergleichsauswahl.erzielbare_Rendite)
			{
                neNettoRenditePrivateRente.Value = weg.getNettorendite();
            }
			else
			{
                neNettoRenditePrivateRente.Value = weg.getWirkungsgrad();
            }
			neBruttoBeitragPrivateRente.Value = weg.getBruttobeitrag();
            neBruttoRentePrivateRente.Value = weg.getBruttorente();
            neNettoBeitragPrivateRente.Value = weg.getNettobeitrag();
            neNettoRentePrivateRente.Value = weg.getNettorente();
        }

        /// <summary>
        /// Befüllt den RiesterRente-Bereich mit Werten.
        /// </summary>
        /// <param name="weg">Der Weg von dem die Werte abgenommen werden.</param>
        private void fillVersorgungswegRiesterRente(IVersorgungswegRente weg)
        {
            // Unlike the other fill methods, this sets the tooltip and label before the ignore
            // check, so the Riester label is updated even when the row is hidden.
            SetToolTip(toolTipRiester, weg.getProdukt(), lblRiester, weg.getRententyp(), weg.getProduktVariante(), weg.getAnteilFENTATIAFonds());

            pnlRiesterRente.Visible = !weg.isIgnore();
            if (weg.isIgnore())
            {
                return;
            }

			bool erzielbareRendite = getSzenario().getProduktauswahl() == Produktvergleichsauswahl.erzielbare_Rendite;
			if (erzielbareRendite == true)
            {
                neNettoRenditeRiester.Value = weg.getNettorendite();
            }
            else
            {
                neNettoRenditeRiester.Value = weg.getWirkungsgrad();
            }
            neBruttoBeitragRiester.Value = weg.getBruttobeitrag();
            neBruttoRenteRiester.Value = weg.getBruttorente();
            neNettoBeitragRiester.Value = weg.getNettobeitrag();
            neNettoRenteRiester.Value = weg.getNettorente();
        }

        /// <summary>
        /// Richtet ggf. einen Tooltip für ein Label ein, falls sein Text gekürzt wird.
        /// </summary>
        /// <param name="toolTip">Der Tooltip.</param>
        /// <param name="text">Der Initialtext.</param>
        /// <param name="label">Das Label auf das der Tooltip angewendet wird.</param>
        protected virtual void SetToolTip(ToolTip toolTip, String text, UltraLabel label, Rententyp rententyp, ProduktVariante? produktVariante, decimal fondsanteil)
        {
            // StringUtil.CutString fits the text to the label's pixel width and font, and the code
            // treats any difference from the input as a cut. Example: a product name wider than
            // the 124-pixel row label comes back different, the full name goes into the tooltip,
            // and the label shows the returned form.
            String temp = StringUtil.CutString(text, label.Width, label.Font);
            if (!temp.Equals(text))
            {
                // The tooltip is set and activated only when the text was cut. When the text fits,
                // any earlier tooltip on the label stays as it was.
                toolTip.SetToolTip(label, text);
                toolTip.Active = true;
            }
            // The label always receives the returned text, cut or not.
            label.Text = temp;
        }

        /// <summary>
        /// Öffnet die Beitragserfassung für die Basisrente.
        /// </summary>
        protected virtual void btnBasisrenteRechner_Click(object sender, EventArgs e)
        {
            // Reads the scenario from Kunde with a cast instead of the cached field, and asks for
            // the way by Rententyp.Basisrente through the generic getVersorgungsweg overload.
            VersorgungswegRente weg = ((FenleBexSzenario)this.Kunde.getSzenario()).getVersorgungsweg(Rententyp.Basisrente, ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());

            // The six true flags and the info key are passed to the entry dialog as they stand.
            // ShowDialog with this control as owner blocks until the dialog closes.
            ErfassungBasisrente dlg = new ErfassungBasisrente(weg, true, true, true, true, true, true, "InfoKuerzungsbetrag");
            dlg.ShowDialog(this);
        }


        /// <summary>
        /// Öffnet die Beitragserfassung für bAV.
        /// </summary>
        protected virtual void btnBAVRechner_DVPKPF_Click(object sender, EventArgs e)
        {
            // Opens the bAV entry dialog for whichever DVPKPF option is selected, so one button
            // serves all three options.
            ErfassungBAV dlgBAV = new ErfassungBAV(((FenleBexSzenario)this.Kunde.getSzenario()).getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
            dlgBAV.ShowDialog(this);
        }

        /// <summary>
        /// Öffnet die Beitragserfassung für die Klassische Rente.
        /// </summary>
        protected virtual void btnPrivateRenteRechner_Click(object sender, EventArgs e)
        {
            // The private Rente row maps to Rententyp.Versicherung, the same type its details and
            // tariff finder buttons use.
            ErfassungPrivateRente dlg = new ErfassungPrivateRente(((FenleBexSzenario)this.Kunde.getSzenario()).getVersorgungsweg(Rententyp.Versicherung, ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true, true);
            dlg.ShowDialog(this);
        }


        /// <summary>
        /// Öffnet die Beitragserfassung für RiesterRente.
        /// </summary>
        private void btnRiesterRechner_Click(object sender, EventArgs e)
        {
            // The Riester way comes from its dedicated getter instead of the generic Rententyp
            // lookup.
            ErfassungRiester dlg = new ErfassungRiester(getSzenario().getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegRiester().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
            dlg.ShowDialog(this);
        }

        /// <summary>
        /// Öffnet die Info-Box für die Basisrente.
        /// </summary>
        private void btnInfoBasisrente_Click(object sender, EventArgs e)
        {
            // Passes an info key, a fixed title and the shared text "Info Renten" to openInfoBox.
            openInfoBox("InfoVersorgungsWegRentenBasisrente", "Basisrente", "Info Renten");
        }

        /// <summary>
        /// Öffnet die Info-Box für den aktuellen Versorgungsweg.
        /// </summary>
        private void btnInfoBAV_DVPKPF_Click(object sender, EventArgs e)
        {
            // The info key depends on the selected DVPKPF option, and the title is that way's
            // product name. For any selection outside the three cases, nothing opens.
            switch (getSzenario().getAusgewaehltenBAVWeg_DVPKPF())
            {
                case Rententyp.bAV_Direktversicherung:
                    // The way is looked up again here only to read its product name for the title.
                    openInfoBox("InfoVersorgungsWegRentenDirektversicherung", getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt(), "Info Renten");
                    break;
                case Rententyp.bAV_Pensionskasse:
                    openInfoBox("InfoVersorgungsWegRentenPensionskasse", getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()),outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt(), "Info Renten");
                    break;
                case Rententyp.bAV_Pensionsfonds:
                    openInfoBox("InfoVersorgungsWegRentenPensionsfonds", getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()),outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt(), "Info Renten");
                    break;
            }
        }

        /// <summary>
        /// Öffnet die Info-Box für die KlassischeRente.
        /// </summary>
        private void btnInfoPrivateRente_Click(object sender, EventArgs e)
        {
            // Fixed title, unlike the bAV info buttons, which use the product name.
            openInfoBox("InfoVersorgungsWegRentenPrivateRente", "Private Rente", "Info Renten");
        }

        /// <summary>
        /// Öffnet die Info-Box für die RiesterRente.
        /// </summary>
        private void btnInfoRiester_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoVersorgungsWegRentenRiester", "Riester-Rente", "Info Renten");
        }

        /// <summary>
        /// Öffnet die Detailansicht für die Versorgungswege.
        /// </summary>
        private void btnDetailsPrivateRente_Click(object sender, EventArgs e)
        {
            // Private Rente details use Rententyp.Versicherung as the key for showDetailAnalyse.
            showDetailAnalyse(Rententyp.Versicherung);
        }

        /// <summary>
        /// Öffnet die Detailansicht für die Versorgungswege.
        /// </summary>
        private void btnDetailsRiester_Click(object sender, EventArgs e)
        {
            showDetailAnalyse(Rententyp.Riester);
        }

        /// <summary>
        /// Öffnet die Detailansicht für die Versorgungswege.
        /// </summary>
        private void btnDetailsBAV_DVPKPF_Click(object sender, EventArgs e)
        {
            // bAV_Direktversicherung acts here as the key for the whole DVPKPF row.
            // showDetailAnalyse then picks the selected option, which may be Pensionskasse or
            // Pensionsfonds.
            showDetailAnalyse(Rententyp.bAV_Direktversicherung);
        }


        /// <summary>
        /// Öffnet die Detailansicht für die Basisrente.
        /// </summary>
        private void btnDetailBasisrente_Click(object sender, EventArgs e)
        {
            showDetailAnalyse(Rententyp.Basisrente);
        }

        /// <summary>
        /// Öffnet die Detailansicht für die jeweiligen Versorgungswege.
        /// </summary>
        /// <param name="rententyp">Der Rententyp des Versorgungswegs.</param>
        private void showDetailAnalyse(Rententyp rententyp)
        {
            // Collects the single way to analyse. The rententyp argument names a row, not always
            // the type of the way that ends up in the list.
            IListJN<VersorgungswegRente> list = new ListJN<VersorgungswegRente>();

            switch (rententyp)
            {
                case Rententyp.Basisrente:
                    list.add(getSzenario().getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                    break;
                case Rententyp.bAV_Direktversicherung:
                    // If the selected DVPKPF option is none of the three, nothing is added and the
                    // dialog opens with an empty list.
                    switch (getSzenario().getAusgewaehltenBAVWeg_DVPKPF())
                    {
                        case Rententyp.bAV_Direktversicherung:
                            list.add(getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                            break;
                        case Rententyp.bAV_Pensionskasse:
                            list.add(getSzenario().getVersorgungsWegBAVPensionskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                            break;
                        case Rententyp.bAV_Pensionsfonds:
                            list.add(getSzenario().getVersorgungsWegBAVPensionsfonds(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                            break;
                    }
                    break;
                case Rententyp.bAV_Unterstuetzungskasse:
                    // Same rule for the UKDZ row: a selection other than Unterstuetzungskasse or
                    // Direktzusage leaves the list empty.
                    switch (getSzenario().getAusgewaehltenBAVWeg_UKDZ())
                    {
                        case Rententyp.bAV_Unterstuetzungskasse:
                            list.add(getSzenario().getVersorgungsWegBAVUnterstuetzungskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                            break;
                        case Rententyp.bAV_Direktzusage:
                            list.add(getSzenario().getVersorgungsWegBAVDirektzusage(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                            break;
                    }
                    break;
                case Rententyp.Versicherung:
                    list.add(getSzenario().getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                    break;
                case Rententyp.Riester:
                    list.add(getSzenario().getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegRiester().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
                    break;
            }

            // Opens the detail analysis with the collected list and a new empty capital-way list.
            // The flags and the two heading strings are passed as they stand.
            DetailAnalyseRentenprodukte dlg = new DetailAnalyseRentenprodukte(list, false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, new ListJN<VersorgungswegKapital>(), false, true, true);
            dlg.ShowDialog(this);
            // Disposed explicitly, because a form shown with ShowDialog is not disposed when it
            // closes.
            dlg.Dispose();
        }

        // Vorgabewerte Eingabe für Basisrente
        private void btnRenteErfassenBasisrente_Click(object sender, EventArgs e)
        {
            ErfassungVorgabewerte erfassungVorgabewerte;

            // Opens the preset-value entry on the Basisrente way object. DataUpdated below redraws
            // the rows from the scenario once the dialog closes.
            erfassungVorgabewerte = new ErfassungVorgabewerte(getSzenario().getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
            erfassungVorgabewerte.ShowDialog(this);
            // Runs after the dialog whatever its result, so the row reflects any edits. It is
            // skipped only while the updating flag is set.
            DataUpdated();
        }

        // Vorgabewerte Eingabe für bAV
        private void btnRenteBAV_DVPKPF_Click(object sender, EventArgs e)
        {
            ErfassungVorgabewerte erfassungVorgabewerte;

            // Uses the selected DVPKPF option, so presets are edited on the way this row currently
            // shows.
            erfassungVorgabewerte = new ErfassungVorgabewerte(getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
            erfassungVorgabewerte.ShowDialog(this);
            DataUpdated();
        }

        // Vorgabewerte Eingabe für Riester Rente
        private void btnRenteErfassenRiester_Click(object sender, EventArgs e)
        {
            ErfassungVorgabewerte erfassungVorgabewerte;

            erfassungVorgabewerte = new ErfassungVorgabewerte(getSzenario().getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegRiester().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
            erfassungVorgabewerte.ShowDialog(this);
            DataUpdated();


        }

        // Vorgabewerte Eingabe für klassische Rente
        private void btnRenteErfassenPrivateRente_Click(object sender, EventArgs e)
        {
            ErfassungVorgabewerte erfassungVorgabewerte;

            erfassungVorgabewerte = new ErfassungVorgabewerte(getSzenario().getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
            erfassungVorgabewerte.ShowDialog(this);
            DataUpdated();
        }

        /// <summary>
        /// Öffnet die Tariffinder-Ergebnisse für die Basisrente.
        /// </summary>
        private void btnTariffinderBasisrente_Click(object sender, EventArgs e)
		{
            // Queries the tariff finder with the scenario's tariff list for the Basisrente type,
            // with the third argument false.
            IInputTarifFinder inputTarifFinder = new InputTarifFinder(getSzenario().getTariffinderTarife(), Rententyp.Basisrente, false);
            TariffinderService tariffinderService = new TariffinderService(inputTarifFinder);

            // The rating dialog opens only when the service reports at least one tariff. At zero,
            // a message naming the way's product appears instead.
            if (tariffinderService.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
            {
                // Passes the Controller property as it stands; it stays null unless the host has
                // set it.
                TariffinderRating tariffinderRating = new TariffinderRating(Rententyp.Basisrente, Controller);
                tariffinderRating.ShowDialog();
            }
            else
            {
                // The Basisrente way's product name fills the {0} slot of the message.
                String message = string.Format( "Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden.", this.getSzenario().getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(this.outputSteuerersparnis.getGesamtersparnis(), this.getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt() );
                CustomMessageBox messageBox = new CustomMessageBox(message, "Tariffinder");
                messageBox.ShowDialog();
            }
        }

        /// <summary>
        /// Öffnet die Tariffinder-Ergebnisse für die bAV.
        /// </summary>
        private void btnTariffinderBAV_DVPKPF_Click(object sender, EventArgs e)
		{
            // The tariff finder for the DVPKPF row only queries when the selected option is
            // Direktversicherung. For Pensionskasse or Pensionsfonds, the "no rating" message
            // appears without any query.
            if (this.getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getRententyp() == Rententyp.bAV_Direktversicherung)
            {
                IInputTarifFinder inputTarifFinder = new InputTarifFinder(getSzenario().getTariffinderTarife(), Rententyp.bAV_Direktversicherung, false);
                TariffinderService tariffinderService = new TariffinderService(inputTarifFinder);
                // The second query differs only in its third argument, set to true. A result of at
                // least one tariff from either query is enough to open the rating dialog.
                IInputTarifFinder inputTarifFinder2 = new InputTarifFinder(getSzenario().getTariffinderTarife(), Rententyp.bAV_Direktversicherung, true);
                TariffinderService tariffinderService2 = new TariffinderService(inputTarifFinder2);               

                if (tariffinderService.getOutputTarifFinder().getMaxAnzahlTarife() > 0 || tariffinderService2.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
                {
                    TariffinderRating tariffinderRating = new TariffinderRating(Rententyp.bAV_Direktversicherung, Controller);
                    tariffinderRating.ShowDialog();
                }
                else
                {
                    string message = string.Format("Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden.", this.getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt());
                    CustomMessageBox messageBox = new CustomMessageBox(message, "Tariffinder");
                    messageBox.ShowDialog();
                }
            }
            else
            {
                // Message for the non-Direktversicherung options, built from the selected way's
                // product name.
                string message = string.Format( "Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden.", this.getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_DVPKPF(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt());
                CustomMessageBox messageBox = new CustomMessageBox(message, "Tariffinder");
                messageBox.ShowDialog();
            }
        }

        /// <summary>
        /// Öffnet die Tariffinder-Ergebnisse für die Riester Rente.
        /// </summary>
        private void btnTariffinderRiester_Click(object sender, EventArgs e)
		{
            // Same query-then-dialog-or-message sequence as for Basisrente, using the Riester
            // type.
            IInputTarifFinder inputTarifFinder = new InputTarifFinder(getSzenario().getTariffinderTarife(), Rententyp.Riester, false);
            TariffinderService tariffinderService = new TariffinderService(inputTarifFinder);

            if (tariffinderService.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
            {
                TariffinderRating tariffinderRating = new TariffinderRating(Rententyp.Riester, Controller);
                tariffinderRating.ShowDialog();
            }
            else
            {
                String message = string.Format( "Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden.", this.getSzenario().getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(this.outputSteuerersparnis.getGesamtersparnis(), this.getSzenario().getVersorgungsWegRiester().getVersicherungsbeginnVI()), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt() );
                CustomMessageBox messageBox = new CustomMessageBox(message, "Tariffinder");
                messageBox.ShowDialog();
            }
        }

        /// <summary>
        /// Öffnet die Tariffinder-Ergebnisse für die Klassische Rente.
        /// </summary>
        private void btnTariffinderPrivateRente_Click(object sender, EventArgs e)
        {
            // Same sequence for the private Rente row under Rententyp.Versicherung.
            IInputTarifFinder inputTarifFinder = new InputTarifFinder(getSzenario().getTariffinderTarife(), Rententyp.Versicherung, false);
            TariffinderService tariffinderService = new TariffinderService(inputTarifFinder);

            if (tariffinderService.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
            {
                TariffinderRating tariffinderRating = new TariffinderRating(Rententyp.Versicherung, Controller);
                tariffinderRating.ShowDialog();
            }
            else
            {
                String message = string.Format( "Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden.", this.getSzenario().getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(this.outputSteuerersparnis.getGesamtersparnis(), this.getSzenario().getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt() );
                CustomMessageBox messageBox = new CustomMessageBox(message, "Tariffinder");
                messageBox.ShowDialog();
            }
        }

        /// <summary>
        /// Öffnet die Beitragserfassung für BAV_UKDZ.
        /// </summary>
        protected virtual void btnBAVRechner_UKDZ_Click(object sender, EventArgs e)
        {
            // UKDZ counterpart of the DVPKPF bAV entry button, using the selected UKDZ option with
            // the start date of the generic bAV way.
            ErfassungBAV dlgBAV = new ErfassungBAV(((FenleBexSzenario)this.Kunde.getSzenario()).getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_UKDZ(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
            dlgBAV.ShowDialog(this);
        }

        // Vorgabewerte Eingabe für BAV_UKDZ
        private void btnRenteBAV_UKDZ_Click(object sender, EventArgs e)
        {
            ErfassungVorgabewerte erfassungVorgabewerte;

            // Preset values for the selected UKDZ option, followed by a redraw.
            erfassungVorgabewerte = new ErfassungVorgabewerte(getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_UKDZ(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
            erfassungVorgabewerte.ShowDialog(this);
            DataUpdated();
        }

        // Detailbogen Anzeige für den Versorgungsweg
        private void btnDetailsBAV_UKDZ_Click(object sender, EventArgs e)
        {
            // bAV_Unterstuetzungskasse acts as the key for the UKDZ row. showDetailAnalyse then
            // picks Unterstuetzungskasse or Direktzusage from the current selection.
            showDetailAnalyse(Rententyp.bAV_Unterstuetzungskasse);
        }
        /// <summary>
        /// Öffnet die Info-Box für den aktuellen Versorgungsweg BAV_UKDZ.
        /// </summary>
        private void btnInfoBAV_UKDZ_Click(object sender, EventArgs e)
        {
            // The info key follows the selected UKDZ option, and the title is that way's product
            // name.
            switch (getSzenario().getAusgewaehltenBAVWeg_UKDZ())
            {
                case Rententyp.bAV_Unterstuetzungskasse:
                    openInfoBox("InfoVersorgungsWegRentenUnterstuetzungskasse", getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_UKDZ(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt(), "Info Renten");
                    break;
                case Rententyp.bAV_Direktzusage:
                    openInfoBox("InfoVersorgungsWegRentenDirektzusage", getSzenario().getVersorgungsweg(getSzenario().getAusgewaehltenBAVWeg_UKDZ(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProdukt(), "Info Renten");
                    break;
                // Any other UKDZ selection opens nothing.
                default:
                    break;
            }
        }
    }
}
