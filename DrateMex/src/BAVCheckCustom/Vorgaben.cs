/*
 * Binds a bAV check scenario to this panel: fillGUI copies scenario and customer data into the
 * controls, and each event handler writes one edit back into the model and then calls fillGUI
 * again to redraw. Two flags steer this loop: updating stops fillGUI from re-entering while it
 * sets controls whose change events call it, and firstStart makes the Umsetzung handlers ignore
 * the changes made during the first fill. The handlers read szenario, which only fillGUI assigns,
 * so fillGUI must run before any user edit is handled. Monthly amounts on screen map to yearly
 * model values, and percentage inputs are capped at 1 before they are stored.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win;

using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Util;

using Common_Base.Enums;

using Common_Base_Calc.Types.Enums;

using EvraRia.Collection.Interfaces;

using BaseUIPrint.Util;

using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Common_UI.Versorgungssituation;

using Infragistics.Win.UltraWinEditors;

using Tool_Core.BAVCheck.Model.SzenarioDaten;

using EvnoTo.Model.SzenarioDaten;
using EvnoTo.Model.SzenarioDaten.BAVCheck;

using EvnoTo.Model.Types.Enums;

namespace DrateMex.BAVCheckCustom
{
	public partial class Vorgaben : UIBasis
	{
		/// <summary>
		/// True while fillGUI is writing into the controls; change events raised during that time
		/// must not start another fill.
		/// </summary>
		bool updating = false;

		/// <summary>
		/// Set from base.Kunde at the start of every fillGUI, so it always follows the customer's
		/// current scenario.
		/// </summary>
		private BAVCheckSzenario szenario = null;

		public Vorgaben()
		{
			// Controls and their event wiring must exist before the style and key handlers are
			// applied to them.
			InitializeComponent();
			setVisualStyle();
			registerKeyEventHandler(this);

			// The embedded contract list keeps its data role here, but its own print button is
			// hidden.
			schichtenBasis1.btnDrucken.Visible = false;
		}

		public override void DataUpdated()
		{
			// The controls are refreshed first, so checkValidation sees the values that were just
			// loaded.
			this.fillGUI();
            this.checkValidation();
		}

        /// <summary>
        /// Stays true until the first fillGUI finishes; only that first pass derives the
        /// existing-contracts checkbox from the data.
        /// </summary>
        bool firstStart = true;

        public void fillGUI()
        {
			// A nested call from a change event while controls are being set ends here and leaves
			// the outer fill to finish.
			if (updating)
				return;

			updating = true;
			szenario = (BAVCheckSzenario)base.Kunde.getSzenario();
			// Cleanup is switched off while the controls are filled and switched back on at the
			// end of this method.
			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(false);

			pcbUngeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KREUZROT.png");;
			pcbBedingtgeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("HAKENGELB.png");
			pcbGeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("HAKENGRUEN.png");

            // The contract list is reloaded on every fill, so additions or removals made elsewhere
            // show up here.
            schichtenBasis1.setData(base.Kunde, VersorgungsSchicht.ERSTE_SCHICHT, EnumHelper.getValuesBAVCHECK(), "Bestehende Verträge", true, null);

            if(firstStart)
            {
                // Prüfen ob Bestandsverträge vorhanden sind. Wenn ja, dann checkbox 'Bestehende Bestandsverträge' aktivieren
                IListJN<VersorgungswegType> enumValues = EnumHelper.getValuesBAVCHECK();
                // Only the first fill checks for existing contracts; later fills keep whatever the
                // user has chosen in chkBestehendeVersorgung.
                IListJN<VersorgungswegBestand> versorgungswegBestandListe = ListUtil.getVersorgungswegBestandListe(base.Kunde.getVersorgungssituation().getVersorgungswegListe(), enumValues, false);
                if (versorgungswegBestandListe.size() > 0)
                {
                    // Setting Checked here raises chkBestehendeVersorgung_CheckedChanged, which
                    // returns at once because firstStart and updating are both true.
                    chkBestehendeVersorgung.Checked = true;
                    grpBestehendeVerträge.Visible = true;
                }
                else
                {
                    chkBestehendeVersorgung.Checked = false;
                    grpBestehendeVerträge.Visible = false;
                }
            }

			// setUmsetzung runs before the eligibility check below, so the checkboxes first show
			// the model's values and may then be cleared.
			setUmsetzung();
			setAmpelTexte();

			// With no eligible person the bAV choices are disabled and unchecked; the resulting
			// CheckedChanged events return early because updating is true, so the model's
			// Umsetzung values stay as they were.
			if (!IsBAVFoerderfaehig())
			{
				ultraTabControl1.Visible = false;
				chkBAVDirektversicherung.Enabled = false;
				chkUnterstuetzungskasse.Enabled = false;
				chkDirektzusage.Enabled = false;
                chkBAVDirektversicherung.Checked = false;
                chkUnterstuetzungskasse.Checked = false;
                chkDirektzusage.Checked = false;
			}
			else
			{
				ultraTabControl1.Visible = true;
				chkBAVDirektversicherung.Enabled = true;
				chkUnterstuetzungskasse.Enabled = true;
				chkDirektzusage.Enabled = true;
				// Each tab is shown only for a person who is eligible on their own; the VIPA.PA
				// tab also requires the customer to be married.
				ultraTabControl1.Tabs["utabAGF_VI"].Visible = base.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI);
				if (base.Kunde.isVerheiratet())
					ultraTabControl1.Tabs["utabAGF_PA"].Visible = base.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA);
				else
					ultraTabControl1.Tabs["utabAGF_PA"].Visible = false;
			}

			// setFoerderung runs after the tab visibility is settled and fills the inputs on both
			// tabs.
			setFoerderung();

			// The model holds a yearly amount and the field shows a monthly one; a stored 1200
			// appears as 100.
			neNettobeitrag.Value = szenario.getEmpfehlungBAVProdukte().getNettobeitragVorgegeben() / 12; 
			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(true);
                        
            firstStart = false;
			// Reset last, so change events raised anywhere above were all ignored or cut short.
			updating = false;
        }

		private void setFoerderung()
		{
			// Interessent:
			chkWeitergabeVI.Checked = szenario.getBAVAGDaten(VIPA.VI).isWeitergabeAGSVErsparnis();
			// These assignments can raise the matching CheckedChanged or Validated handlers, which
			// write the same values back; their fillGUI calls return because updating is still
			// true.
			chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Checked = szenario.getBAVAGDaten(VIPA.VI).isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
				
			neFixerZuschussVI.Value = szenario.getBAVAGDaten(VIPA.VI).getFixerArbeitgeberZuschuss();
			neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Value = szenario.getBAVAGDaten(VIPA.VI).getProzentualerArbeitgeberZuschussEntgeltumwandlung();
			
			// Both radio buttons are set explicitly so the pair matches the stored flag even if
			// the panel's auto-checking has not run.
			rdbVLUmwandlungAGJa_VI.Checked = szenario.getBAVAGDaten(VIPA.VI).isVLUmwandlung();
			rdbVLUmwandlungAGNein_VI.Checked = !szenario.getBAVAGDaten(VIPA.VI).isVLUmwandlung();
			// The amount is read from the customer's pay data, not from the scenario, and is shown
			// even when the field is hidden below.
			neVLBeitragArbeitgeber_VI.Value = base.Kunde.getInteressent().getLohndaten().getVLBeitragArbeitgeber();
			
			// The amount field and its label are visible only while the conversion is answered
			// with yes.
			if (rdbVLUmwandlungAGJa_VI.Checked)
			{
				neVLBeitragArbeitgeber_VI.Visible = true;
				lblVLAGZuschussVI.Visible = true;
			}
			else
			{
				neVLBeitragArbeitgeber_VI.Visible = false;
				lblVLAGZuschussVI.Visible = false;
			}
														
			// Partner:
			if (base.Kunde.isVerheiratet())
			{
				// For an unmarried customer this block is skipped, and the VIPA.PA controls keep
				// whatever values they held before.
				chkWeitergabePA.Checked = szenario.getBAVAGDaten(VIPA.PA).isWeitergabeAGSVErsparnis();
				chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Checked = szenario.getBAVAGDaten(VIPA.PA).isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
				neFixerZuschussPA.Value = szenario.getBAVAGDaten(VIPA.PA).getFixerArbeitgeberZuschuss();
				neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Value = szenario.getBAVAGDaten(VIPA.PA).getProzentualerArbeitgeberZuschussEntgeltumwandlung();
				rdbVLUmwandlungAGJa_PA.Checked = szenario.getBAVAGDaten(VIPA.PA).isVLUmwandlung();
				rdbVLUmwandlungAGNein_PA.Checked = !szenario.getBAVAGDaten(VIPA.PA).isVLUmwandlung();
				neVLBeitragArbeitgeber_PA.Value = base.Kunde.getEhegatte().getLohndaten().getVLBeitragArbeitgeber();
				if (rdbVLUmwandlungAGJa_PA.Checked)
				{
					neVLBeitragArbeitgeber_PA.Visible = true;
					lblVLAGZuschussPA.Visible = true;
				}
				else
				{
					neVLBeitragArbeitgeber_PA.Visible = false;
					lblVLAGZuschussPA.Visible = false;
				}
			}				
        }

        /// <summary>
        /// All seven legend controls are switched together, so the legend is either shown in full
        /// or hidden in full.
        /// </summary>
        private void setVisibilityLegende(bool isVisible)
        {
            // Anzeige der Legende bei Empfehlung
            pcbUngeeignet.Visible = isVisible;
            pcbBedingtgeeignet.Visible = isVisible;
            pcbGeeignet.Visible = isVisible;
            lblEmpfehlenswert.Visible = isVisible;
            lblEingeschraenktEmpfehlenswert.Visible = isVisible;
            lblNichtEmpfehlenswert.Visible = isVisible;
            lblErgebnisAnlagewuensche.Visible = isVisible;
        }

		/// <summary>
		/// For an unmarried customer only VIPA.VI counts; a married customer qualifies if either
		/// VIPA.VI or VIPA.PA is eligible.
		/// </summary>
		private bool IsBAVFoerderfaehig()
		{
            if (!base.Kunde.isVerheiratet())
                return base.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI);
            else
                return base.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) || base.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA);		
        }

        private void setUmsetzung()
        {
            // Each checkbox reflects the isUmsetzung flag of one pathway in the recommendation.
            chkBAVDirektversicherung.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isUmsetzung();
            chkUnterstuetzungskasse.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isUmsetzung();
            chkDirektzusage.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().isUmsetzung();
            chkBasisrente.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().isUmsetzung();
            chkKlassischeRente.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().isUmsetzung();
        }

        private void setAmpelTexte()
        {
            // Casts the same scenario to BrabeTo to reach the product recommendation.
            var bavCheckSzenario = (BrabeTo)base.Kunde.getSzenario();
            var empfehlung = bavCheckSzenario.getProduktempfehlung();
            // Only the first entry of the product-line suitability list decides which texts and
            // lights are shown.
            var firstProductline = empfehlung.getEignungProduktlinien().get(0);

            // If the key matches none of the four cases, the checkbox texts and lights keep their
            // previous values.
            switch (firstProductline.Key)
            {
                case Produktlinie.PRODUKTLINIE1:
                    chkDirektzusage.Text = "Garantierter Rentenplan bAV PZ";
                    chkUnterstuetzungskasse.Text = "Garantierter Rentenplan bAV UK";
                    chkBAVDirektversicherung.Text = "Garantierter Rentenplan bAV DV";
                    chkKlassischeRente.Text = "Garantierter Rentenplan privat";
                    chkBasisrente.Text = "Garantierter Rentenplan basis";

                    // All three bAV pathways share one suitability light in every product line.
                    pcbUnterstuetzungskasse.Image = pcbDirektversicherung.Image = pcbDirektzusage.Image = Ampeleignung.getAmpel(empfehlung.getEignungGRPbAV());
                    pcbKlassischeRente.Image = Ampeleignung.getAmpel(empfehlung.getEignungGRPprivat());
                    pcbBasisrente.Image = Ampeleignung.getAmpel(empfehlung.getEignungGRPbasis());
                    break;
                case Produktlinie.PRODUKTLINIE2:
                    chkDirektzusage.Text = "GENERATION business PZ";
                    chkUnterstuetzungskasse.Text = "GENERATION business UK";
                    chkBAVDirektversicherung.Text = "GENERATION business DV";
                    chkKlassischeRente.Text = "GENERATION private plus (100% FENTATIA-Fonds)";
                    chkBasisrente.Text = "GENERATION basic plus (100% FENTATIA-Fonds)";

                    pcbUnterstuetzungskasse.Image = pcbDirektversicherung.Image = pcbDirektzusage.Image = Ampeleignung.getAmpel(empfehlung.getEignungGNB());
                    pcbKlassischeRente.Image = Ampeleignung.getAmpel(empfehlung.getEignungGNP());
                    pcbBasisrente.Image = Ampeleignung.getAmpel(empfehlung.getEignungGNRProduktlinie2());
                    break;
                case Produktlinie.PRODUKTLINIE3:
                    chkDirektzusage.Text = "GENERATION business PZ";
                    chkUnterstuetzungskasse.Text = "GENERATION business UK";
                    chkBAVDirektversicherung.Text = "GENERATION business DV";
                    chkKlassischeRente.Text = "GENERATION private plus (50% FENTATIA-Fonds)";
                    chkBasisrente.Text = "GENERATION basic plus (50% FENTATIA-Fonds)";

                    pcbUnterstuetzungskasse.Image = pcbDirektversicherung.Image = pcbDirektzusage.Image = Ampeleignung.getAmpel(empfehlung.getEignungGNB());
                    pcbKlassischeRente.Image = Ampeleignung.getAmpel(empfehlung.getEignungXRPProduktlinie3());
                    pcbBasisrente.Image = Ampeleignung.getAmpel(empfehlung.getEignungGNRProduktlinie3());
                    break;
                case Produktlinie.PRODUKTLINIE4:
                    chkDirektzusage.Text = "GENERATION business PZ";
                    chkUnterstuetzungskasse.Text = "GENERATION business UK";
                    chkBAVDirektversicherung.Text = "GENERATION business DV";
                    chkKlassischeRente.Text = "GENERATION private plus (0% FENTATIA-Fonds)";
                    chkBasisrente.Text = "GENERATION basic plus (0% FENTATIA-Fonds)";

                    pcbUnterstuetzungskasse.Image = pcbDirektversicherung.Image = pcbDirektzusage.Image = Ampeleignung.getAmpel(empfehlung.getEignungGNB());
                    pcbKlassischeRente.Image = Ampeleignung.getAmpel(empfehlung.getEignungXRPProduktlinie4());
                    pcbBasisrente.Image = Ampeleignung.getAmpel(empfehlung.getEignungGNRProduktlinie4());
                    break;
            }


            // The legend appears only once all questions of the recommendation have been answered.
            setVisibilityLegende(empfehlung.isAlleFragenBeantwortet());
        }

		#region Events Umsetzung
		private void chkBAVDirektversicherung_CheckedChanged(object sender, EventArgs e)
		{
			// Ignores the checkbox changes made by fillGUI itself and during the first fill; only
			// user clicks reach the model.
			if (firstStart || updating)
				return;

			// Cleanup is off while the single Umsetzung flag is changed and back on before the
			// refill, the same order as in the other four pathway handlers.
			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(false);
			szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().setUmsetzung(chkBAVDirektversicherung.Checked);
			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(true);
			// Refills the panel so the lights, texts and eligibility rules reflect the changed
			// model.
			fillGUI();
		}

		private void chkUnterstuetzungskasse_CheckedChanged(object sender, EventArgs e)
		{
			if (firstStart || updating)
				return;

			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(false);
			szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().setUmsetzung(chkUnterstuetzungskasse.Checked);
			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(true);
			fillGUI();
		}

		private void chkDirektzusage_CheckedChanged(object sender, EventArgs e)
		{
			if (firstStart || updating)
				return;

			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(false);
			szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().setUmsetzung(chkDirektzusage.Checked);
			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(true);
			fillGUI();
		}

		private void chkBasisrente_CheckedChanged(object sender, EventArgs e)
		{
			if (firstStart || updating)
				return;

			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(false);
			szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().setUmsetzung(chkBasisrente.Checked);
			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(true);
			fillGUI();
		}

		private void chkKlassischeRente_CheckedChanged(object sender, EventArgs e)
		{
			if (firstStart || updating)
				return;

			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(false);
			szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().setUmsetzung(chkKlassischeRente.Checked);
			szenario.getEmpfehlungBAVProdukte().setNeedCleanup(true);
			fillGUI();
		}

		private void chkBestehendeVersorgung_CheckedChanged(object sender, EventArgs e)
		{
			// Changes made by fillGUI are ignored here just as in the pathway handlers.
			if (firstStart || updating)
                return;			
			
			if (!chkBestehendeVersorgung.Checked)
			{
				IListJN<VersorgungswegType> enumValues = EnumHelper.getValuesBAVCHECK();
				// Looks for any existing contract of the bAV check types; null means there is
				// nothing to delete.
				VersorgungswegBestand bestehend = ListUtil.getVersorgungswegBestand(base.Kunde.getVersorgungssituation().getVersorgungswegListe(), enumValues);
				if (bestehend != null)
				{
					CustomMessageBox msgBox = new CustomMessageBox("Möchten Sie wirklich alle bestehenden bAV-, Riester- und Basisrentenverträge löschen?", "Hinweis", true, "Ja", "Nein");
					DialogResult result = msgBox.ShowDialog(this);
					// Only an OK result from the dialog deletes; any other answer restores the
					// checkbox.
					if (result == DialogResult.OK)
					{
						// Removes one matching contract per pass and searches again, until the
						// search returns null; with three contracts the loop runs three times.
						do
						{
							base.Kunde.getVersorgungssituation().removeVersorgungsweg(bestehend);
							bestehend = ListUtil.getVersorgungswegBestand(base.Kunde.getVersorgungssituation().getVersorgungswegListe(), enumValues);
						} while (bestehend != null);

						grpBestehendeVerträge.Visible = false;
					}
					else
					{
						// Re-checking raises this handler again, which takes the else branch,
						// shows the group and refills; the outer call then refills once more.
						chkBestehendeVersorgung.Checked = true;
					}
				}
				else
				{
					grpBestehendeVerträge.Visible = false;
				}
            }
			else
			{
				grpBestehendeVerträge.Visible = true;
				
			}

            fillGUI();
        }
        #endregion

        #region Eventhandling GUI
        private void neNettobeitrag_Validated(object sender, EventArgs e)
        {
            // Stores the monthly entry as a yearly amount; entering 150 stores 1800.
            szenario.getEmpfehlungBAVProdukte().setNettobeitragVorgegeben(neNettobeitrag.Value * 12);
        }
        #endregion

        #region Eventhandling AG-Förderung
        #region Interessent
        private void chkWeitergabeVI_CheckedChanged(object sender, EventArgs e)
		{
			// Unlike the pathway handlers, this one has no flag check; when fillGUI sets the
			// checkbox, the value written back is the one just read and the refill returns early.
			szenario.getBAVAGDaten(VIPA.VI).setWeitergabeAGSVErsparnis(chkWeitergabeVI.Checked);
			fillGUI();
		}

		private void neFixerZuschussVI_Validated(object sender, EventArgs e)
		{
			szenario.getBAVAGDaten(VIPA.VI).setFixerArbeitgeberZuschuss(neFixerZuschussVI.Value);
			fillGUI();
		}

		private void rdbVLUmwandlungAGJa_VI_CheckedChanged(object sender, EventArgs e)
		{
			// Only the yes button has a handler; choosing no unchecks it in the shared panel,
			// which raises this event with Checked false.
			szenario.getBAVAGDaten(VIPA.VI).setVLUmwandlung(rdbVLUmwandlungAGJa_VI.Checked);
			// When the conversion is answered no, the employer VL amount is reset to 0 so no
			// hidden amount is kept in the pay data.
			if (!rdbVLUmwandlungAGJa_VI.Checked)
				this.Kunde.getInteressent().getLohndaten().setVLBeitragArbeitgeber(0);
			fillGUI();
		}

		private void neVLBeitragArbeitgeber_VI_Validated(object sender, EventArgs e)
		{
			// The VL amount belongs to the customer's pay data, not to the scenario.
			base.Kunde.getInteressent().getLohndaten().setVLBeitragArbeitgeber(neVLBeitragArbeitgeber_VI.Value);
			szenario.getEmpfehlungBAVProdukte().setDirty(true); // zwingend nösig, damit das Ergebnis im Input 'Gesamt verwendbares AG-Zuschuss' und in der Folge auch beim Ergebnis aktualsiert wird!
			fillGUI();
		}

		private void neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI_Validated(object sender, EventArgs e)
		{
			decimal wert = (decimal)(neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Value);
			// Values of 1 or more are stored as 1; for example 1.25 becomes 1, while 0.3 is stored
			// unchanged.
			if (wert >= 1)
				wert = 1;

			szenario.getBAVAGDaten(VIPA.VI).setProzentualerArbeitgeberZuschussEntgeltumwandlung(wert);
			fillGUI();
		}

        private void chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI_CheckedChanged(object sender, EventArgs e)
        {
            // The flag is written straight to the model; fillGUI then reloads it into the
            // checkbox.
            szenario.getBAVAGDaten(VIPA.VI).setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Checked);
			fillGUI();
        }
        #endregion

        #region Partner
        private void chkWeitergabePA_CheckedChanged(object sender, EventArgs e)
        {
            // Same flow as for VIPA.VI, writing to the VIPA.PA data of the scenario.
            szenario.getBAVAGDaten(VIPA.PA).setWeitergabeAGSVErsparnis(chkWeitergabePA.Checked);
			fillGUI();
		}

        private void neFixerZuschussPA_Validated(object sender, EventArgs e)
        {
            szenario.getBAVAGDaten(VIPA.PA).setFixerArbeitgeberZuschuss(neFixerZuschussPA.Value);
			fillGUI();
		}

        private void rdbVLUmwandlungAGJa_PA_CheckedChanged(object sender, EventArgs e)
        {
            szenario.getBAVAGDaten(VIPA.PA).setVLUmwandlung(rdbVLUmwandlungAGJa_PA.Checked);
            // Choosing no resets the spouse's employer VL amount to 0, matching the VIPA.VI
            // handler.
            if (!rdbVLUmwandlungAGJa_PA.Checked)
				this.Kunde.getEhegatte().getLohndaten().setVLBeitragArbeitgeber(0);
			fillGUI();
		}

		private void neVLBeitragArbeitgeber_PA_Validated(object sender, EventArgs e)
		{
			// Writes to the spouse's pay data and marks the recommendation dirty, in the same
			// order as the VIPA.VI handler.
			base.Kunde.getEhegatte().getLohndaten().setVLBeitragArbeitgeber(neVLBeitragArbeitgeber_PA.Value);
			szenario.getEmpfehlungBAVProdukte().setDirty(true);// zwingend nösig, damit das Ergebnis im Input 'Gesamt verwendbares AG-Zuschuss' und in der Folge auch beim Ergebnis aktualsiert wird!
			fillGUI();
		}

		private void neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA_Validated(object sender, EventArgs e)
		{
			decimal wert = (decimal)(neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Value);
			// The same cap at 1 as for VIPA.VI; 2 becomes 1, and 0.5 is stored unchanged.
			if (wert >= 1)
				wert = 1;

			szenario.getBAVAGDaten(VIPA.PA).setProzentualerArbeitgeberZuschussEntgeltumwandlung(wert);
			fillGUI();
		}

        private void chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA_CheckedChanged(object sender, EventArgs e)
        {
            // Stores the flag in the VIPA.PA data; the refill then shows it again.
            szenario.getBAVAGDaten(VIPA.PA).setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Checked);
			fillGUI();
        }
        #endregion

        #endregion

    }
}
