/*
 * Edits a client's bAV-check scenario: the private and company pension routes chosen, the employer
 * subsidy settings for the interested party and a married partner, the desired monthly net
 * contribution, and whether existing bAV, Riester and Basisrente contracts are kept. DataUpdated
 * calls fillGUI, which reads the scenario from Kunde and pushes each model value into the
 * controls. Each event handler writes one control value into the scenario or the person's wage
 * data, then calls fillGUI. The updating flag absorbs the refreshes that the fill itself triggers
 * by setting Checked. Since szenario is assigned only in fillGUI, a fill must run before any
 * handler uses it.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinDataSource;

using System.Collections.Generic;


namespace Tool_UI.BAVCheck.ApplicationControls
{
	/// <summary>
	/// Formularview für die Vorgaben des bAV-Checks
	/// </summary>
	public class Vorgaben : Common_UI.ApplicationImplementation.Base.UIBasis 
	{
        /// <summary>
        /// Re-entrancy guard for fillGUI. Filling sets Checked and Value on controls whose
        /// CheckedChanged handlers call fillGUI again, and this flag makes those nested calls
        /// return at once. It is cleared only on the last line of fillGUI, so if anything in
        /// between throws, every later fillGUI returns without doing anything.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Scenario cached by the last fillGUI and read by every handler. It is null until the
        /// first fill. Each fill replaces it with whatever Kunde returns at that moment, so
        /// handlers write into the scenario that was last displayed.
        /// </summary>
        private Tool_Core.BAVCheck.Model.SzenarioDaten.BAVCheckSzenario szenario;



		/// <summary> 
		/// Erforderliche Designervariable.
		/// </summary>
		private System.ComponentModel.Container components = null;

        /// <summary>
        /// Holds the five company-pension route checkboxes and their traffic-light images.
        /// </summary>
        private Infragistics.Win.Misc.UltraGroupBox grpBAVWege;
        /// <summary>
        /// Holds the three private route checkboxes for Basisrente, Riester and private pension
        /// insurance.
        /// </summary>
        private Infragistics.Win.Misc.UltraGroupBox grpPrivateWege;
        /// <summary>
        /// Wraps the list of existing contracts. Its Visible state follows chkBestehendeVersorgung
        /// and is set both in the first fill and in that box's handler.
        /// </summary>
        private Infragistics.Win.Misc.UltraGroupBox grpBestehendeVerträge;
        /// <summary>
        /// The five bAV route boxes, from here through chkPensionskasse, are enabled, disabled and
        /// unchecked together in fillGUI, depending on whether anyone in the household qualifies.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVDirektversicherung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkDirektzusage;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUnterstuetzungskasse;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPensionsfonds;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPensionskasse;
        /// <summary>
        /// The three private route boxes are not affected by the qualification check. Only the
        /// Riester box can be disabled, and only when the scenario ignores that route.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkKlassischeRente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterrente;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrente;
        /// <summary>
        /// Traffic-light images, one per route, set by setAmpel from the suitability answers. The
        /// five bAV images all show the same answer.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbDirektversicherung;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbDirektzusage;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUnterstuetzungskasse;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPensionsfonds;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbPensionskasse;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbKlassischeRente;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterrente;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisrente;
        /// <summary>
        /// Whether existing contracts are kept. Unchecking it can delete contracts from the
        /// client's pension situation after a confirmation dialog.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBestehendeVersorgung;
        /// <summary>
        /// Embedded list of the client's existing contracts, reloaded on every fill. It is public,
        /// and the constructor hides its print button.
        /// </summary>
        public Common_UI.Versorgungssituation.SchichtenBasisBAV schichtenBasis1;
		/// <summary>
		/// Legend panel for the traffic-light images. It is visible only once all suitability
		/// questions are answered.
		/// </summary>
		protected Infragistics.Win.Misc.UltraPanel pnlAnlageLegende;
		protected Infragistics.Win.Misc.UltraLabel label9;
		protected Infragistics.Win.Misc.UltraLabel label8;
		protected Infragistics.Win.Misc.UltraLabel label17;
		protected Infragistics.Win.Misc.UltraLabel label18;
		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbGeeignet;
		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBedingtGeeignet;
		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUngeeignet;
        /// <summary>
        /// Holds two tabs keyed utabAGF_VI and utabAGF_PA, one per person, with the employer
        /// subsidy inputs. The whole control is hidden when nobody qualifies.
        /// </summary>
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAGF_VI;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAGF_PA;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        /// <summary>
        /// Desired net contribution, shown per month. The model stores it per year.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neNettobeitrag;
        private Infragistics.Win.Misc.UltraLabel label19;
        private Infragistics.Win.Misc.UltraLabel lblVLAGZuschussVI;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraPanel panel4;
        /// <summary>
        /// The ja and nein buttons share panel4, so checking one unchecks the other. Only the ja
        /// button has a CheckedChanged handler.
        /// </summary>
        private System.Windows.Forms.RadioButton rdbVLUmwandlungAGJa_VI;
        private System.Windows.Forms.RadioButton rdbVLUmwandlungAGNein_VI;
        /// <summary>
        /// Employer VL amount of the interested party. Unlike the other inputs on this tab, it
        /// reads and writes the person's wage data, not the scenario's employer data.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neVLBeitragArbeitgeber_VI;
        /// <summary>
        /// Share of the converted amount paid by the employer. Its Validated handler caps the
        /// stored value at 1.
        /// </summary>
        private Common_UI.Components.Input.PercentageInput neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI;
        private Common_UI.Components.Input.CurrencyInput neFixerZuschussVI;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeitergabeVI;
        private Infragistics.Win.Misc.UltraLabel lblVLAGZuschussPA;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraPanel panel1;
        /// <summary>
        /// Partner counterparts of the radio buttons above, grouped in panel1 with the same
        /// arrangement of one handler on ja.
        /// </summary>
        private System.Windows.Forms.RadioButton rdbVLUmwandlungAGJa_PA;
        private System.Windows.Forms.RadioButton rdbVLUmwandlungAGNein_PA;
        private Common_UI.Components.Input.CurrencyInput neVLBeitragArbeitgeber_PA;
        private Common_UI.Components.Input.PercentageInput neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA;
        private Common_UI.Components.Input.CurrencyInput neFixerZuschussPA;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeitergabePA;
        /// <summary>
        /// Checkbox with a separate label beside it. The box has no text of its own and only stores
        /// a flag in that person's employer data.
        /// </summary>
        private UltraCheckEditor chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI;
        private UltraLabel lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI;
        private UltraCheckEditor chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA;
        private UltraLabel lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA;



		/// <summary>
		/// Konstruktor
		/// </summary>
		public Vorgaben() 
		{
			// Creates and wires all child controls. The lines after it use schichtenBasis1, which
			// exists only after this call.
			InitializeComponent();

			this.setVisualStyle();
			this.registerKeyEventHandler(this);
            // The embedded list of existing contracts is used here without its print button.
            schichtenBasis1.btnDrucken.Visible = false;

		}
        /// <summary>
        /// True until the first fillGUI has run. The first fill sets the existing-contracts box
        /// from the client's data, and later fills keep whatever the user chose.
        /// </summary>
        private bool firstStart = true;

		/// <summary>
		/// Called when the client data changes: refreshes every control from the model and then
		/// runs the validation.
		/// </summary>
		public override void DataUpdated() 
		{
            // checkValidation follows the refresh, so it runs only after every control has been
            // reloaded from the model.
            fillGUI();
            checkValidation();
		}


        /// <summary>
        /// Rebuilds the whole screen from the client's scenario. Each handler below writes one
        /// value into the model and then calls this to redraw.
        /// </summary>
        public void fillGUI()
        {
            // A nested call from a handler fired by this fill stops here. The outer fill carries
            // on and redraws everything anyway.
            if (updating)
            {
                return;
            }

            // Must be set before any control is touched. Every Checked assignment below can fire a
            // handler that writes the same value back to the model and then calls fillGUI.
            this.updating = true;

            // Re-read on every fill, so a scenario replaced on the client is picked up here. The
            // cast requires the client's scenario to be a BAVCheckSzenario and throws otherwise.
            this.szenario = (Tool_Core.BAVCheck.Model.SzenarioDaten.BAVCheckSzenario)this.Kunde.getSzenario();
            // Turned off for the whole refresh and switched back on only at the end (line 204).
            // Any early return added between these two lines would leave it off.
            szenario.getEmpfehlungBAVProdukte().setNeedCleanup(false);

            // Reloads the existing-contracts list for the Bestehend layer. It is filtered by the
            // same bAV-check type list that the first-start check and the delete loop in
            // chkBestehendeVersorgung_CheckedChanged use, so the list and the checkbox agree on
            // what counts as an existing contract.
            this.schichtenBasis1.setData(this.Kunde, Common_Base_Calc.Types.Enums.VersorgungsSchicht.Bestehend, Common_Base.Enums.EnumHelper.getValuesBAVCHECK(), "Bestehende Verträge", true, null);

            // The direct-commitment checkbox shows the product name from the recommendation and is
            // refreshed on every fill.
            chkDirektzusage.Text = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().getProdukt();

            // Runs only on the first fill. The existing-contracts checkbox and its group start
            // from whether the client already has contracts of the bAV-check types. Later fills
            // leave the user's choice alone. Setting Checked here fires
            // chkBestehendeVersorgung_CheckedChanged. When no contracts exist, that handler finds
            // nothing to delete and only hides the group.
            if (this.firstStart)
            {
                // Collects the client's existing contracts of the bAV-check types. Only the count
                // of the result matters here.
                EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Enums.VersorgungswegType> types = Common_Base.Enums.EnumHelper.getValuesBAVCHECK();
                EvraRia.Collection.Interfaces.IListJN<Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand> vw = Common_Core.Util.ListUtil.getVersorgungswegBestandListe(this.Kunde.getVersorgungssituation().getVersorgungswegListe(), types, false);
                if (vw.size() > 0)
                {
                    this.chkBestehendeVersorgung.Checked = true;
                    // Visibility is also set directly, so the group matches the checkbox even when
                    // the assignment above leaves Checked unchanged and fires no handler.
                    this.grpBestehendeVerträge.Visible = true;
                }
                else
                {
                    this.chkBestehendeVersorgung.Checked = false;
                    this.grpBestehendeVerträge.Visible = false;
                }
                // Cleared once the default has been applied, so later fills skip this block and
                // keep the user's choice.
                this.firstStart = false;
            }
          

            // Order matters. setUmsetzung first copies the stored selections into the checkboxes,
            // and only after that are the bAV and Riester boxes forced off where the client cannot
            // use them.
            this.setUmsetzung();
            // The traffic lights read only the suitability answers, not which boxes are checked.
            // Their result does not depend on where this call sits in the sequence.
            this.setAmpel();
             
           
           

            // Uses IsBAVFoerderfaehig, so for a married client this branch runs only when neither
            // partner qualifies. The five bAV boxes are then disabled and unchecked. Unchecking
            // fires their CheckedChanged handlers, which write false into the model, so the routes
            // are deselected in the scenario and not just hidden. The nested fillGUI calls from
            // those handlers return at once because updating is set.
            if (!this.IsBAVFoerderfaehig())
            {
                // With nobody qualifying, both employer tabs disappear with the control.
                // setFoerderung still loads their values further down.
                this.ultraTabControl1.Visible = false;

                // The boxes are disabled before they are unchecked. The handlers fired by the
                // unchecks still run and store false, even though the boxes are disabled.
                this.chkBAVDirektversicherung.Enabled = false;
                this.chkPensionskasse.Enabled = false;
                this.chkPensionsfonds.Enabled = false;
                this.chkUnterstuetzungskasse.Enabled = false;
                this.chkDirektzusage.Enabled = false;

                this.chkBAVDirektversicherung.Checked = false;
                this.chkPensionskasse.Checked = false;
                this.chkPensionsfonds.Checked = false;
                this.chkUnterstuetzungskasse.Checked = false;
                this.chkDirektzusage.Checked = false;
            }
            else
            {
                this.ultraTabControl1.Visible = true;

                // Re-enabled on every fill where someone qualifies, so the disabling above lasts
                // only while the client data keeps both persons unqualified. Selections cleared
                // while disabled are not restored, and setUmsetzung reloads them as false.
                this.chkBAVDirektversicherung.Enabled = true;
                this.chkPensionskasse.Enabled = true;
                this.chkPensionsfonds.Enabled = true;
                this.chkUnterstuetzungskasse.Enabled = true;
                this.chkDirektzusage.Enabled = true;

                // Tab visibility looks tabs up by key. The strings must match the Key values set
                // in InitializeComponent ("utabAGF_VI", "utabAGF_PA").
                this.ultraTabControl1.Tabs["utabAGF_VI"].Visible = this.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(Common_Base_Calc.Types.Enums.VIPA.VI);
                // The partner tab is shown only for married clients whose partner qualifies. For
                // unmarried clients it is always hidden.
                if (this.Kunde.isVerheiratet())
                {
                    this.ultraTabControl1.Tabs["utabAGF_PA"].Visible = this.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(Common_Base_Calc.Types.Enums.VIPA.PA);
                }
                else
                {
                    this.ultraTabControl1.Tabs["utabAGF_PA"].Visible = false;
                }
            }

         
            // A Riester route the scenario marks as ignored is disabled and unchecked. Unchecking
            // writes false into the model through the handler. Nothing here enables it again, so
            // once it has been disabled it stays disabled for the life of this control.
            if (szenario.getEmpfehlungBAVProdukte().getVersorgungsWegRiester().isIgnore())
            {
                this.chkRiesterrente.Enabled = false;
                this.chkRiesterrente.Checked = false;
            }
            
            // Runs after tab visibility has been decided but does not depend on it. It fills the
            // subsidy inputs even for hidden tabs.
            this.setFoerderung();

          
            // The model keeps the net contribution per year and the field shows it per month. For
            // example, a stored 1200 is shown as 100.
            neNettobeitrag.Value = this.szenario.getEmpfehlungBAVProdukte().getNettobeitragVorgegeben() / 12;

            // Switched on again only after every model write made during the fill, including the
            // writes from handlers fired while updating was set.
            szenario.getEmpfehlungBAVProdukte().setNeedCleanup(true);
            this.updating = false;
        }



        /// <summary>
        /// A single client qualifies only through the interested party. A married client qualifies
        /// if either the interested party or the partner does.
        /// </summary>
        private bool IsBAVFoerderfaehig()
        {
            // The partner's qualification is asked only for married clients. For a single client
            // it is never consulted.
            if (!this.Kunde.isVerheiratet())
                return this.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(Common_Base_Calc.Types.Enums.VIPA.VI);
            else
                return this.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(Common_Base_Calc.Types.Enums.VIPA.VI) || this.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(Common_Base_Calc.Types.Enums.VIPA.PA);
            
        }

        /// <summary>
        /// Loads employer subsidy settings for the interested party and, for married clients, the
        /// partner into the tab controls.
        /// </summary>
        private void setFoerderung()
        {
            // Each Checked assignment here can fire the matching handler, which writes the same
            // value back. Its fillGUI call returns at once because this method is called only from
            // fillGUI. Setting Value does not raise the Validated handlers, which fire only when a
            // field loses focus.
            this.chkWeitergabeVI.Checked = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).isWeitergabeAGSVErsparnis();
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Checked = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
            this.neFixerZuschussVI.Value = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).getFixerArbeitgeberZuschuss();
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Value = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).getProzentualerArbeitgeberZuschussEntgeltumwandlung();
            this.rdbVLUmwandlungAGJa_VI.Checked = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).isVLUmwandlung();
            // Both buttons are set so that exactly one is checked. If the model says false while
            // ja was checked, ja's handler fires, stores false and resets the VL amount to 0
            // before the next line reads it.
            this.rdbVLUmwandlungAGNein_VI.Checked = !this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).isVLUmwandlung();
            // Read from the interested party's wage data, the same place
            // neVLBeitragArbeitgeber_VI_Validated writes to.
            this.neVLBeitragArbeitgeber_VI.Value = this.Kunde.getInteressent().getLohndaten().getVLBeitragArbeitgeber();

            // The VL amount field and its label appear only while VL conversion is chosen. This is
            // driven by the radio button just set from the model, not by the user's click.
            if (this.rdbVLUmwandlungAGJa_VI.Checked)
            {
                this.neVLBeitragArbeitgeber_VI.Visible = true;
                this.lblVLAGZuschussVI.Visible = true;
            }
            else
            {
                this.neVLBeitragArbeitgeber_VI.Visible = false;
                this.lblVLAGZuschussVI.Visible = false;
            }
            // Partner fields are filled only for married clients. Otherwise they keep whatever
            // they held before, which does not matter because their tab is hidden.
            if (this.Kunde.isVerheiratet())
            {
                this.chkWeitergabePA.Checked = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).isWeitergabeAGSVErsparnis();
                this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Checked = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
                this.neFixerZuschussPA.Value = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).getFixerArbeitgeberZuschuss();
                this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Value = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).getProzentualerArbeitgeberZuschussEntgeltumwandlung();
                this.rdbVLUmwandlungAGJa_PA.Checked = this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).isVLUmwandlung();
                this.rdbVLUmwandlungAGNein_PA.Checked = !this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).isVLUmwandlung();
                // The partner's amount comes from the spouse's wage data, in the same way as the
                // interested party's amount above.
                this.neVLBeitragArbeitgeber_PA.Value = this.Kunde.getEhegatte().getLohndaten().getVLBeitragArbeitgeber();

                // Same visibility rule as for the interested party, applied to the partner's VL
                // amount field and its label.
                if (this.rdbVLUmwandlungAGJa_PA.Checked)
                {
                    this.neVLBeitragArbeitgeber_PA.Visible = true;
                    this.lblVLAGZuschussPA.Visible = true;
                }
                else
                {
                    this.neVLBeitragArbeitgeber_PA.Visible = false;
                    this.lblVLAGZuschussPA.Visible = false;
                }
            }
            

        }

        /// <summary>
        /// Copies each route's selection flag from the recommendation into its checkbox. While
        /// updating is set, the fired handlers write the same value straight back.
        /// </summary>
        private void setUmsetzung()
        {
            this.chkBAVDirektversicherung.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isUmsetzung();
            this.chkPensionskasse.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionskasse().isUmsetzung();
            this.chkPensionsfonds.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionsfonds().isUmsetzung();
            this.chkUnterstuetzungskasse.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isUmsetzung();
            this.chkDirektzusage.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().isUmsetzung();
            this.chkBasisrente.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().isUmsetzung();
            // The Riester box is loaded from the model here even when that route is ignored.
            // fillGUI unchecks it afterwards, and that uncheck also writes false back.
            this.chkRiesterrente.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungsWegRiester().isUmsetzung();
            this.chkKlassischeRente.Checked = szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().isUmsetzung();

        }

        /// <summary>
        /// Sets the traffic-light image for each route. All five bAV routes share the single
        /// company-pension answer. The private routes each use their own answer.
        /// </summary>
        private void setAmpel()
        {
            // getAmpel maps one answer to an image. The company-pension answer is passed for all
            // five bAV images, so those lights always match.
            pcbDirektversicherung.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(szenario.getAnlagewuensche().getBetrieblichAlterversorgung()); 
            pcbDirektzusage.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(szenario.getAnlagewuensche().getBetrieblichAlterversorgung());              
            pcbUnterstuetzungskasse.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(szenario.getAnlagewuensche().getBetrieblichAlterversorgung());  
            pcbPensionsfonds.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(szenario.getAnlagewuensche().getBetrieblichAlterversorgung());        
            pcbPensionskasse.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(szenario.getAnlagewuensche().getBetrieblichAlterversorgung());        


            // Each private route has its own answer: private pension, Riester and Basisrente.
            pcbKlassischeRente.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(szenario.getAnlagewuensche().getPrivateVersorgung());           
            pcbRiesterrente.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(szenario.getAnlagewuensche().getRiesterRente());                     
            pcbBasisrente.Image = BaseUIPrint.Util.Ampeleignung.getAmpel(szenario.getAnlagewuensche().getBasisrente());           

            // The legend is shown and its images loaded only once all suitability questions are
            // answered.
            if (szenario.getAnlagewuensche().isAlleFragenBeantwortet())
            {
                // The three legend images are loaded from resources by file name on every fill in
                // which all questions are answered.
                this.pcbUngeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KREUZROT.png");
                this.pcbBedingtGeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("HAKENGELB.png");
                this.pcbGeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("HAKENGRUEN.png"); 

                pnlAnlageLegende.Visible = true;
            }
            else
            {
                pnlAnlageLegende.Visible = false;
            }
        }





        /// <summary>
        /// Runs when the percentage field loses focus after a successful validation, so the model
        /// changes once per edit and not on each keystroke.
        /// </summary>
        private void neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI_Validated(object sender, System.EventArgs e)
        {
            decimal aGZu = (decimal)this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Value;
            // A stored share is capped at 1 (whole conversion amount), so any value of 1 or more
            // is saved as 1. For example, 1.5 becomes 1. Values below 1 pass unchanged, and
            // fillGUI then shows the capped value.
            if (aGZu >= 1)
            {
                aGZu = 1;
            }
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).setProzentualerArbeitgeberZuschussEntgeltumwandlung(aGZu);
            this.fillGUI(); 

        }

        /// <summary>
        /// The route checkbox handlers all follow one pattern: store the route's selection flag in
        /// the recommendation, then refresh. During fillGUI the refresh returns early because
        /// updating is set.
        /// </summary>
        private void chkBAVDirektversicherung_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().setUmsetzung(chkBAVDirektversicherung.Checked);
            this.fillGUI();  
        }

        private void chkPensionskasse_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionskasse().setUmsetzung(chkPensionskasse.Checked);
            this.fillGUI();  
        }

        private void chkPensionsfonds_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVPensionsfonds().setUmsetzung(chkPensionsfonds.Checked);
            this.fillGUI();  
        }

        private void chkUnterstuetzungskasse_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVUnterstuetzungskasse().setUmsetzung(chkUnterstuetzungskasse.Checked);
            this.fillGUI();  
        }

        /// <summary>
        /// The box's text is the product name from the recommendation, but its state always maps to
        /// the Direktzusage route's selection flag.
        /// </summary>
        private void chkDirektzusage_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBAVDirektzusage().setUmsetzung(chkDirektzusage.Checked);
            this.fillGUI();  
        }

        private void chkBasisrente_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().setUmsetzung(chkBasisrente.Checked);
            this.fillGUI();  
        }

        /// <summary>
        /// Also runs when fillGUI unchecks an ignored Riester route, and then stores false for that
        /// route.
        /// </summary>
        private void chkRiesterrente_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungBAVProdukte().getVersorgungsWegRiester().setUmsetzung(chkRiesterrente.Checked);
            this.fillGUI();  
        }

        private void chkKlassischeRente_CheckedChanged(object sender, System.EventArgs e)
        {
            szenario.getEmpfehlungBAVProdukte().getVersorgungswegKlassischeRente().setUmsetzung(chkKlassischeRente.Checked);
            this.fillGUI();  
        }

        /// <summary>
        /// The fixed employer subsidy is stored unchanged and then redisplayed through fillGUI.
        /// </summary>
        private void neFixerZuschussVI_Validated(object sender, System.EventArgs e)
        {
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).setFixerArbeitgeberZuschuss(this.neFixerZuschussVI.Value);
            this.fillGUI(); 
        }

        /// <summary>
        /// Runs on user clicks and also when the first fill sets the box. In that second case
        /// updating is set, so the fillGUI call at the end returns at once.
        /// </summary>
        private void chkBestehendeVersorgung_CheckedChanged(object sender, System.EventArgs e)
        {
            // Unchecking asks before deleting anything, and only when matching contracts exist.
            // With none, the group is just hidden.
            if (!this.chkBestehendeVersorgung.Checked)
            {
                EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Enums.VersorgungswegType> types = Common_Base.Enums.EnumHelper.getValuesBAVCHECK();
                // Finds one existing contract of the bAV-check types, or null when none is left.
                // The result decides whether to ask and also starts the delete loop.
                Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand item = Common_Core.Util.ListUtil.getVersorgungswegBestand(this.Kunde.getVersorgungssituation().getVersorgungswegListe(), types);
                if (item != null)
                {
                    // Yes/No dialog. Only a result of OK counts as consent, and any other result
                    // is treated like No.
                    Common_UI.ApplicationFrames.CustomMessageBox box = new Common_UI.ApplicationFrames.CustomMessageBox("Möchten Sie wirklich alle bestehenden bAV-, Riester- und Basisrentenverträge löschen?", "Hinweis", true, "Ja", "Nein");
                    System.Windows.Forms.DialogResult dr = box.ShowDialog(this);
                    if (dr == System.Windows.Forms.DialogResult.OK)
                    {
                        // Removes matching contracts one at a time and searches the list again
                        // after each removal, until the search returns null. The loop is entered
                        // only when a first item was found, so it always has an item to remove on
                        // its first pass.
                        do
                        {
                            this.Kunde.getVersorgungssituation().removeVersorgungsweg(item);
                            item = Common_Core.Util.ListUtil.getVersorgungswegBestand(this.Kunde.getVersorgungssituation().getVersorgungswegListe(), types);
                        }
                        while (item != null);
                        // The group is hidden after deletion, and the fillGUI call at the end
                        // reloads the list, which is now smaller.
                        this.grpBestehendeVerträge.Visible = false;
                    }
                    else
                    {
                        // Cancelling the dialog puts the check back. This fires this handler again
                        // with Checked true, which shows the group, so the contracts remain
                        // visible and untouched.
                        this.chkBestehendeVersorgung.Checked = true;
                    }
                }
                else
                {
                    // There is nothing to delete, so the box simply stays unchecked and the group
                    // is hidden without a dialog.
                    this.grpBestehendeVerträge.Visible = false;
                }


            }
            else
            {
                // Checking the box only shows the group again. It does not bring back deleted
                // contracts.
                this.grpBestehendeVerträge.Visible = true;
            }
            // After a cancel this is the second refresh, because re-checking the box already ran
            // this handler and its fillGUI.
            this.fillGUI();
            
        }

        /// <summary>
        /// Fires both when ja becomes checked and when it becomes unchecked, including an uncheck
        /// caused by setFoerderung during a fill.
        /// </summary>
        private void rdbVLUmwandlungAGJa_VI_CheckedChanged(object sender, System.EventArgs e)
        {
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).setVLUmwandlung(this.rdbVLUmwandlungAGJa_VI.Checked);
            // Only the "ja" radio button has a handler. Picking "nein" unchecks "ja" and lands
            // here, which resets the employer VL amount to 0 so no stale amount stays in the wage
            // data.
            if(!this.rdbVLUmwandlungAGJa_VI.Checked) 
                this.Kunde.getInteressent().getLohndaten().setVLBeitragArbeitgeber(0);
            this.fillGUI(); 
        }

        /// <summary>
        /// Stores the monthly VL amount as entered, without conversion, in the interested party's
        /// wage data.
        /// </summary>
        private void neVLBeitragArbeitgeber_VI_Validated(object sender, System.EventArgs e)
        {
            this.Kunde.getInteressent().getLohndaten().setVLBeitragArbeitgeber(this.neVLBeitragArbeitgeber_VI.Value);
            // Unlike the other handlers, a change to the employer VL amount also marks the product
            // recommendation dirty, because the amount lives in the wage data rather than in the
            // scenario's employer data.
            this.szenario.getEmpfehlungBAVProdukte().setDirty(true);
            this.fillGUI(); 
        }

        /// <summary>
        /// Partner counterpart of neFixerZuschussVI_Validated. It stores the fixed subsidy
        /// unchanged in the partner's employer data.
        /// </summary>
        private void neFixerZuschussPA_Validated(object sender, System.EventArgs e)
        {
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).setFixerArbeitgeberZuschuss(this.neFixerZuschussPA.Value);
            this.fillGUI(); 
        }

        /// <summary>
        /// Partner counterpart of the interested party's VL radio handler, with the same order:
        /// store the flag, then clear the amount.
        /// </summary>
        private void rdbVLUmwandlungAGJa_PA_CheckedChanged(object sender, EventArgs e)
        {
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).setVLUmwandlung(this.rdbVLUmwandlungAGJa_PA.Checked);
            // Same as for the interested party. Choosing "nein" clears the partner's employer VL
            // amount to 0.
            if (!this.rdbVLUmwandlungAGJa_PA.Checked)
                this.Kunde.getEhegatte().getLohndaten().setVLBeitragArbeitgeber(0);
            this.fillGUI(); 
        }

        /// <summary>
        /// Partner counterpart. It writes to the spouse's wage data and marks the recommendation
        /// dirty, just like the interested party's handler.
        /// </summary>
        private void neVLBeitragArbeitgeber_PA_Validated(object sender, EventArgs e)
        {
            this.Kunde.getEhegatte().getLohndaten().setVLBeitragArbeitgeber(this.neVLBeitragArbeitgeber_PA.Value);
            this.szenario.getEmpfehlungBAVProdukte().setDirty(true);
            this.fillGUI(); 
        }

        /// <summary>
        /// Partner counterpart of the interested party's percentage handler. It stores the capped
        /// share in the partner's employer data.
        /// </summary>
        private void neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA_Validated(object sender, EventArgs e)
        {
            decimal aGZu = (decimal)this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Value;
            // Same cap as the interested party's field. A share of 1 or more is stored as 1 for
            // the partner.
            if (aGZu >= 1)
            {
                aGZu = 1;
            }
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).setProzentualerArbeitgeberZuschussEntgeltumwandlung(aGZu);
            this.fillGUI(); 
        }

		private void neNettobeitrag_Validated(object sender, System.EventArgs e)
		{
            // Converts the monthly input back to the yearly value fillGUI divides by 12. For
            // example, 100 per month is stored as 1200. This handler does not call fillGUI, so
            // nothing else on the screen is refreshed after this edit.
            this.szenario.getEmpfehlungBAVProdukte().setNettobeitragVorgegeben(this.neNettobeitrag.Value*12);
		}

        /// <summary>
        /// Stores whether the employer passes on its social insurance saving. It also fires from
        /// setFoerderung during a fill, and then writes back the value just read.
        /// </summary>
        private void chkWeitergabeVI_CheckedChanged(object sender, EventArgs e)
        {
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).setWeitergabeAGSVErsparnis(this.chkWeitergabeVI.Checked);
            this.fillGUI();
        }

        /// <summary>
        /// Partner counterpart, storing the flag in the partner's employer data.
        /// </summary>
        private void chkWeitergabePA_CheckedChanged(object sender, EventArgs e)
        {
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).setWeitergabeAGSVErsparnis(this.chkWeitergabePA.Checked);
            this.fillGUI();
        }

        /// <summary>
        /// Stores the flag described by the label next to the box. The checkbox itself has no text.
        /// </summary>
        private void chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI_CheckedChanged(object sender, EventArgs e)
        {
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.VI).setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Checked);
            this.fillGUI();
        }

        /// <summary>
        /// Partner counterpart, storing the flag in the partner's employer data.
        /// </summary>
        private void chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA_CheckedChanged(object sender, EventArgs e)
        {
            this.szenario.getBAVAGDaten(Common_Base_Calc.Types.Enums.VIPA.PA).setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Checked);
            this.fillGUI();
        }

        /// <summary>
        /// Attached to the partner tab's Paint event in InitializeComponent. Its empty body leaves
        /// painting unchanged.
        /// </summary>
        private void utabAGF_PA_Paint(object sender, PaintEventArgs e)
        {

        }





		#region Vom Komponenten-Designer generierter Code

		/// <summary> 
		/// Bereinigung aller verwendeten Ressourcen.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// The designer container is released only when disposing is true. base.Dispose runs in
			// both cases.
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary> 
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.utabAGF_VI = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI = new Infragistics.Win.Misc.UltraLabel();
            this.lblVLAGZuschussVI = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbVLUmwandlungAGJa_VI = new System.Windows.Forms.RadioButton();
            this.rdbVLUmwandlungAGNein_VI = new System.Windows.Forms.RadioButton();
            this.neVLBeitragArbeitgeber_VI = new Common_UI.Components.Input.CurrencyInput();
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI = new Common_UI.Components.Input.PercentageInput();
            this.neFixerZuschussVI = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkWeitergabeVI = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.utabAGF_PA = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA = new Infragistics.Win.Misc.UltraLabel();
            this.lblVLAGZuschussPA = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbVLUmwandlungAGJa_PA = new System.Windows.Forms.RadioButton();
            this.rdbVLUmwandlungAGNein_PA = new System.Windows.Forms.RadioButton();
            this.neVLBeitragArbeitgeber_PA = new Common_UI.Components.Input.CurrencyInput();
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA = new Common_UI.Components.Input.PercentageInput();
            this.neFixerZuschussPA = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.chkWeitergabePA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.grpBAVWege = new Infragistics.Win.Misc.UltraGroupBox();
            this.pcbDirektzusage = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbUnterstuetzungskasse = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPensionsfonds = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbPensionskasse = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbDirektversicherung = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.chkDirektzusage = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkUnterstuetzungskasse = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPensionsfonds = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPensionskasse = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVDirektversicherung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpPrivateWege = new Infragistics.Win.Misc.UltraGroupBox();
            this.pcbKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbRiesterrente = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBasisrente = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.chkKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRiesterrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpBestehendeVerträge = new Infragistics.Win.Misc.UltraGroupBox();
            this.schichtenBasis1 = new Common_UI.Versorgungssituation.SchichtenBasisBAV();
            this.chkBestehendeVersorgung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlAnlageLegende = new Infragistics.Win.Misc.UltraPanel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBedingtGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.neNettobeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.utabAGF_VI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI)).BeginInit();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neVLBeitragArbeitgeber_VI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerZuschussVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabeVI)).BeginInit();
            this.utabAGF_PA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA)).BeginInit();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neVLBeitragArbeitgeber_PA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerZuschussPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBAVWege)).BeginInit();
            this.grpBAVWege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkDirektzusage)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkUnterstuetzungskasse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPensionsfonds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPensionskasse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVDirektversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPrivateWege)).BeginInit();
            this.grpPrivateWege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkKlassischeRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVerträge)).BeginInit();
            this.grpBestehendeVerträge.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBestehendeVersorgung)).BeginInit();
            this.pnlAnlageLegende.ClientArea.SuspendLayout();
            this.pnlAnlageLegende.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).BeginInit();
            this.SuspendLayout();
            // 
            // utabAGF_VI
            // 
            this.utabAGF_VI.Controls.Add(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI);
            this.utabAGF_VI.Controls.Add(this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI);
            this.utabAGF_VI.Controls.Add(this.lblVLAGZuschussVI);
            this.utabAGF_VI.Controls.Add(this.label7);
            this.utabAGF_VI.Controls.Add(this.panel4);
            this.utabAGF_VI.Controls.Add(this.neVLBeitragArbeitgeber_VI);
            this.utabAGF_VI.Controls.Add(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI);
            this.utabAGF_VI.Controls.Add(this.neFixerZuschussVI);
            this.utabAGF_VI.Controls.Add(this.label3);
            this.utabAGF_VI.Controls.Add(this.chkWeitergabeVI);
            this.utabAGF_VI.Controls.Add(this.label1);
            this.utabAGF_VI.Location = new System.Drawing.Point(1, 23);
            this.utabAGF_VI.Name = "utabAGF_VI";
            this.utabAGF_VI.Size = new System.Drawing.Size(386, 200);
            // 
            // chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI
            // 
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Location = new System.Drawing.Point(365, 50);
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Name = "chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI";
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Size = new System.Drawing.Size(15, 22);
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.TabIndex = 312;
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.CheckedChanged += new System.EventHandler(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI_CheckedChanged);
            // 
            // lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI
            // 
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Location = new System.Drawing.Point(3, 45);
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Name = "lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI";
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Size = new System.Drawing.Size(307, 30);
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.TabIndex = 311;
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Text = "Maximierung des Zuschusses in % der Entgeltumwandlung auf 4% der BBG";
            // 
            // lblVLAGZuschussVI
            // 
            this.lblVLAGZuschussVI.Location = new System.Drawing.Point(3, 175);
            this.lblVLAGZuschussVI.Name = "lblVLAGZuschussVI";
            this.lblVLAGZuschussVI.Size = new System.Drawing.Size(255, 22);
            this.lblVLAGZuschussVI.TabIndex = 55;
            this.lblVLAGZuschussVI.Text = "VL-AG-Zuschuss pro Monat";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(3, 147);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(271, 22);
            this.label7.TabIndex = 54;
            this.label7.Text = "Umwandlung VL-AG-Zuschuss in bAV";
            // 
            // panel4
            // 
            // 
            // panel4.ClientArea
            // 
            this.panel4.ClientArea.Controls.Add(this.rdbVLUmwandlungAGJa_VI);
            this.panel4.ClientArea.Controls.Add(this.rdbVLUmwandlungAGNein_VI);
            this.panel4.Location = new System.Drawing.Point(285, 147);
            this.panel4.Margin = new System.Windows.Forms.Padding(0);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(98, 22);
            this.panel4.TabIndex = 49;
            // 
            // rdbVLUmwandlungAGJa_VI
            // 
            this.rdbVLUmwandlungAGJa_VI.Location = new System.Drawing.Point(0, 0);
            this.rdbVLUmwandlungAGJa_VI.Name = "rdbVLUmwandlungAGJa_VI";
            this.rdbVLUmwandlungAGJa_VI.Size = new System.Drawing.Size(39, 22);
            this.rdbVLUmwandlungAGJa_VI.TabIndex = 0;
            this.rdbVLUmwandlungAGJa_VI.Text = "ja";
            this.rdbVLUmwandlungAGJa_VI.CheckedChanged += new System.EventHandler(this.rdbVLUmwandlungAGJa_VI_CheckedChanged);
            // 
            // rdbVLUmwandlungAGNein_VI
            // 
            this.rdbVLUmwandlungAGNein_VI.Location = new System.Drawing.Point(43, 0);
            this.rdbVLUmwandlungAGNein_VI.Name = "rdbVLUmwandlungAGNein_VI";
            this.rdbVLUmwandlungAGNein_VI.Size = new System.Drawing.Size(52, 22);
            this.rdbVLUmwandlungAGNein_VI.TabIndex = 5;
            this.rdbVLUmwandlungAGNein_VI.Text = "nein";
            // 
            // neVLBeitragArbeitgeber_VI
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVLBeitragArbeitgeber_VI.Appearance = appearance3;
            this.neVLBeitragArbeitgeber_VI.AutoSize = false;
            this.neVLBeitragArbeitgeber_VI.Location = new System.Drawing.Point(290, 175);
            this.neVLBeitragArbeitgeber_VI.Name = "neVLBeitragArbeitgeber_VI";
            this.neVLBeitragArbeitgeber_VI.PromptChar = ' ';
            this.neVLBeitragArbeitgeber_VI.Size = new System.Drawing.Size(93, 22);
            this.neVLBeitragArbeitgeber_VI.TabIndex = 3;
            this.neVLBeitragArbeitgeber_VI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neVLBeitragArbeitgeber_VI.Validated += new System.EventHandler(this.neVLBeitragArbeitgeber_VI_Validated);
            // 
            // neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Appearance = appearance5;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.AutoSize = false;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.DataFilter = percentageDataFilter1;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Location = new System.Drawing.Point(290, 17);
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Margin = new System.Windows.Forms.Padding(0);
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.MaskInput = "nnn.nn\\%";
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.MaxValue = 100;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Name = "neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI";
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.PromptChar = ' ';
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Size = new System.Drawing.Size(93, 22);
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.TabIndex = 0;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Validated += new System.EventHandler(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI_Validated);
            // 
            // neFixerZuschussVI
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neFixerZuschussVI.Appearance = appearance12;
            this.neFixerZuschussVI.AutoSize = false;
            this.neFixerZuschussVI.Location = new System.Drawing.Point(290, 89);
            this.neFixerZuschussVI.Name = "neFixerZuschussVI";
            this.neFixerZuschussVI.PromptChar = ' ';
            this.neFixerZuschussVI.Size = new System.Drawing.Size(93, 22);
            this.neFixerZuschussVI.TabIndex = 1;
            this.neFixerZuschussVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neFixerZuschussVI.Validated += new System.EventHandler(this.neFixerZuschussVI_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(4, 17);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(271, 22);
            this.label3.TabIndex = 53;
            this.label3.Text = "AG-Zuschuss in % der Umwandlung";
            // 
            // chkWeitergabeVI
            // 
            this.chkWeitergabeVI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWeitergabeVI.Location = new System.Drawing.Point(3, 117);
            this.chkWeitergabeVI.Name = "chkWeitergabeVI";
            this.chkWeitergabeVI.Size = new System.Drawing.Size(377, 24);
            this.chkWeitergabeVI.TabIndex = 2;
            this.chkWeitergabeVI.Text = "Weitergabe SV-Ersparnis des AG";
            this.chkWeitergabeVI.CheckedChanged += new System.EventHandler(this.chkWeitergabeVI_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(4, 89);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(242, 22);
            this.label1.TabIndex = 52;
            this.label1.Text = "Fixer AG-Zuschuss pro Monat";
            // 
            // utabAGF_PA
            // 
            this.utabAGF_PA.Controls.Add(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA);
            this.utabAGF_PA.Controls.Add(this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA);
            this.utabAGF_PA.Controls.Add(this.lblVLAGZuschussPA);
            this.utabAGF_PA.Controls.Add(this.label4);
            this.utabAGF_PA.Controls.Add(this.panel1);
            this.utabAGF_PA.Controls.Add(this.neVLBeitragArbeitgeber_PA);
            this.utabAGF_PA.Controls.Add(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA);
            this.utabAGF_PA.Controls.Add(this.neFixerZuschussPA);
            this.utabAGF_PA.Controls.Add(this.label5);
            this.utabAGF_PA.Controls.Add(this.chkWeitergabePA);
            this.utabAGF_PA.Controls.Add(this.label6);
            this.utabAGF_PA.Location = new System.Drawing.Point(-10000, -10000);
            this.utabAGF_PA.Name = "utabAGF_PA";
            this.utabAGF_PA.Size = new System.Drawing.Size(386, 200);
            this.utabAGF_PA.Paint += new System.Windows.Forms.PaintEventHandler(this.utabAGF_PA_Paint);
            // 
            // chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA
            // 
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Location = new System.Drawing.Point(365, 50);
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Name = "chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA";
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Size = new System.Drawing.Size(15, 22);
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.TabIndex = 314;
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.CheckedChanged += new System.EventHandler(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA_CheckedChanged);
            // 
            // lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA
            // 
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Location = new System.Drawing.Point(3, 45);
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Name = "lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA";
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Size = new System.Drawing.Size(307, 30);
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.TabIndex = 313;
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Text = "Maximierung des Zuschusses in % der Entgeltumwandlung auf 4% der BBG";
            // 
            // lblVLAGZuschussPA
            // 
            this.lblVLAGZuschussPA.Location = new System.Drawing.Point(3, 175);
            this.lblVLAGZuschussPA.Name = "lblVLAGZuschussPA";
            this.lblVLAGZuschussPA.Size = new System.Drawing.Size(274, 22);
            this.lblVLAGZuschussPA.TabIndex = 64;
            this.lblVLAGZuschussPA.Text = "VL-AG-Zuschuss pro Monat";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(3, 147);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(271, 22);
            this.label4.TabIndex = 63;
            this.label4.Text = "Umwandlung VL-AG-Zuschuss in bAV";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.rdbVLUmwandlungAGJa_PA);
            this.panel1.ClientArea.Controls.Add(this.rdbVLUmwandlungAGNein_PA);
            this.panel1.Location = new System.Drawing.Point(285, 147);
            this.panel1.Margin = new System.Windows.Forms.Padding(0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(98, 22);
            this.panel1.TabIndex = 58;
            // 
            // rdbVLUmwandlungAGJa_PA
            // 
            this.rdbVLUmwandlungAGJa_PA.Location = new System.Drawing.Point(0, 0);
            this.rdbVLUmwandlungAGJa_PA.Name = "rdbVLUmwandlungAGJa_PA";
            this.rdbVLUmwandlungAGJa_PA.Size = new System.Drawing.Size(39, 22);
            this.rdbVLUmwandlungAGJa_PA.TabIndex = 0;
            this.rdbVLUmwandlungAGJa_PA.Text = "ja";
            this.rdbVLUmwandlungAGJa_PA.CheckedChanged += new System.EventHandler(this.rdbVLUmwandlungAGJa_PA_CheckedChanged);
            // 
            // rdbVLUmwandlungAGNein_PA
            // 
            this.rdbVLUmwandlungAGNein_PA.Location = new System.Drawing.Point(43, 0);
            this.rdbVLUmwandlungAGNein_PA.Name = "rdbVLUmwandlungAGNein_PA";
            this.rdbVLUmwandlungAGNein_PA.Size = new System.Drawing.Size(52, 22);
            this.rdbVLUmwandlungAGNein_PA.TabIndex = 5;
            this.rdbVLUmwandlungAGNein_PA.Text = "nein";
            // 
            // neVLBeitragArbeitgeber_PA
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVLBeitragArbeitgeber_PA.Appearance = appearance13;
            this.neVLBeitragArbeitgeber_PA.AutoSize = false;
            this.neVLBeitragArbeitgeber_PA.Location = new System.Drawing.Point(290, 175);
            this.neVLBeitragArbeitgeber_PA.Name = "neVLBeitragArbeitgeber_PA";
            this.neVLBeitragArbeitgeber_PA.PromptChar = ' ';
            this.neVLBeitragArbeitgeber_PA.Size = new System.Drawing.Size(93, 22);
            this.neVLBeitragArbeitgeber_PA.TabIndex = 3;
            this.neVLBeitragArbeitgeber_PA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neVLBeitragArbeitgeber_PA.Validated += new System.EventHandler(this.neVLBeitragArbeitgeber_PA_Validated);
            // 
            // neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA
            // 
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Appearance = appearance21;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.AutoSize = false;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.DataFilter = percentageDataFilter2;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Location = new System.Drawing.Point(290, 17);
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Margin = new System.Windows.Forms.Padding(0);
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.MaskInput = "nnn.nn\\%";
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.MaxValue = 100;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Name = "neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA";
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.PromptChar = ' ';
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Size = new System.Drawing.Size(93, 22);
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.TabIndex = 0;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Validated += new System.EventHandler(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA_Validated);
            // 
            // neFixerZuschussPA
            // 
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neFixerZuschussPA.Appearance = appearance22;
            this.neFixerZuschussPA.AutoSize = false;
            this.neFixerZuschussPA.Location = new System.Drawing.Point(290, 89);
            this.neFixerZuschussPA.Name = "neFixerZuschussPA";
            this.neFixerZuschussPA.PromptChar = ' ';
            this.neFixerZuschussPA.Size = new System.Drawing.Size(93, 22);
            this.neFixerZuschussPA.TabIndex = 1;
            this.neFixerZuschussPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neFixerZuschussPA.Validated += new System.EventHandler(this.neFixerZuschussPA_Validated);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(4, 17);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(274, 22);
            this.label5.TabIndex = 62;
            this.label5.Text = "AG-Zuschuss in % der Umwandlung";
            // 
            // chkWeitergabePA
            // 
            this.chkWeitergabePA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWeitergabePA.Location = new System.Drawing.Point(3, 117);
            this.chkWeitergabePA.Name = "chkWeitergabePA";
            this.chkWeitergabePA.Size = new System.Drawing.Size(377, 24);
            this.chkWeitergabePA.TabIndex = 2;
            this.chkWeitergabePA.Text = "Weitergabe SV-Ersparnis des AG";
            this.chkWeitergabePA.CheckedChanged += new System.EventHandler(this.chkWeitergabePA_CheckedChanged);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(4, 89);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(242, 22);
            this.label6.TabIndex = 61;
            this.label6.Text = "Fixer AG-Zuschuss pro Monat";
            // 
            // grpBAVWege
            // 
            this.grpBAVWege.Controls.Add(this.pcbDirektzusage);
            this.grpBAVWege.Controls.Add(this.pcbUnterstuetzungskasse);
            this.grpBAVWege.Controls.Add(this.pcbPensionsfonds);
            this.grpBAVWege.Controls.Add(this.pcbPensionskasse);
            this.grpBAVWege.Controls.Add(this.pcbDirektversicherung);
            this.grpBAVWege.Controls.Add(this.chkDirektzusage);
            this.grpBAVWege.Controls.Add(this.chkUnterstuetzungskasse);
            this.grpBAVWege.Controls.Add(this.chkPensionsfonds);
            this.grpBAVWege.Controls.Add(this.chkPensionskasse);
            this.grpBAVWege.Controls.Add(this.chkBAVDirektversicherung);
            this.grpBAVWege.Location = new System.Drawing.Point(21, 133);
            this.grpBAVWege.Name = "grpBAVWege";
            this.grpBAVWege.Size = new System.Drawing.Size(363, 166);
            this.grpBAVWege.TabIndex = 1;
            this.grpBAVWege.Text = "Auswahl der bAV-Wege";
            // 
            // pcbDirektzusage
            // 
            this.pcbDirektzusage.BackColor = System.Drawing.Color.Transparent;
            this.pcbDirektzusage.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbDirektzusage.Location = new System.Drawing.Point(326, 132);
            this.pcbDirektzusage.Name = "pcbDirektzusage";
            this.pcbDirektzusage.Size = new System.Drawing.Size(24, 24);
            this.pcbDirektzusage.TabIndex = 77;
            // 
            // pcbUnterstuetzungskasse
            // 
            this.pcbUnterstuetzungskasse.BackColor = System.Drawing.Color.Transparent;
            this.pcbUnterstuetzungskasse.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbUnterstuetzungskasse.Location = new System.Drawing.Point(326, 104);
            this.pcbUnterstuetzungskasse.Name = "pcbUnterstuetzungskasse";
            this.pcbUnterstuetzungskasse.Size = new System.Drawing.Size(24, 24);
            this.pcbUnterstuetzungskasse.TabIndex = 76;
            // 
            // pcbPensionsfonds
            // 
            this.pcbPensionsfonds.BackColor = System.Drawing.Color.Transparent;
            this.pcbPensionsfonds.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPensionsfonds.Location = new System.Drawing.Point(326, 76);
            this.pcbPensionsfonds.Name = "pcbPensionsfonds";
            this.pcbPensionsfonds.Size = new System.Drawing.Size(24, 24);
            this.pcbPensionsfonds.TabIndex = 75;
            // 
            // pcbPensionskasse
            // 
            this.pcbPensionskasse.BackColor = System.Drawing.Color.Transparent;
            this.pcbPensionskasse.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbPensionskasse.Location = new System.Drawing.Point(326, 48);
            this.pcbPensionskasse.Name = "pcbPensionskasse";
            this.pcbPensionskasse.Size = new System.Drawing.Size(24, 24);
            this.pcbPensionskasse.TabIndex = 74;
            // 
            // pcbDirektversicherung
            // 
            this.pcbDirektversicherung.BackColor = System.Drawing.Color.Transparent;
            this.pcbDirektversicherung.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbDirektversicherung.Location = new System.Drawing.Point(326, 20);
            this.pcbDirektversicherung.Name = "pcbDirektversicherung";
            this.pcbDirektversicherung.Size = new System.Drawing.Size(24, 24);
            this.pcbDirektversicherung.TabIndex = 73;
            // 
            // chkDirektzusage
            // 
            this.chkDirektzusage.Location = new System.Drawing.Point(15, 132);
            this.chkDirektzusage.Name = "chkDirektzusage";
            this.chkDirektzusage.Size = new System.Drawing.Size(259, 24);
            this.chkDirektzusage.TabIndex = 4;
            this.chkDirektzusage.Text = "Direktzusage";
            this.chkDirektzusage.CheckedChanged += new System.EventHandler(this.chkDirektzusage_CheckedChanged);
            // 
            // chkUnterstuetzungskasse
            // 
            this.chkUnterstuetzungskasse.Location = new System.Drawing.Point(15, 104);
            this.chkUnterstuetzungskasse.Name = "chkUnterstuetzungskasse";
            this.chkUnterstuetzungskasse.Size = new System.Drawing.Size(259, 24);
            this.chkUnterstuetzungskasse.TabIndex = 3;
            this.chkUnterstuetzungskasse.Text = "Unterstützungskasse";
            this.chkUnterstuetzungskasse.CheckedChanged += new System.EventHandler(this.chkUnterstuetzungskasse_CheckedChanged);
            // 
            // chkPensionsfonds
            // 
            this.chkPensionsfonds.Location = new System.Drawing.Point(15, 76);
            this.chkPensionsfonds.Name = "chkPensionsfonds";
            this.chkPensionsfonds.Size = new System.Drawing.Size(259, 24);
            this.chkPensionsfonds.TabIndex = 2;
            this.chkPensionsfonds.Text = "Pensionsfonds";
            this.chkPensionsfonds.CheckedChanged += new System.EventHandler(this.chkPensionsfonds_CheckedChanged);
            // 
            // chkPensionskasse
            // 
            this.chkPensionskasse.Location = new System.Drawing.Point(15, 48);
            this.chkPensionskasse.Name = "chkPensionskasse";
            this.chkPensionskasse.Size = new System.Drawing.Size(259, 24);
            this.chkPensionskasse.TabIndex = 1;
            this.chkPensionskasse.Text = "Pensionskasse";
            this.chkPensionskasse.CheckedChanged += new System.EventHandler(this.chkPensionskasse_CheckedChanged);
            // 
            // chkBAVDirektversicherung
            // 
            this.chkBAVDirektversicherung.Location = new System.Drawing.Point(15, 20);
            this.chkBAVDirektversicherung.Name = "chkBAVDirektversicherung";
            this.chkBAVDirektversicherung.Size = new System.Drawing.Size(259, 24);
            this.chkBAVDirektversicherung.TabIndex = 0;
            this.chkBAVDirektversicherung.Text = "Direktversicherung nach § 3 Nr. 63 EStG";
            this.chkBAVDirektversicherung.CheckedChanged += new System.EventHandler(this.chkBAVDirektversicherung_CheckedChanged);
            // 
            // grpPrivateWege
            // 
            this.grpPrivateWege.Controls.Add(this.pcbKlassischeRente);
            this.grpPrivateWege.Controls.Add(this.pcbRiesterrente);
            this.grpPrivateWege.Controls.Add(this.pcbBasisrente);
            this.grpPrivateWege.Controls.Add(this.chkKlassischeRente);
            this.grpPrivateWege.Controls.Add(this.chkRiesterrente);
            this.grpPrivateWege.Controls.Add(this.chkBasisrente);
            this.grpPrivateWege.Location = new System.Drawing.Point(20, 13);
            this.grpPrivateWege.Name = "grpPrivateWege";
            this.grpPrivateWege.Size = new System.Drawing.Size(363, 114);
            this.grpPrivateWege.TabIndex = 0;
            this.grpPrivateWege.Text = "Auswahl der privaten Wege";
            // 
            // pcbKlassischeRente
            // 
            this.pcbKlassischeRente.BackColor = System.Drawing.Color.Transparent;
            this.pcbKlassischeRente.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbKlassischeRente.Location = new System.Drawing.Point(326, 76);
            this.pcbKlassischeRente.Name = "pcbKlassischeRente";
            this.pcbKlassischeRente.Size = new System.Drawing.Size(24, 24);
            this.pcbKlassischeRente.TabIndex = 80;
            // 
            // pcbRiesterrente
            // 
            this.pcbRiesterrente.BackColor = System.Drawing.Color.Transparent;
            this.pcbRiesterrente.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterrente.Location = new System.Drawing.Point(326, 48);
            this.pcbRiesterrente.Name = "pcbRiesterrente";
            this.pcbRiesterrente.Size = new System.Drawing.Size(24, 24);
            this.pcbRiesterrente.TabIndex = 79;
            // 
            // pcbBasisrente
            // 
            this.pcbBasisrente.BackColor = System.Drawing.Color.Transparent;
            this.pcbBasisrente.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBasisrente.Location = new System.Drawing.Point(326, 20);
            this.pcbBasisrente.Name = "pcbBasisrente";
            this.pcbBasisrente.Size = new System.Drawing.Size(24, 24);
            this.pcbBasisrente.TabIndex = 78;
            // 
            // chkKlassischeRente
            // 
            this.chkKlassischeRente.Location = new System.Drawing.Point(15, 76);
            this.chkKlassischeRente.Name = "chkKlassischeRente";
            this.chkKlassischeRente.Size = new System.Drawing.Size(259, 24);
            this.chkKlassischeRente.TabIndex = 2;
            this.chkKlassischeRente.Text = "private Rentenversicherung";
            this.chkKlassischeRente.CheckedChanged += new System.EventHandler(this.chkKlassischeRente_CheckedChanged);
            // 
            // chkRiesterrente
            // 
            this.chkRiesterrente.Location = new System.Drawing.Point(15, 48);
            this.chkRiesterrente.Name = "chkRiesterrente";
            this.chkRiesterrente.Size = new System.Drawing.Size(259, 24);
            this.chkRiesterrente.TabIndex = 1;
            this.chkRiesterrente.Text = "Riester-Rente";
            this.chkRiesterrente.CheckedChanged += new System.EventHandler(this.chkRiesterrente_CheckedChanged);
            // 
            // chkBasisrente
            // 
            this.chkBasisrente.Location = new System.Drawing.Point(15, 20);
            this.chkBasisrente.Name = "chkBasisrente";
            this.chkBasisrente.Size = new System.Drawing.Size(259, 24);
            this.chkBasisrente.TabIndex = 0;
            this.chkBasisrente.Text = "Basisrente";
            this.chkBasisrente.CheckedChanged += new System.EventHandler(this.chkBasisrente_CheckedChanged);
            // 
            // grpBestehendeVerträge
            // 
            this.grpBestehendeVerträge.Controls.Add(this.schichtenBasis1);
            this.grpBestehendeVerträge.Location = new System.Drawing.Point(395, 360);
            this.grpBestehendeVerträge.Name = "grpBestehendeVerträge";
            this.grpBestehendeVerträge.Size = new System.Drawing.Size(385, 155);
            this.grpBestehendeVerträge.TabIndex = 5;
            this.grpBestehendeVerträge.Text = "bestehende Versorgungswege";
            // 
            // schichtenBasis1
            // 
            this.schichtenBasis1.BackColor = System.Drawing.SystemColors.Control;
            this.schichtenBasis1.Location = new System.Drawing.Point(3, 19);
            this.schichtenBasis1.Name = "schichtenBasis1";
            this.schichtenBasis1.Size = new System.Drawing.Size(376, 128);
            this.schichtenBasis1.TabIndex = 60;
            this.schichtenBasis1.TabStop = false;
            // 
            // chkBestehendeVersorgung
            // 
            this.chkBestehendeVersorgung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBestehendeVersorgung.Location = new System.Drawing.Point(390, 336);
            this.chkBestehendeVersorgung.Name = "chkBestehendeVersorgung";
            this.chkBestehendeVersorgung.Size = new System.Drawing.Size(390, 19);
            this.chkBestehendeVersorgung.TabIndex = 4;
            this.chkBestehendeVersorgung.Text = "bestehende bAV-, Riester- und Basisrentenverträge?";
            this.chkBestehendeVersorgung.CheckedChanged += new System.EventHandler(this.chkBestehendeVersorgung_CheckedChanged);
            // 
            // pnlAnlageLegende
            // 
            // 
            // pnlAnlageLegende.ClientArea
            // 
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.label9);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.label8);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.label17);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.label18);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbGeeignet);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbBedingtGeeignet);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbUngeeignet);
            this.pnlAnlageLegende.Location = new System.Drawing.Point(21, 312);
            this.pnlAnlageLegende.Name = "pnlAnlageLegende";
            this.pnlAnlageLegende.Size = new System.Drawing.Size(363, 120);
            this.pnlAnlageLegende.TabIndex = 111;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(3, 5);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(132, 14);
            this.label9.TabIndex = 76;
            this.label9.Text = "Ergebnis Anlagewünsche";
            // 
            // label8
            // 
            this.label8.BackColorInternal = System.Drawing.Color.Transparent;
            this.label8.Location = new System.Drawing.Point(39, 93);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(311, 24);
            this.label8.TabIndex = 72;
            this.label8.Text = "empfehlenswert";
            // 
            // label17
            // 
            this.label17.BackColorInternal = System.Drawing.Color.Transparent;
            this.label17.Location = new System.Drawing.Point(39, 59);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(311, 24);
            this.label17.TabIndex = 71;
            this.label17.Text = "eingeschränkt empfehlenswert";
            // 
            // label18
            // 
            this.label18.BackColorInternal = System.Drawing.Color.Transparent;
            this.label18.Location = new System.Drawing.Point(39, 25);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(311, 24);
            this.label18.TabIndex = 70;
            this.label18.Text = "nicht empfehlenswert";
            // 
            // pcbGeeignet
            // 
            this.pcbGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbGeeignet.Location = new System.Drawing.Point(5, 93);
            this.pcbGeeignet.Name = "pcbGeeignet";
            this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbGeeignet.TabIndex = 75;
            // 
            // pcbBedingtGeeignet
            // 
            this.pcbBedingtGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbBedingtGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBedingtGeeignet.Location = new System.Drawing.Point(5, 59);
            this.pcbBedingtGeeignet.Name = "pcbBedingtGeeignet";
            this.pcbBedingtGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbBedingtGeeignet.TabIndex = 74;
            // 
            // pcbUngeeignet
            // 
            this.pcbUngeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbUngeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbUngeeignet.Location = new System.Drawing.Point(5, 25);
            this.pcbUngeeignet.Name = "pcbUngeeignet";
            this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbUngeeignet.TabIndex = 73;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.utabAGF_VI);
            this.ultraTabControl1.Controls.Add(this.utabAGF_PA);
            this.ultraTabControl1.Location = new System.Drawing.Point(390, 93);
            this.ultraTabControl1.Name = "ultraTabControl1";
            ultraTab1.Key = "utabAGF_VI";
            ultraTab1.TabPage = this.utabAGF_VI;
            ultraTab1.Text = "bAV-AG-Beitrag - Interessent";
            ultraTab2.Key = "utabAGF_PA";
            ultraTab2.TabPage = this.utabAGF_PA;
            ultraTab2.Text = "bAV-AG-Beitrag - Partner";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(390, 226);
            this.ultraTabControl1.TabIndex = 3;
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(386, 200);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.neNettobeitrag);
            this.groupBox1.Controls.Add(this.label19);
            this.groupBox1.Location = new System.Drawing.Point(390, 13);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(390, 70);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.Text = "Gewünschter Beitrag";
            // 
            // neNettobeitrag
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neNettobeitrag.Appearance = appearance1;
            this.neNettobeitrag.AutoSize = false;
            this.neNettobeitrag.Location = new System.Drawing.Point(291, 29);
            this.neNettobeitrag.Name = "neNettobeitrag";
            this.neNettobeitrag.PromptChar = ' ';
            this.neNettobeitrag.Size = new System.Drawing.Size(93, 22);
            this.neNettobeitrag.TabIndex = 0;
            this.neNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neNettobeitrag.Validated += new System.EventHandler(this.neNettobeitrag_Validated);
            // 
            // label19
            // 
            this.label19.Location = new System.Drawing.Point(12, 29);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(239, 22);
            this.label19.TabIndex = 0;
            this.label19.Text = "Gewünschter Nettobeitrag pro Monat";
            // 
            // Vorgaben
            // 
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.pnlAnlageLegende);
            this.Controls.Add(this.grpBAVWege);
            this.Controls.Add(this.grpPrivateWege);
            this.Controls.Add(this.grpBestehendeVerträge);
            this.Controls.Add(this.chkBestehendeVersorgung);
            this.Name = "Vorgaben";
            this.Size = new System.Drawing.Size(827, 611);
            this.utabAGF_VI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI)).EndInit();
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neVLBeitragArbeitgeber_VI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerZuschussVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabeVI)).EndInit();
            this.utabAGF_PA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA)).EndInit();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neVLBeitragArbeitgeber_PA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerZuschussPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBAVWege)).EndInit();
            this.grpBAVWege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkDirektzusage)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkUnterstuetzungskasse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPensionsfonds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPensionskasse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVDirektversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPrivateWege)).EndInit();
            this.grpPrivateWege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkKlassischeRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVerträge)).EndInit();
            this.grpBestehendeVerträge.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBestehendeVersorgung)).EndInit();
            this.pnlAnlageLegende.ClientArea.ResumeLayout(false);
            this.pnlAnlageLegende.ClientArea.PerformLayout();
            this.pnlAnlageLegende.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).EndInit();
            this.ResumeLayout(false);

		}





	

		#endregion
	}
}
