/*
 * Shows a recommendation screen that compares a basic pension with a classic private pension for
 * the customer's scenario. DataUpdated reads the scenario, caches both pension options in fields,
 * fills the product labels and the comparison selection, then fills the two group boxes and the
 * chart through the virtual setGroupBox methods. The updating flag is shared with the combo's
 * ValueChanged handler, which stores the selection and calls DataUpdated. Without the flag that
 * call would recurse. The button handlers open modal dialogs on the cached pension options, so
 * DataUpdated must have run before any of them. The payout entry dialog and a combo change call
 * DataUpdated again afterwards.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_Core.Util;
using Common_Base.Config;
using Tool_Core.Ruerup.Model.SzenarioDaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Enums;
using Common_Base.Types.Charting.Interfaces;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_UI.Vorsorgeaufwendungen;
using ZaldeNor.Tariffinder.Input;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_UI.Util;
using Infragistics.Win.Misc;

namespace Tool_UI.RRP.ApplicationControls
{
    /// <summary>
    /// The group box fills and most dialog-opening handlers are virtual, and the pension fields and
    /// most controls are protected, so derived screens can change what is shown without touching
    /// DataUpdated.
    /// </summary>
    public class Empfehlung : UIBasis
    {

        #region globale Felder

        /// <summary>
        /// Null until the first DataUpdated. showDetailAnalyse, the product-choice handler and the
        /// info handler read it directly.
        /// </summary>
        protected RuerupSzenario szenario = null;
        /// <summary>
        /// Written only by DataUpdated in this class; true for the whole refresh.
        /// </summary>
        protected bool updating;

        /// <summary>
        /// Both fields are reassigned from the scenario on every DataUpdated and then passed to the
        /// dialogs, the chart and the tariff messages.
        /// </summary>
        protected VersorgungsWegBasisrente versorgungsWegBasisrente;
	    protected VersorgungswegKlassischeRente versorgungswegKlassischeRente;
	    
        #endregion

        /// <summary>
        /// The combo binding is filled with enum/text pairs for every comparison option. The combo
        /// shows each pair's Value and returns its Key, so the combo's Value is the enum itself.
        /// </summary>
        public Empfehlung()
        {
            InitializeComponent();
            setVisualStyle();

            registerKeyEventHandler(this);

            // Without an application context, for example in the designer, the method stops before
            // the combo binding is filled. OnLoad uses the same check to skip chart setup.
            if (AppContextProvider.getApplicationContext() == null)
	           return;

            // Produktvergleich
            foreach(KeyValuePairJN<Enum, string> keyValuePair in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktvergleichsauswahl)))
                bindingProduktauswahl.Add(keyValuePair);

        }

        /// <summary>
        /// Only the chart's static setup happens here. Its data arrives later through setData in
        /// setGroupBoxNettorenditeVergleich.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);

            if (AppContextProvider.getApplicationContext() != null)
            { 
                cylinderColumnChart3DNettoRendite1.setChart();
            }
           
        }

        /// <summary>
        /// Wird bei der Datenaktualisierung vom MDI oder dem UIForm aufgerufen
        /// </summary>
        public override void DataUpdated()
        {
            if (updating)
                return;

            // Re-entrancy guard. Setting cbProduktauswahl.Value below raises ValueChanged, whose
            // handler calls DataUpdated again; while this flag is set that nested call returns at
            // once, so the refresh does not recurse.
            updating = true;

            // The scenario is fetched again on each refresh rather than cached, so the two pension
            // fields below always belong to the customer's current scenario.
            szenario = (RuerupSzenario)Kunde.getSzenario();

            // The column header above the rate column shows the text for the current comparison
            // choice, replacing the designer text.
            lblProduktvergleich.Text = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(szenario.getProduktauswahl()).getText();

            // These two fields are read by both setGroupBox methods and all button handlers, so
            // they are set before any of those run.
            versorgungsWegBasisrente = szenario.getVersorgungsWegBasisrente();
            versorgungswegKlassischeRente = szenario.getVersorgungswegKlassischeRente();
            
            // Hides the whole basic-pension row when that option is marked as ignored. The flow
            // layout manager on flowLayoutPanel1 then moves the private-pension row up.
            pnlBasisrente.Visible = !szenario.getVersorgungsWegBasisrente().isIgnore();

            // Shortens the product name to what fits in the label at its current width and font.
            // The full name is kept for the tooltip.
            string produktBasisrente = StringUtil.CutString(versorgungsWegBasisrente.getProdukt(), lblBasisrente.Width, lblBasisrente.Font);

            // The tooltip is only set up when the text was actually cut. It is never cleared or
            // deactivated here, so after a long name has been shown once, a tooltip stays active
            // even if a later name fits.
            if (!produktBasisrente.Equals(versorgungsWegBasisrente.getProdukt()))
            {
                toolTipBasisrente.SetToolTip(lblBasisrente, versorgungsWegBasisrente.getProdukt());
	            toolTipBasisrente.Active = true;
            }

            string produktKlassischeRente = StringUtil.CutString(versorgungswegKlassischeRente.getProdukt(), lblPrivateRente.Width, lblPrivateRente.Font);

            if (!produktKlassischeRente.Equals(versorgungswegKlassischeRente.getProdukt()))
            {
                toolTipPrivateRente.SetToolTip(lblPrivateRente, versorgungswegKlassischeRente.getProdukt());
	            toolTipPrivateRente.Active = true;
            }
            
            // The labels get the possibly shortened text only after the tooltips have been decided
            // from the full names.
            lblPrivateRente.Text = produktKlassischeRente;
            lblBasisrente.Text = produktBasisrente;

            // Assigned after the labels are filled and guarded by the updating flag, because this
            // raises ValueChanged. The handler writes the value back into the scenario, which is
            // harmless because it is the value just read from there.
            cbProduktauswahl.Value = szenario.getProduktauswahl();
            
            // Order matters: both methods read the pension fields set above, and checkValidation
            // runs only after every control has its new value.
            setGroupBoxBerechnungsVorgaben();
            setGroupBoxNettorenditeVergleich();
            checkValidation();

            // The flag is only cleared on this line. If any step above throws, it stays true and
            // every later DataUpdated returns without refreshing.
            updating = false;

        }

        /// <summary>
        /// Sets the group box berechnungs vorgaben.
        /// </summary>
	    protected virtual void setGroupBoxBerechnungsVorgaben()
	    {
	        // The read-only box shows the basic pension's maximum yearly saving.
	        neMaximalerJahresBeitrag.Value = versorgungsWegBasisrente.getMaximaleSparleistung();

            // The year in the label comes from the basic pension's insurance start. The designer
            // text is only a placeholder until the first refresh.
            lblMaximalerJahresbeitrag.Text = "Höchstbeitrag " + versorgungsWegBasisrente.getVersicherungsbeginnVI().getYear() +
                                             " (Basisrente)";
	    }

        /// <summary>
        /// Sets the group box nettorendite vergleich.
        /// </summary>
	    protected virtual void setGroupBoxNettorenditeVergleich()
	    {
	        // The group is made visible again on every refresh, whatever a caller set before.
	        grpVergleichNettorendite.Visible = true;

	        // Contribution labels use the insurance-start year and pension labels use the
	        // retirement year, so the two pairs of columns can show different years.
	        lblBruttobeitrag.Text = "Bruttobeitrag p.M. " + versorgungsWegBasisrente.getVersicherungsbeginnVI().getYear();
	        lblNettobeitrag.Text = "Nettobeitrag p.M. " + versorgungsWegBasisrente.getVersicherungsbeginnVI().getYear();
	        // For example, a retirement date in 2040 gives "Bruttorente p.M. 2040" and "Nettorente
	        // p.M. 2040", while an insurance start in 2025 gives "Bruttobeitrag p.M. 2025".
	        lblBruttoRente.Text = "Bruttorente p.M. " + Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();
	        lblNettorente.Text = "Nettorente p.M. " + Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();

                // Under KONTAKTKOSTEN the column shows the after-tax yield; for every other
                // selection it shows the efficiency ratio. The same rule is applied to the private
                // pension below, and the info button chooses its text by the same selection.
                if (szenario.getProduktauswahl() == Produktvergleichsauswahl.KONTAKTKOSTEN)
	        {
                    neNettorenditeBasisrente.Value = versorgungsWegBasisrente.getNettorendite();
	        }
	        else
	        {
                    neNettorenditeBasisrente.Value = versorgungsWegBasisrente.getWirkungsgrad();
	        }


            // Contributions and pensions come straight from the basic pension and do not depend on
            // the comparison choice, unlike the rate column.
            neBruttoBeitragBasisRente.Value = versorgungsWegBasisrente.getBruttobeitrag();
            neNettoBeitragBasisRente.Value = versorgungsWegBasisrente.getNettobeitrag();
            neBruttoRenteBasisrente.Value = versorgungsWegBasisrente.getBruttorente();
            neNettoRenteBasisrente.Value = versorgungsWegBasisrente.getNettorente();

            // klassische RV
            if (szenario.getProduktauswahl() == Produktvergleichsauswahl.KONTAKTKOSTEN)
            {
                neNettorenditeKlassischeRV.Value = versorgungswegKlassischeRente.getNettorendite();
            }
            else
            {
                neNettorenditeKlassischeRV.Value = versorgungswegKlassischeRente.getWirkungsgrad();
            }

            neBruttoBeitragKlassischeRV.Value = versorgungswegKlassischeRente.getBruttobeitrag();
            neNettoBeitragKlassischeRV.Value = versorgungswegKlassischeRente.getNettobeitrag();
	        neBruttoRentePrivateRente.Value = versorgungswegKlassischeRente.getBruttorente();
	        neNettoRentePrivateRente.Value = versorgungswegKlassischeRente.getNettorente();

	        // The payout button and its label are shown or hidden together by one UI setting. The
	        // setting is read on every refresh, so a change applies on the next DataUpdated.
	        btnRenteErfassen.Visible = (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung());	 
            // label8 is the caption of btnRenteErfassen, so the two always share one visibility.
            label8.Visible = (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung());	 
	 
            // With the tariff finder licensed, both buttons follow the user's activation setting.
            // Only btnTariffinderBasisrente is made visible in this branch;
            // btnTariffinderPrivateRente is never set visible here and keeps its designer value.
            if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder())
            {
                // lblTariffinder is the column header over both tariff buttons.
                lblTariffinder.Visible = true;
                btnTariffinderBasisrente.Visible = true;
                if (UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
                {
                    btnTariffinderBasisrente.Enabled = true;
                    btnTariffinderPrivateRente.Enabled = true;
                }
                else
                {
                    btnTariffinderBasisrente.Enabled = false;
                    btnTariffinderPrivateRente.Enabled = false;
                }
            }
            else
            {
                lblTariffinder.Visible = false;
                btnTariffinderBasisrente.Visible = false;
                btnTariffinderPrivateRente.Visible = false;
            }

            // Charts
            IListJN<IChartNettoRenditeAuswahlItem> charts = new ListJN<IChartNettoRenditeAuswahlItem>();
            // Basic pension first, private pension second. The chart receives the comparison
            // choice as well, so its bars match the rate column above.
            charts.add(versorgungsWegBasisrente);
            charts.add(versorgungswegKlassischeRente);
            cylinderColumnChart3DNettoRendite1.setData(charts, true, szenario.getProduktauswahl());

		}

        /// <summary>
        /// Führt die Eingabevalidierung durch und gibt ein Validierungsergebnis zurück!
        /// </summary>
        /// <returns></returns>
        public override ValidationErgebnis validateControl()
        {
            // Returns a new result with nothing added on every call. All numeric boxes on this
            // screen are read-only in the designer.
            return new ValidationErgebnis();
        }

        private void btnDetailAnalyse_Click(object sender, EventArgs e)
        {
            // Both options are analysed together here, while the per-row detail buttons go through
            // showDetailAnalyse with one option each.
            IListJN<VersorgungswegRente> versorgungswege = new ListJN<VersorgungswegRente>();
            versorgungswege.add(versorgungsWegBasisrente);
            versorgungswege.add(versorgungswegKlassischeRente);

            // Both pension options are passed together. The empty capital list means this analysis
            // covers annuity products only.
            DetailAnalyseRentenprodukte detailAnalyse = new DetailAnalyseRentenprodukte(versorgungswege, false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, new ListJN<VersorgungswegKapital>(), false, true, true);

            // Modal with this control as owner; the form is disposed right after it closes.
            detailAnalyse.ShowDialog(this);
            detailAnalyse.Dispose();
        }

        protected virtual void btnVorsorgeaufwendungen_Click(object sender, EventArgs e)
        {
            // Shows the wait cursor while the expense input and the time data are built.
            this.Cursor = Cursors.WaitCursor;

            // VSA holen, berechnen
            InputVorsorgeaufwendungen inputVorsorgeaufwendungen = new InputVorsorgeaufwendungen(Kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.BASISRENTE);

            // _________________ Input/ Service Zeitdaten _____________________

            // Zeitdaten holen
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(versorgungsWegBasisrente.getVersicherungsbeginnVI(), 
	            versorgungsWegBasisrente.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);

            // The time data span the basic pension's insurance start to its retirement year, using
            // the configured number of saving years and yearly payments. The next step passes this
            // service's end-year start date and payment count to the basic pension to get the
            // current year's contribution.
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);

            // Beitrag aus der Basisrente holen
            inputVorsorgeaufwendungen.setSparleistungBasisrente(versorgungsWegBasisrente.getSparleistungAktuellesJahrAsBetrag(
                zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()));
            
            // Ansicht holen
            VorsorgeaufwendungenScreenNeu vsa = new VorsorgeaufwendungenScreenNeu(inputVorsorgeaufwendungen, false, true, null);
            // The title comes from the shared text provider for the basic-pension variant of the
            // expense screen.
            vsa.Titel = VorsorgeaufwendungenTexte.varTitelBasisrente();

            // The wait cursor is reset before the dialog opens, so it covers only the setup and
            // calculation. An exception before this line leaves the wait cursor showing.
            this.Cursor = Cursors.Default;
            
            // Modal with this control as owner; this handler does not refresh the screen
            // afterwards.
            vsa.ShowDialog(this);

        }
        
	    private void btnInfoKlassischeRente_Click(object sender, EventArgs e)
	    {
            // The info box is opened with the private pension's own name as its title; the key
            // picks the text.
            openInfoBox("InfoVersorgungsWegRentenPrivateRente", versorgungswegKlassischeRente.getName(), "Info Renten");
	    }

	    private void btnInfoBasisrente_Click(object sender, EventArgs e)
	    {
            openInfoBox("InfoVersorgungsWegRentenBasisrente", versorgungsWegBasisrente.getName(), "Info Renten");
	    }

	    protected virtual void btnBasisrenteRechner_Click(object sender, EventArgs e)
	    {
            // Uses the same arguments as the basic-pension branch of btnBeitragsErfassung_Click,
            // so both routes open the same form. The info key is the one btnHoechstbeitrag also
            // passes.
            ErfassungBasisrente form = new ErfassungBasisrente(versorgungsWegBasisrente, true, true, true, true, true, true, "InfoKuerzungsbetrag");
            form.ShowDialog(this);
        }

        protected virtual void btnKlassischeRenteRechner_Click(object sender, EventArgs e)
        {
            // Uses the same arguments as the private-pension branch of btnBeitragsErfassung_Click.
            ErfassungPrivateRente form = new ErfassungPrivateRente(versorgungswegKlassischeRente, true, true, true);
            form.ShowDialog(this);
        }

        protected virtual void btnHoechstbeitrag_Click(object sender, EventArgs e)
        {
            // The info form is opened on the basic pension with the same info key as the entry
            // form.
            InfoBasisrenteHoechstBeitrag form = new InfoBasisrenteHoechstBeitrag(versorgungsWegBasisrente, "InfoKuerzungsbetrag", false);
            form.ShowDialog(this);
        }

        protected virtual void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            IListJN<VersorgungswegRente> versorgungswege = new ListJN<VersorgungswegRente>();
            versorgungswege.add(versorgungsWegBasisrente);
            versorgungswege.add(versorgungswegKlassischeRente);

            // The dialog lets the user pick which of the two options to edit. The choice is read
            // after it closes.
            Beitragserfassung erfassung = new Beitragserfassung(versorgungswege);
            DialogResult returnValue = erfassung.ShowDialog(this);
            // Disposing before getVersorgungswegGewaehlt is called still works here because the
            // selection is read from the dialog object, not from its window.
            erfassung.Dispose();

            // Cancel or any result other than OK ends here without opening an entry form.
            if (returnValue != DialogResult.OK)
                return;

            // Basisrente wurde gewählt
            if (erfassung.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
            {
                // The form is opened on this screen's basic-pension field rather than on the
                // object the dialog returned.
                ErfassungBasisrente basisrente = new ErfassungBasisrente(versorgungsWegBasisrente, true, true, true, true, true, true, "InfoKuerzungsbetrag"); 
                basisrente.ShowDialog(this);
            }
            else
            {
                // Any choice that is not a VersorgungsWegBasisrente, including null, lands here
                // and opens the private-pension form.
                ErfassungPrivateRente privateRente = new ErfassungPrivateRente(versorgungswegKlassischeRente, true, true, true);
                privateRente.ShowDialog(this);
            } 
        }
        
        /// <summary>
        /// components holds the binding source, both tooltips and the flow layout manager created
        /// in InitializeComponent, so they are released here.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void btnDetailBasisrente_Click(object sender, EventArgs e)
        {
            // The per-row detail buttons pass a pension type; the matching option is looked up in
            // showDetailAnalyse.
            this.showDetailAnalyse(Rententyp.BASISRENTE);
        }

        private void btnDetailsPrivateRente_Click(object sender, EventArgs e)
        {
            this.showDetailAnalyse(Rententyp.PRIVATE_RENTE_KLASSISCH);
        }

        /// <summary>
        /// Zeigt die Detailanalyse des Rententypen
        /// </summary>
        /// <param name="rententyp"></param>
        private void showDetailAnalyse(Rententyp rententyp)
        {
            // The option is fetched from the scenario again instead of from the cached fields. For
            // BASISRENTE the list holds just the basic pension.
            IListJN<VersorgungswegRente> versorgungswege = new ListJN<VersorgungswegRente>();
            // Any other pension type adds nothing, and the analysis then opens with an empty list.
            switch (rententyp)
            {
                case Rententyp.BASISRENTE:
                    versorgungswege.add(szenario.getVersorgungsWegBasisrente());
                    break;
                case Rententyp.PRIVATE_RENTE_KLASSISCH:
                    versorgungswege.add(szenario.getVersorgungswegKlassischeRente());
                    break;
                default:
                    break;
            }

            // Uses the same constructor arguments as btnDetailAnalyse_Click, only with a one-item
            // list.
            DetailAnalyseRentenprodukte detailAnalyse = new DetailAnalyseRentenprodukte(versorgungswege, false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, new ListJN<VersorgungswegKapital>(), false, true, true);
            detailAnalyse.ShowDialog(this);
            detailAnalyse.Dispose();
        }

        /// <summary>
        /// Erfassung der Ablaufleistung/ Rente
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnRenteErfassen_Click(object sender, EventArgs e)
        {
            IListJN<VersorgungswegRente> versorgungswege = new ListJN<VersorgungswegRente>();
            versorgungswege.add(versorgungsWegBasisrente);
            versorgungswege.add(versorgungswegKlassischeRente);

            Beitragserfassung erfassung = new Beitragserfassung(versorgungswege);
            // The dialog used for choosing contributions is reused here with a different title.
            erfassung.lblTitel.Text = "Erfassung Ablaufleistung/Rente";
            DialogResult returnValue = erfassung.ShowDialog(this);
            erfassung.Dispose();

            if (returnValue != DialogResult.OK)
                return;

            // Erfassung Vorgabewerte starten
            ErfassungVorgabewerte erf = new ErfassungVorgabewerte(erfassung.getVersorgungswegGewaehlt(), true, true);
            // The chosen option goes to the default-value form whatever its type, unlike
            // btnBeitragsErfassung_Click, which branches on the type.
            erf.ShowDialog(this);

            // Only this entry dialog refreshes the screen afterwards; the other edit dialogs
            // return without calling DataUpdated.
            DataUpdated();
        }
	    
        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
	        // ValueChanged can fire with a null Value, for example while the binding is empty or
	        // being reset; the cast below would fail on null, so those events are ignored.
	        if (cbProduktauswahl.Value == null)
		        return;

	        // The cast works because the combo's ValueMember is the Key of the bound enum/text
	        // pairs.
	        szenario.setProduktauswahl((Produktvergleichsauswahl) cbProduktauswahl.Value);
	        // Refreshes everything after the selection changes, since the rate column, the labels
	        // and the chart all depend on the product choice. When this runs inside DataUpdated
	        // itself, the updating flag turns the call into a no-op.
	        DataUpdated();
        }

        /// <summary>
        /// Button für die Anzeige des InfoTextes hinter dem Nettorenditvergleich
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnInfoWirkungsgrad_Click(object sender, EventArgs e)
        {
            // Only WIRKUNGSGRAD shows the efficiency info; every other selection shows the
            // after-tax yield text.
            if (szenario.getProduktauswahl() == Produktvergleichsauswahl.WIRKUNGSGRAD)
            {
                // This check is the reverse of the rate-column rule: the column tests for
                // KONTAKTKOSTEN, the info text tests for WIRKUNGSGRAD.
                this.openInfoBox("InfoEmpfehlungWirkungsgrad", "Wirkungsgrad", "Info Wirkungsgrad");
            }
            else
            {
                this.openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Info Rendite nach Steuer");
            }
        }

	    private void btnTariffinderBasisrente_Click(object sender, EventArgs e)
	    {
            // Tariffinderrating anzeigen
            IInputTarifFinder inputFinder = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.BASISRENTE, false);
            // The finder is built from the scenario's tariff list for the basic pension only.
            TariffinderService tarifService = new TariffinderService(inputFinder);

            // The rating dialog opens only when the finder returns at least one tariff for this
            // pension type. Otherwise a message names the selected product.
            if (tarifService.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
            {
                // The rating dialog gets the pension type and the base controller and opens
                // without an owner window.
                TariffinderRating rating = new TariffinderRating(Rententyp.BASISRENTE, baseController);
                rating.ShowDialog();
            }
            else
            {
                // The message uses the untruncated product name of the basic pension.
                CustomMessageBox msgBox = new CustomMessageBox(
                    string.Format("Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden.",
                                  versorgungsWegBasisrente.getProdukt()), "Tariffinder");
                msgBox.ShowDialog();
            }
		

	    }

	    private void btnTariffinderPrivateRente_Click(object sender, EventArgs e)
	    {
            // Tariffinderrating anzeigen
            IInputTarifFinder inputFinder = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), 
                Rententyp.PRIVATE_RENTE_KLASSISCH, false);
            TariffinderService tarifService = new TariffinderService(inputFinder);

            // Same rule as the basic pension: the rating opens only when at least one tariff
            // exists, otherwise the message names the private pension's product.
            if (tarifService.getOutputTarifFinder().getMaxAnzahlTarife() > 0)
            {
                TariffinderRating rating = new TariffinderRating(Rententyp.PRIVATE_RENTE_KLASSISCH, baseController);
                rating.ShowDialog();
            }
            else
            {
                CustomMessageBox msgBox = new CustomMessageBox(
                    string.Format("Zu dem von Ihnen ausgewählten Versorgungsweg {0} ist kein Rating vorhanden.",
                                  versorgungswegKlassischeRente.getProdukt()), "Tariffinder");
                msgBox.ShowDialog();
            }
	    }


        private void calcInflation_Click(object sender, EventArgs e)
        {
            // The inflation form takes no input from this screen and opens without an owner
            // window.
            ErfassungInflation form = new ErfassungInflation();
            form.ShowDialog();
        }

    #region Windows Form Designer generated code

        /// <summary>
        /// components is created first because the binding source, both tooltips and the flow
        /// layout manager are built on it. The combo's ValueChanged is wired to
        /// cbProduktauswahl_SelectedIndexChanged, and the flow layout manager stacks the two
        /// product rows in flowLayoutPanel1's client area with a 4-pixel gap.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            grpBerechnungsVorgaben = new UltraGroupBox();
            calcInflation = new CalcButton();
            label6 = new UltraLabel();
            btnInfoWirkungsgrad = new InfoButton();
            cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            bindingProduktauswahl = new BindingSource(components);
            btnRenteErfassen = new CalcButton();
            label8 = new UltraLabel();
            btnBeitragsErfassung = new CalcButton();
            label7 = new UltraLabel();
            btnHoechstbeitrag = new DetailButton();
            neMaximalerJahresBeitrag = new Common_UI.Components.Input.CurrencyInput();
            lblMaximalerJahresbeitrag = new UltraLabel();
            grpVergleichNettorendite = new UltraGroupBox();
            panel2 = new UltraPanel();
            cylinderColumnChart3DNettoRendite1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite();
            panel1 = new UltraPanel();
            flowLayoutPanel1 = new UltraPanel();
            pnlBasisrente = new UltraPanel();
            btnTariffinderBasisrente = new TariffinderButton();
            btnDetailBasisrente = new DetailButton();
            neNettoRenteBasisrente = new Common_UI.Components.Input.CurrencyInput();
            neBruttoRenteBasisrente = new Common_UI.Components.Input.CurrencyInput();
            btnBasisrenteRechner = new CalcButton();
            btnInfoBasisrente = new InfoButton();
            neNettoBeitragBasisRente = new Common_UI.Components.Input.CurrencyInput();
            neBruttoBeitragBasisRente = new Common_UI.Components.Input.CurrencyInput();
            neNettorenditeBasisrente = new Common_UI.Components.Input.PercentageInput();
            lblBasisrente = new UltraLabel();
            pnlPrivateRente = new UltraPanel();
            btnTariffinderPrivateRente = new TariffinderButton();
            btnDetailsPrivateRente = new DetailButton();
            neNettoRentePrivateRente = new Common_UI.Components.Input.CurrencyInput();
            neBruttoRentePrivateRente = new Common_UI.Components.Input.CurrencyInput();
            btnKlassischeRenteRechner = new CalcButton();
            btnInfoKlassischeRente = new InfoButton();
            neNettoBeitragKlassischeRV = new Common_UI.Components.Input.CurrencyInput();
            neBruttoBeitragKlassischeRV = new Common_UI.Components.Input.CurrencyInput();
            neNettorenditeKlassischeRV = new Common_UI.Components.Input.PercentageInput();
            lblPrivateRente = new UltraLabel();
            lblTariffinder = new UltraLabel();
            lblProduktvergleich = new UltraLabel();
            label9 = new UltraLabel();
            lblBruttoRente = new UltraLabel();
            lblNettorente = new UltraLabel();
            label3 = new UltraLabel();
            lblProdukt = new UltraLabel();
            lblBruttobeitrag = new UltraLabel();
            lblNettobeitrag = new UltraLabel();
            grpDetailanalyseInfo = new UltraGroupBox();
            btnVorsorgeaufwendungen = new DetailButton();
            label2 = new UltraLabel();
            btnDetailAnalyse = new DetailButton();
            lblInfoTextDetailanalysen = new UltraLabel();
            toolTipBasisrente = new ToolTip(components);
            toolTipPrivateRente = new ToolTip(components);
            ultraFlowLayoutManager1 = new UltraFlowLayoutManager(components);
            ((ISupportInitialize)grpBerechnungsVorgaben).BeginInit();
            grpBerechnungsVorgaben.SuspendLayout();
            ((ISupportInitialize)cbProduktauswahl).BeginInit();
            ((ISupportInitialize)bindingProduktauswahl).BeginInit();
            ((ISupportInitialize)neMaximalerJahresBeitrag).BeginInit();
            ((ISupportInitialize)grpVergleichNettorendite).BeginInit();
            grpVergleichNettorendite.SuspendLayout();
            panel2.ClientArea.SuspendLayout();
            panel2.SuspendLayout();
            ((ISupportInitialize)cylinderColumnChart3DNettoRendite1).BeginInit();
            panel1.ClientArea.SuspendLayout();
            panel1.SuspendLayout();
            flowLayoutPanel1.ClientArea.SuspendLayout();
            flowLayoutPanel1.SuspendLayout();
            pnlBasisrente.ClientArea.SuspendLayout();
            pnlBasisrente.SuspendLayout();
            ((ISupportInitialize)neNettoRenteBasisrente).BeginInit();
            ((ISupportInitialize)neBruttoRenteBasisrente).BeginInit();
            ((ISupportInitialize)neNettoBeitragBasisRente).BeginInit();
            ((ISupportInitialize)neBruttoBeitragBasisRente).BeginInit();
            ((ISupportInitialize)neNettorenditeBasisrente).BeginInit();
            pnlPrivateRente.ClientArea.SuspendLayout();
            pnlPrivateRente.SuspendLayout();
            ((ISupportInitialize)neNettoRentePrivateRente).BeginInit();
            ((ISupportInitialize)neBruttoRentePrivateRente).BeginInit();
            ((ISupportInitialize)neNettoBeitragKlassischeRV).BeginInit();
            ((ISupportInitialize)neBruttoBeitragKlassischeRV).BeginInit();
            ((ISupportInitialize)neNettorenditeKlassischeRV).BeginInit();
            ((ISupportInitialize)grpDetailanalyseInfo).BeginInit();
            grpDetailanalyseInfo.SuspendLayout();
            ((ISupportInitialize)ultraFlowLayoutManager1).BeginInit();
            SuspendLayout();
            // 
            // grpBerechnungsVorgaben
            // 
            grpBerechnungsVorgaben.Controls.Add(calcInflation);
            grpBerechnungsVorgaben.Controls.Add(label6);
            grpBerechnungsVorgaben.Controls.Add(btnInfoWirkungsgrad);
            grpBerechnungsVorgaben.Controls.Add(cbProduktauswahl);
            grpBerechnungsVorgaben.Controls.Add(btnRenteErfassen);
            grpBerechnungsVorgaben.Controls.Add(label8);
            grpBerechnungsVorgaben.Controls.Add(btnBeitragsErfassung);
            grpBerechnungsVorgaben.Controls.Add(label7);
            grpBerechnungsVorgaben.Controls.Add(btnHoechstbeitrag);
            grpBerechnungsVorgaben.Controls.Add(neMaximalerJahresBeitrag);
            grpBerechnungsVorgaben.Controls.Add(lblMaximalerJahresbeitrag);
            grpBerechnungsVorgaben.Location = new System.Drawing.Point(19, 14);
            grpBerechnungsVorgaben.Margin = new System.Windows.Forms.Padding(15, 20, 15, 20);
            grpBerechnungsVorgaben.Name = "grpBerechnungsVorgaben";
            grpBerechnungsVorgaben.Size = new System.Drawing.Size(786, 107);
            grpBerechnungsVorgaben.TabIndex = 0;
            grpBerechnungsVorgaben.Text = "Berechnungsvorgaben";
            // 
            // calcInflation
            // 
            appearance1.BackColor = System.Drawing.Color.Blue;
            appearance1.ForeColor = System.Drawing.Color.Blue;
            calcInflation.Appearance = appearance1;
            calcInflation.BackColorInternal = System.Drawing.Color.Blue;
            calcInflation.ForeColor = System.Drawing.Color.Blue;
            calcInflation.Location = new System.Drawing.Point(581, 17);
            calcInflation.Name = "calcInflation";
            calcInflation.Size = new System.Drawing.Size(22, 22);
            calcInflation.TabIndex = 309;
            calcInflation.TabStop = false;
            calcInflation.Tag = "calcButton";
            calcInflation.Click += new EventHandler(calcInflation_Click);
            // 
            // label6
            // 
            label6.Location = new System.Drawing.Point(386, 17);
            label6.Name = "label6";
            label6.Size = new System.Drawing.Size(152, 22);
            label6.TabIndex = 308;
            label6.Text = "Produktvergleich mittels";
            // 
            // btnInfoWirkungsgrad
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            btnInfoWirkungsgrad.Appearance = appearance2;
            btnInfoWirkungsgrad.BackColorInternal = System.Drawing.Color.Red;
            btnInfoWirkungsgrad.ForeColor = System.Drawing.Color.Red;
            btnInfoWirkungsgrad.Location = new System.Drawing.Point(554, 17);
            btnInfoWirkungsgrad.Name = "btnInfoWirkungsgrad";
            btnInfoWirkungsgrad.Size = new System.Drawing.Size(22, 22);
            btnInfoWirkungsgrad.TabIndex = 304;
            btnInfoWirkungsgrad.TabStop = false;
            btnInfoWirkungsgrad.Tag = "infoButton";
            btnInfoWirkungsgrad.Click += new EventHandler(btnInfoWirkungsgrad_Click);
            // 
            // cbProduktauswahl
            // 
            cbProduktauswahl.DataSource = bindingProduktauswahl;
            cbProduktauswahl.DisplayMember = "Value";
            cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            cbProduktauswahl.Location = new System.Drawing.Point(609, 17);
            cbProduktauswahl.Name = "cbProduktauswahl";
            cbProduktauswahl.Size = new System.Drawing.Size(160, 21);
            cbProduktauswahl.TabIndex = 1;
            cbProduktauswahl.ValueMember = "Key";
            cbProduktauswahl.ValueChanged += new EventHandler(cbProduktauswahl_SelectedIndexChanged);
            // 
            // bindingProduktauswahl
            // 
            bindingProduktauswahl.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // btnRenteErfassen
            // 
            appearance3.BackColor = System.Drawing.Color.Blue;
            appearance3.ForeColor = System.Drawing.Color.Blue;
            btnRenteErfassen.Appearance = appearance3;
            btnRenteErfassen.BackColorInternal = System.Drawing.Color.Blue;
            btnRenteErfassen.ForeColor = System.Drawing.Color.Blue;
            btnRenteErfassen.Location = new System.Drawing.Point(218, 75);
            btnRenteErfassen.Name = "btnRenteErfassen";
            btnRenteErfassen.Size = new System.Drawing.Size(152, 25);
            btnRenteErfassen.TabIndex = 298;
            btnRenteErfassen.TabStop = false;
            btnRenteErfassen.Tag = "calcButtonBig";
            btnRenteErfassen.Text = "Ablaufleistung/Rente";
            btnRenteErfassen.Click += new EventHandler(btnRenteErfassen_Click);
            // 
            // label8
            // 
            label8.Location = new System.Drawing.Point(8, 75);
            label8.Name = "label8";
            label8.Size = new System.Drawing.Size(188, 25);
            label8.TabIndex = 299;
            label8.Text = "Ablaufleistung/Rente anpassen?";
            // 
            // btnBeitragsErfassung
            // 
            appearance4.BackColor = System.Drawing.Color.Blue;
            appearance4.ForeColor = System.Drawing.Color.Blue;
            btnBeitragsErfassung.Appearance = appearance4;
            btnBeitragsErfassung.BackColorInternal = System.Drawing.Color.Blue;
            btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            btnBeitragsErfassung.Location = new System.Drawing.Point(218, 43);
            btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            btnBeitragsErfassung.Size = new System.Drawing.Size(152, 25);
            btnBeitragsErfassung.TabIndex = 288;
            btnBeitragsErfassung.TabStop = false;
            btnBeitragsErfassung.Tag = "calcButtonBig";
            btnBeitragsErfassung.Text = "Beitragsvorgabe";
            btnBeitragsErfassung.Click += new EventHandler(btnBeitragsErfassung_Click);
            // 
            // label7
            // 
            label7.Location = new System.Drawing.Point(8, 44);
            label7.Name = "label7";
            label7.Size = new System.Drawing.Size(188, 25);
            label7.TabIndex = 297;
            label7.Text = "Beiträge anpassen?";
            // 
            // btnHoechstbeitrag
            // 
            appearance5.BackColor = System.Drawing.Color.Green;
            appearance5.ForeColor = System.Drawing.Color.Green;
            btnHoechstbeitrag.Appearance = appearance5;
            btnHoechstbeitrag.BackColorInternal = System.Drawing.Color.Green;
            btnHoechstbeitrag.ForeColor = System.Drawing.Color.Green;
            btnHoechstbeitrag.Location = new System.Drawing.Point(257, 17);
            btnHoechstbeitrag.Name = "btnHoechstbeitrag";
            btnHoechstbeitrag.Size = new System.Drawing.Size(22, 22);
            btnHoechstbeitrag.TabIndex = 294;
            btnHoechstbeitrag.TabStop = false;
            btnHoechstbeitrag.Tag = "detailButton";
            btnHoechstbeitrag.Click += new EventHandler(btnHoechstbeitrag_Click);
            // 
            // neMaximalerJahresBeitrag
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            neMaximalerJahresBeitrag.Appearance = appearance6;
            neMaximalerJahresBeitrag.AutoSize = false;
            neMaximalerJahresBeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neMaximalerJahresBeitrag.Location = new System.Drawing.Point(283, 17);
            neMaximalerJahresBeitrag.MaskInput = "{currency:-9.2}";
            neMaximalerJahresBeitrag.Name = "neMaximalerJahresBeitrag";
            neMaximalerJahresBeitrag.PromptChar = ' ';
            neMaximalerJahresBeitrag.ReadOnly = true;
            neMaximalerJahresBeitrag.Size = new System.Drawing.Size(87, 22);
            neMaximalerJahresBeitrag.TabIndex = 11;
            neMaximalerJahresBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neMaximalerJahresBeitrag.TabStop = false;
            // 
            // lblMaximalerJahresbeitrag
            // 
            lblMaximalerJahresbeitrag.Location = new System.Drawing.Point(8, 17);
            lblMaximalerJahresbeitrag.Name = "lblMaximalerJahresbeitrag";
            lblMaximalerJahresbeitrag.Size = new System.Drawing.Size(188, 22);
            lblMaximalerJahresbeitrag.TabIndex = 10;
            lblMaximalerJahresbeitrag.Text = "Max. Beitrag 2006 (Basisrente)";
            // 
            // grpVergleichNettorendite
            // 
            grpVergleichNettorendite.Controls.Add(panel2);
            grpVergleichNettorendite.Controls.Add(panel1);
            grpVergleichNettorendite.Location = new System.Drawing.Point(19, 125);
            grpVergleichNettorendite.Name = "grpVergleichNettorendite";
            grpVergleichNettorendite.Padding = new System.Windows.Forms.Padding(5);
            grpVergleichNettorendite.Size = new System.Drawing.Size(786, 340);
            grpVergleichNettorendite.TabIndex = 7;
            grpVergleichNettorendite.Text = "Produktvergleich";
            // 
            // panel2
            // 
            panel2.ClientArea.Controls.Add(cylinderColumnChart3DNettoRendite1);
            panel2.Location = new System.Drawing.Point(0, 125);
            panel2.Name = "panel2";
            panel2.Padding = new System.Windows.Forms.Padding(5);
            panel2.Size = new System.Drawing.Size(786, 211);
            panel2.TabIndex = 289;
            // 
            // cylinderColumnChart3DNettoRendite1
            // 
            cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(255, 248, 220);
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(255, 248, 220);
            cylinderColumnChart3DNettoRendite1.Axis.PE = paintElement1;
            cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Visible = true;
            cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.X.Visible = true;
            cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Visible = true;
            cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.X2.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Visible = true;
            cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Y.Visible = true;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Visible = true;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Y2.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.ItemFormatString = "";
            cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Visible = true;
            cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Z.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.ItemFormatString = "";
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Visible = true;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.AlphaLevel = (byte)255;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Visible = false;
            cylinderColumnChart3DNettoRendite1.Axis.Z2.Visible = false;
            cylinderColumnChart3DNettoRendite1.BackgroundImageLayout = ImageLayout.Center;
            cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = (byte)150;
            cylinderColumnChart3DNettoRendite1.Location = new System.Drawing.Point(159, 4);
            cylinderColumnChart3DNettoRendite1.Name = "cylinderColumnChart3DNettoRendite1";
            cylinderColumnChart3DNettoRendite1.Size = new System.Drawing.Size(490, 207);
            cylinderColumnChart3DNettoRendite1.TabIndex = 288;
            // 
            // panel1
            // 
            panel1.ClientArea.Controls.Add(flowLayoutPanel1);
            panel1.ClientArea.Controls.Add(lblTariffinder);
            panel1.ClientArea.Controls.Add(lblProduktvergleich);
            panel1.ClientArea.Controls.Add(label9);
            panel1.ClientArea.Controls.Add(lblBruttoRente);
            panel1.ClientArea.Controls.Add(lblNettorente);
            panel1.ClientArea.Controls.Add(label3);
            panel1.ClientArea.Controls.Add(lblProdukt);
            panel1.ClientArea.Controls.Add(lblBruttobeitrag);
            panel1.ClientArea.Controls.Add(lblNettobeitrag);
            panel1.Location = new System.Drawing.Point(0, 19);
            panel1.Name = "panel1";
            panel1.Size = new System.Drawing.Size(786, 104);
            panel1.TabIndex = 288;
            // 
            // flowLayoutPanel1
            // 
            flowLayoutPanel1.ClientArea.Controls.Add(pnlBasisrente);
            flowLayoutPanel1.ClientArea.Controls.Add(pnlPrivateRente);
            flowLayoutPanel1.Location = new System.Drawing.Point(0, 48);
            flowLayoutPanel1.Name = "flowLayoutPanel1";
            flowLayoutPanel1.Size = new System.Drawing.Size(786, 55);
            flowLayoutPanel1.TabIndex = 8;
            // 
            // pnlBasisrente
            // 
            pnlBasisrente.ClientArea.Controls.Add(btnTariffinderBasisrente);
            pnlBasisrente.ClientArea.Controls.Add(btnDetailBasisrente);
            pnlBasisrente.ClientArea.Controls.Add(neNettoRenteBasisrente);
            pnlBasisrente.ClientArea.Controls.Add(neBruttoRenteBasisrente);
            pnlBasisrente.ClientArea.Controls.Add(btnBasisrenteRechner);
            pnlBasisrente.ClientArea.Controls.Add(btnInfoBasisrente);
            pnlBasisrente.ClientArea.Controls.Add(neNettoBeitragBasisRente);
            pnlBasisrente.ClientArea.Controls.Add(neBruttoBeitragBasisRente);
            pnlBasisrente.ClientArea.Controls.Add(neNettorenditeBasisrente);
            pnlBasisrente.ClientArea.Controls.Add(lblBasisrente);
            pnlBasisrente.Location = new System.Drawing.Point(4, 4);
            pnlBasisrente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlBasisrente.Name = "pnlBasisrente";
            pnlBasisrente.Size = new System.Drawing.Size(778, 22);
            pnlBasisrente.TabIndex = 8;
            // 
            // btnTariffinderBasisrente
            // 
            appearance7.BackColor = System.Drawing.Color.Yellow;
            appearance7.ForeColor = System.Drawing.Color.Yellow;
            btnTariffinderBasisrente.Appearance = appearance7;
            btnTariffinderBasisrente.BackColorInternal = System.Drawing.Color.Yellow;
            btnTariffinderBasisrente.ForeColor = System.Drawing.Color.Yellow;
            btnTariffinderBasisrente.Location = new System.Drawing.Point(733, 0);
            btnTariffinderBasisrente.Name = "btnTariffinderBasisrente";
            btnTariffinderBasisrente.Size = new System.Drawing.Size(22, 22);
            btnTariffinderBasisrente.TabIndex = 314;
            btnTariffinderBasisrente.TabStop = false;
            btnTariffinderBasisrente.Tag = "tariffinderButton";
            btnTariffinderBasisrente.Click += new EventHandler(btnTariffinderBasisrente_Click);
            // 
            // btnDetailBasisrente
            // 
            appearance8.BackColor = System.Drawing.Color.Green;
            appearance8.ForeColor = System.Drawing.Color.Green;
            btnDetailBasisrente.Appearance = appearance8;
            btnDetailBasisrente.BackColorInternal = System.Drawing.Color.Green;
            btnDetailBasisrente.ForeColor = System.Drawing.Color.Green;
            btnDetailBasisrente.Location = new System.Drawing.Point(678, 0);
            btnDetailBasisrente.Name = "btnDetailBasisrente";
            btnDetailBasisrente.Size = new System.Drawing.Size(22, 22);
            btnDetailBasisrente.TabIndex = 313;
            btnDetailBasisrente.TabStop = false;
            btnDetailBasisrente.Tag = "detailButton";
            btnDetailBasisrente.Click += new EventHandler(btnDetailBasisrente_Click);
            // 
            // neNettoRenteBasisrente
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            neNettoRenteBasisrente.Appearance = appearance9;
            neNettoRenteBasisrente.AutoSize = false;
            neNettoRenteBasisrente.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neNettoRenteBasisrente.Location = new System.Drawing.Point(526, 0);
            neNettoRenteBasisrente.MaskInput = "{currency:-9.2}";
            neNettoRenteBasisrente.Name = "neNettoRenteBasisrente";
            neNettoRenteBasisrente.PromptChar = ' ';
            neNettoRenteBasisrente.ReadOnly = true;
            neNettoRenteBasisrente.Size = new System.Drawing.Size(82, 22);
            neNettoRenteBasisrente.TabIndex = 312;
            neNettoRenteBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neNettoRenteBasisrente.TabStop = false;
            // 
            // neBruttoRenteBasisrente
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            neBruttoRenteBasisrente.Appearance = appearance10;
            neBruttoRenteBasisrente.AutoSize = false;
            neBruttoRenteBasisrente.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neBruttoRenteBasisrente.Location = new System.Drawing.Point(433, 0);
            neBruttoRenteBasisrente.MaskInput = "{currency:-9.2}";
            neBruttoRenteBasisrente.Name = "neBruttoRenteBasisrente";
            neBruttoRenteBasisrente.PromptChar = ' ';
            neBruttoRenteBasisrente.ReadOnly = true;
            neBruttoRenteBasisrente.Size = new System.Drawing.Size(82, 22);
            neBruttoRenteBasisrente.TabIndex = 311;
            neBruttoRenteBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neBruttoRenteBasisrente.TabStop = false;
            // 
            // btnBasisrenteRechner
            // 
            appearance11.BackColor = System.Drawing.Color.Blue;
            appearance11.ForeColor = System.Drawing.Color.Blue;
            btnBasisrenteRechner.Appearance = appearance11;
            btnBasisrenteRechner.BackColorInternal = System.Drawing.Color.Blue;
            btnBasisrenteRechner.ForeColor = System.Drawing.Color.Blue;
            btnBasisrenteRechner.Location = new System.Drawing.Point(217, 0);
            btnBasisrenteRechner.Name = "btnBasisrenteRechner";
            btnBasisrenteRechner.Size = new System.Drawing.Size(22, 22);
            btnBasisrenteRechner.TabIndex = 310;
            btnBasisrenteRechner.TabStop = false;
            btnBasisrenteRechner.Tag = "calcButton";
            btnBasisrenteRechner.Click += new EventHandler(btnBasisrenteRechner_Click);
            // 
            // btnInfoBasisrente
            // 
            appearance12.BackColor = System.Drawing.Color.Red;
            appearance12.ForeColor = System.Drawing.Color.Red;
            btnInfoBasisrente.Appearance = appearance12;
            btnInfoBasisrente.BackColorInternal = System.Drawing.Color.Red;
            btnInfoBasisrente.ForeColor = System.Drawing.Color.Red;
            btnInfoBasisrente.Location = new System.Drawing.Point(627, 0);
            btnInfoBasisrente.Name = "btnInfoBasisrente";
            btnInfoBasisrente.Size = new System.Drawing.Size(22, 22);
            btnInfoBasisrente.TabIndex = 309;
            btnInfoBasisrente.TabStop = false;
            btnInfoBasisrente.Tag = "infoButton";
            btnInfoBasisrente.Click += new EventHandler(btnInfoBasisrente_Click);
            // 
            // neNettoBeitragBasisRente
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            neNettoBeitragBasisRente.Appearance = appearance13;
            neNettoBeitragBasisRente.AutoSize = false;
            neNettoBeitragBasisRente.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neNettoBeitragBasisRente.Location = new System.Drawing.Point(339, 0);
            neNettoBeitragBasisRente.MaskInput = "{currency:-9.2}";
            neNettoBeitragBasisRente.Name = "neNettoBeitragBasisRente";
            neNettoBeitragBasisRente.PromptChar = ' ';
            neNettoBeitragBasisRente.ReadOnly = true;
            neNettoBeitragBasisRente.Size = new System.Drawing.Size(82, 22);
            neNettoBeitragBasisRente.TabIndex = 308;
            neNettoBeitragBasisRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neNettoBeitragBasisRente.TabStop = false;
            // 
            // neBruttoBeitragBasisRente
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            neBruttoBeitragBasisRente.Appearance = appearance14;
            neBruttoBeitragBasisRente.AutoSize = false;
            neBruttoBeitragBasisRente.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neBruttoBeitragBasisRente.Location = new System.Drawing.Point(245, 0);
            neBruttoBeitragBasisRente.MaskInput = "{currency:-9.2}";
            neBruttoBeitragBasisRente.Name = "neBruttoBeitragBasisRente";
            neBruttoBeitragBasisRente.PromptChar = ' ';
            neBruttoBeitragBasisRente.ReadOnly = true;
            neBruttoBeitragBasisRente.Size = new System.Drawing.Size(82, 22);
            neBruttoBeitragBasisRente.TabIndex = 307;
            neBruttoBeitragBasisRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neBruttoBeitragBasisRente.TabStop = false;
            // 
            // neNettorenditeBasisrente
            // 
            appearance15.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            neNettorenditeBasisrente.Appearance = appearance15;
            neNettorenditeBasisrente.AutoSize = false;
            neNettorenditeBasisrente.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neNettorenditeBasisrente.DataFilter = percentageDataFilter1;
            neNettorenditeBasisrente.Location = new System.Drawing.Point(141, 0);
            neNettorenditeBasisrente.Margin = new System.Windows.Forms.Padding(0);
            neNettorenditeBasisrente.MaskInput = "-nnn.nn\\%";
            neNettorenditeBasisrente.MaxValue = 100;
            neNettorenditeBasisrente.Name = "neNettorenditeBasisrente";
            neNettorenditeBasisrente.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            neNettorenditeBasisrente.PromptChar = ' ';
            neNettorenditeBasisrente.ReadOnly = true;
            neNettorenditeBasisrente.Size = new System.Drawing.Size(73, 22);
            neNettorenditeBasisrente.TabIndex = 306;
            neNettorenditeBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neNettorenditeBasisrente.TabStop = false;
            // 
            // lblBasisrente
            // 
            lblBasisrente.Location = new System.Drawing.Point(8, 0);
            lblBasisrente.Name = "lblBasisrente";
            lblBasisrente.Size = new System.Drawing.Size(131, 22);
            lblBasisrente.TabIndex = 2;
            lblBasisrente.Text = "Basisrente";
            // 
            // pnlPrivateRente
            // 
            pnlPrivateRente.ClientArea.Controls.Add(btnTariffinderPrivateRente);
            pnlPrivateRente.ClientArea.Controls.Add(btnDetailsPrivateRente);
            pnlPrivateRente.ClientArea.Controls.Add(neNettoRentePrivateRente);
            pnlPrivateRente.ClientArea.Controls.Add(neBruttoRentePrivateRente);
            pnlPrivateRente.ClientArea.Controls.Add(btnKlassischeRenteRechner);
            pnlPrivateRente.ClientArea.Controls.Add(btnInfoKlassischeRente);
            pnlPrivateRente.ClientArea.Controls.Add(neNettoBeitragKlassischeRV);
            pnlPrivateRente.ClientArea.Controls.Add(neBruttoBeitragKlassischeRV);
            pnlPrivateRente.ClientArea.Controls.Add(neNettorenditeKlassischeRV);
            pnlPrivateRente.ClientArea.Controls.Add(lblPrivateRente);
            pnlPrivateRente.Location = new System.Drawing.Point(5, 30);
            pnlPrivateRente.Margin = new System.Windows.Forms.Padding(0);
            pnlPrivateRente.Name = "pnlPrivateRente";
            pnlPrivateRente.Size = new System.Drawing.Size(776, 22);
            pnlPrivateRente.TabIndex = 8;
            // 
            // btnTariffinderPrivateRente
            // 
            appearance16.BackColor = System.Drawing.Color.Yellow;
            appearance16.ForeColor = System.Drawing.Color.Yellow;
            btnTariffinderPrivateRente.Appearance = appearance16;
            btnTariffinderPrivateRente.BackColorInternal = System.Drawing.Color.Yellow;
            btnTariffinderPrivateRente.ForeColor = System.Drawing.Color.Yellow;
            btnTariffinderPrivateRente.Location = new System.Drawing.Point(733, 0);
            btnTariffinderPrivateRente.Name = "btnTariffinderPrivateRente";
            btnTariffinderPrivateRente.Size = new System.Drawing.Size(22, 22);
            btnTariffinderPrivateRente.TabIndex = 316;
            btnTariffinderPrivateRente.TabStop = false;
            btnTariffinderPrivateRente.Tag = "tariffinderButton";
            btnTariffinderPrivateRente.Click += new EventHandler(btnTariffinderPrivateRente_Click);
            // 
            // btnDetailsPrivateRente
            // 
            appearance17.BackColor = System.Drawing.Color.Green;
            appearance17.ForeColor = System.Drawing.Color.Green;
            btnDetailsPrivateRente.Appearance = appearance17;
            btnDetailsPrivateRente.BackColorInternal = System.Drawing.Color.Green;
            btnDetailsPrivateRente.ForeColor = System.Drawing.Color.Green;
            btnDetailsPrivateRente.Location = new System.Drawing.Point(678, 0);
            btnDetailsPrivateRente.Name = "btnDetailsPrivateRente";
            btnDetailsPrivateRente.Size = new System.Drawing.Size(22, 22);
            btnDetailsPrivateRente.TabIndex = 315;
            btnDetailsPrivateRente.TabStop = false;
            btnDetailsPrivateRente.Tag = "detailButton";
            btnDetailsPrivateRente.Click += new EventHandler(btnDetailsPrivateRente_Click);
            // 
            // neNettoRentePrivateRente
            // 
            appearance18.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance18.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.None;
            neNettoRentePrivateRente.Appearance = appearance18;
            neNettoRentePrivateRente.AutoSize = false;
            neNettoRentePrivateRente.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neNettoRentePrivateRente.Location = new System.Drawing.Point(526, 0);
            neNettoRentePrivateRente.MaskInput = "{currency:-9.2}";
            neNettoRentePrivateRente.Name = "neNettoRentePrivateRente";
            neNettoRentePrivateRente.PromptChar = ' ';
            neNettoRentePrivateRente.ReadOnly = true;
            neNettoRentePrivateRente.Size = new System.Drawing.Size(82, 22);
            neNettoRentePrivateRente.TabIndex = 314;
            neNettoRentePrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neNettoRentePrivateRente.TabStop = false;
            // 
            // neBruttoRentePrivateRente
            // 
            appearance19.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance19.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.None;
            neBruttoRentePrivateRente.Appearance = appearance19;
            neBruttoRentePrivateRente.AutoSize = false;
            neBruttoRentePrivateRente.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neBruttoRentePrivateRente.Location = new System.Drawing.Point(433, 0);
            neBruttoRentePrivateRente.MaskInput = "{currency:-9.2}";
            neBruttoRentePrivateRente.Name = "neBruttoRentePrivateRente";
            neBruttoRentePrivateRente.PromptChar = ' ';
            neBruttoRentePrivateRente.ReadOnly = true;
            neBruttoRentePrivateRente.Size = new System.Drawing.Size(82, 22);
            neBruttoRentePrivateRente.TabIndex = 313;
            neBruttoRentePrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neBruttoRentePrivateRente.TabStop = false;
            // 
            // btnKlassischeRenteRechner
            // 
            appearance20.BackColor = System.Drawing.Color.Blue;
            appearance20.ForeColor = System.Drawing.Color.Blue;
            btnKlassischeRenteRechner.Appearance = appearance20;
            btnKlassischeRenteRechner.BackColorInternal = System.Drawing.Color.Blue;
            btnKlassischeRenteRechner.ForeColor = System.Drawing.Color.Blue;
            btnKlassischeRenteRechner.Location = new System.Drawing.Point(217, 0);
            btnKlassischeRenteRechner.Name = "btnKlassischeRenteRechner";
            btnKlassischeRenteRechner.Size = new System.Drawing.Size(22, 22);
            btnKlassischeRenteRechner.TabIndex = 312;
            btnKlassischeRenteRechner.TabStop = false;
            btnKlassischeRenteRechner.Tag = "calcButton";
            btnKlassischeRenteRechner.Click += new EventHandler(btnKlassischeRenteRechner_Click);
            // 
            // btnInfoKlassischeRente
            // 
            appearance21.BackColor = System.Drawing.Color.Red;
            appearance21.ForeColor = System.Drawing.Color.Red;
            btnInfoKlassischeRente.Appearance = appearance21;
            btnInfoKlassischeRente.BackColorInternal = System.Drawing.Color.Red;
            btnInfoKlassischeRente.ForeColor = System.Drawing.Color.Red;
            btnInfoKlassischeRente.Location = new System.Drawing.Point(627, 0);
            btnInfoKlassischeRente.Name = "btnInfoKlassischeRente";
            btnInfoKlassischeRente.Size = new System.Drawing.Size(22, 22);
            btnInfoKlassischeRente.TabIndex = 311;
            btnInfoKlassischeRente.TabStop = false;
            btnInfoKlassischeRente.Tag = "infoButton";
            btnInfoKlassischeRente.Click += new EventHandler(btnInfoKlassischeRente_Click);
            // 
            // neNettoBeitragKlassischeRV
            // 
            appearance22.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance22.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.None;
            neNettoBeitragKlassischeRV.Appearance = appearance22;
            neNettoBeitragKlassischeRV.AutoSize = false;
            neNettoBeitragKlassischeRV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neNettoBeitragKlassischeRV.Location = new System.Drawing.Point(339, 0);
            neNettoBeitragKlassischeRV.MaskInput = "{currency:-9.2}";
            neNettoBeitragKlassischeRV.Name = "neNettoBeitragKlassischeRV";
            neNettoBeitragKlassischeRV.PromptChar = ' ';
            neNettoBeitragKlassischeRV.ReadOnly = true;
            neNettoBeitragKlassischeRV.Size = new System.Drawing.Size(82, 22);
            neNettoBeitragKlassischeRV.TabIndex = 310;
            neNettoBeitragKlassischeRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neNettoBeitragKlassischeRV.TabStop = false;
            // 
            // neBruttoBeitragKlassischeRV
            // 
            appearance23.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance23.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance23.TextTrimming = Infragistics.Win.TextTrimming.None;
            neBruttoBeitragKlassischeRV.Appearance = appearance23;
            neBruttoBeitragKlassischeRV.AutoSize = false;
            neBruttoBeitragKlassischeRV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neBruttoBeitragKlassischeRV.Location = new System.Drawing.Point(245, 0);
            neBruttoBeitragKlassischeRV.MaskInput = "{currency:-9.2}";
            neBruttoBeitragKlassischeRV.Name = "neBruttoBeitragKlassischeRV";
            neBruttoBeitragKlassischeRV.PromptChar = ' ';
            neBruttoBeitragKlassischeRV.ReadOnly = true;
            neBruttoBeitragKlassischeRV.Size = new System.Drawing.Size(82, 22);
            neBruttoBeitragKlassischeRV.TabIndex = 309;
            neBruttoBeitragKlassischeRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neBruttoBeitragKlassischeRV.TabStop = false;
            // 
            // neNettorenditeKlassischeRV
            // 
            appearance24.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance24.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance24.TextTrimming = Infragistics.Win.TextTrimming.None;
            neNettorenditeKlassischeRV.Appearance = appearance24;
            neNettorenditeKlassischeRV.AutoSize = false;
            neNettorenditeKlassischeRV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neNettorenditeKlassischeRV.DataFilter = percentageDataFilter2;
            neNettorenditeKlassischeRV.Location = new System.Drawing.Point(141, 0);
            neNettorenditeKlassischeRV.Margin = new System.Windows.Forms.Padding(0);
            neNettorenditeKlassischeRV.MaskInput = "-nnn.nn\\%";
            neNettorenditeKlassischeRV.MaxValue = 100;
            neNettorenditeKlassischeRV.Name = "neNettorenditeKlassischeRV";
            neNettorenditeKlassischeRV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            neNettorenditeKlassischeRV.PromptChar = ' ';
            neNettorenditeKlassischeRV.ReadOnly = true;
            neNettorenditeKlassischeRV.Size = new System.Drawing.Size(73, 22);
            neNettorenditeKlassischeRV.TabIndex = 308;
            neNettorenditeKlassischeRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neNettorenditeKlassischeRV.TabStop = false;
            // 
            // lblPrivateRente
            // 
            lblPrivateRente.Location = new System.Drawing.Point(8, 0);
            lblPrivateRente.Name = "lblPrivateRente";
            lblPrivateRente.Size = new System.Drawing.Size(131, 22);
            lblPrivateRente.TabIndex = 307;
            lblPrivateRente.Text = "private Rente";
            // 
            // lblTariffinder
            // 
            lblTariffinder.Location = new System.Drawing.Point(709, 2);
            lblTariffinder.Name = "lblTariffinder";
            lblTariffinder.Size = new System.Drawing.Size(71, 44);
            lblTariffinder.TabIndex = 302;
            lblTariffinder.Text = "Tariffinder";
            // 
            // lblProduktvergleich
            // 
            lblProduktvergleich.Location = new System.Drawing.Point(137, 2);
            lblProduktvergleich.Name = "lblProduktvergleich";
            lblProduktvergleich.Size = new System.Drawing.Size(85, 44);
            lblProduktvergleich.TabIndex = 301;
            lblProduktvergleich.Text = "Wirkungsgrad";
            // 
            // label9
            // 
            label9.Location = new System.Drawing.Point(663, 2);
            label9.Name = "label9";
            label9.Size = new System.Drawing.Size(54, 44);
            label9.TabIndex = 298;
            label9.Text = "Details";
            // 
            // lblBruttoRente
            // 
            lblBruttoRente.Location = new System.Drawing.Point(433, 2);
            lblBruttoRente.Name = "lblBruttoRente";
            lblBruttoRente.Size = new System.Drawing.Size(82, 44);
            lblBruttoRente.TabIndex = 292;
            lblBruttoRente.Text = "Bruttorente p.M. 2030";
            // 
            // lblNettorente
            // 
            lblNettorente.Location = new System.Drawing.Point(526, 2);
            lblNettorente.Name = "lblNettorente";
            lblNettorente.Size = new System.Drawing.Size(82, 44);
            lblNettorente.TabIndex = 295;
            lblNettorente.Text = "Nettorente p.M. 2030";
            // 
            // label3
            // 
            label3.Location = new System.Drawing.Point(621, 2);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(36, 44);
            label3.TabIndex = 291;
            label3.Text = "Info";
            // 
            // lblProdukt
            // 
            lblProdukt.Location = new System.Drawing.Point(8, 2);
            lblProdukt.Name = "lblProdukt";
            lblProdukt.Size = new System.Drawing.Size(54, 44);
            lblProdukt.TabIndex = 0;
            lblProdukt.Text = "Produkt";
            // 
            // lblBruttobeitrag
            // 
            lblBruttobeitrag.Location = new System.Drawing.Point(245, 2);
            lblBruttobeitrag.Name = "lblBruttobeitrag";
            lblBruttobeitrag.Size = new System.Drawing.Size(82, 44);
            lblBruttobeitrag.TabIndex = 4;
            lblBruttobeitrag.Text = "Bruttobeitrag p.a. 2007";
            // 
            // lblNettobeitrag
            // 
            lblNettobeitrag.Location = new System.Drawing.Point(339, 2);
            lblNettobeitrag.Name = "lblNettobeitrag";
            lblNettobeitrag.Size = new System.Drawing.Size(82, 44);
            lblNettobeitrag.TabIndex = 5;
            lblNettobeitrag.Text = "Nettobeitrag p.a. 2007";
            // 
            // grpDetailanalyseInfo
            // 
            grpDetailanalyseInfo.Controls.Add(btnVorsorgeaufwendungen);
            grpDetailanalyseInfo.Controls.Add(label2);
            grpDetailanalyseInfo.Controls.Add(btnDetailAnalyse);
            grpDetailanalyseInfo.Controls.Add(lblInfoTextDetailanalysen);
            grpDetailanalyseInfo.Location = new System.Drawing.Point(19, 469);
            grpDetailanalyseInfo.Name = "grpDetailanalyseInfo";
            grpDetailanalyseInfo.Size = new System.Drawing.Size(786, 89);
            grpDetailanalyseInfo.TabIndex = 0;
            grpDetailanalyseInfo.Text = "Detailanalysen";
            // 
            // btnVorsorgeaufwendungen
            // 
            appearance25.BackColor = System.Drawing.Color.Green;
            appearance25.ForeColor = System.Drawing.Color.Green;
            btnVorsorgeaufwendungen.Appearance = appearance25;
            btnVorsorgeaufwendungen.BackColorInternal = System.Drawing.Color.Green;
            btnVorsorgeaufwendungen.ForeColor = System.Drawing.Color.Green;
            btnVorsorgeaufwendungen.Location = new System.Drawing.Point(612, 50);
            btnVorsorgeaufwendungen.Name = "btnVorsorgeaufwendungen";
            btnVorsorgeaufwendungen.Size = new System.Drawing.Size(164, 25);
            btnVorsorgeaufwendungen.TabIndex = 3;
            btnVorsorgeaufwendungen.TabStop = false;
            btnVorsorgeaufwendungen.Tag = "detailButtonBig";
            btnVorsorgeaufwendungen.Text = "Vorsorgeaufwendungen";
            btnVorsorgeaufwendungen.Click += new EventHandler(btnVorsorgeaufwendungen_Click);
            // 
            // label2
            // 
            label2.Location = new System.Drawing.Point(10, 50);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(541, 24);
            label2.TabIndex = 2;
            label2.Text = "Berechnung der erhöhten Vorsorgeaufwendungen durch den Beitrag zur Basisrente";
            // 
            // btnDetailAnalyse
            // 
            appearance26.BackColor = System.Drawing.Color.Green;
            appearance26.ForeColor = System.Drawing.Color.Green;
            btnDetailAnalyse.Appearance = appearance26;
            btnDetailAnalyse.BackColorInternal = System.Drawing.Color.Green;
            btnDetailAnalyse.ForeColor = System.Drawing.Color.Green;
            btnDetailAnalyse.Location = new System.Drawing.Point(612, 21);
            btnDetailAnalyse.Name = "btnDetailAnalyse";
            btnDetailAnalyse.Size = new System.Drawing.Size(164, 25);
            btnDetailAnalyse.TabIndex = 1;
            btnDetailAnalyse.TabStop = false;
            btnDetailAnalyse.Tag = "detailButtonBig";
            btnDetailAnalyse.Text = "Produktanalysen";
            btnDetailAnalyse.Click += new EventHandler(btnDetailAnalyse_Click);
            // 
            // lblInfoTextDetailanalysen
            // 
            lblInfoTextDetailanalysen.Location = new System.Drawing.Point(8, 21);
            lblInfoTextDetailanalysen.Name = "lblInfoTextDetailanalysen";
            lblInfoTextDetailanalysen.Size = new System.Drawing.Size(547, 25);
            lblInfoTextDetailanalysen.TabIndex = 0;
            lblInfoTextDetailanalysen.Text = "Produktanalysen zum Beitrags- und Rentenverlauf über die gesamte Anspar- und Leistungsphase";
            // 
            // ultraFlowLayoutManager1
            // 
            ultraFlowLayoutManager1.ContainerControl = flowLayoutPanel1.ClientArea;
            ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // Empfehlung
            // 
            AutoScaleMode = AutoScaleMode.None;
            Controls.Add(grpDetailanalyseInfo);
            Controls.Add(grpBerechnungsVorgaben);
            Controls.Add(grpVergleichNettorendite);
            Name = "Empfehlung";
            Size = new System.Drawing.Size(821, 654);
            ((ISupportInitialize)grpBerechnungsVorgaben).EndInit();
            grpBerechnungsVorgaben.ResumeLayout(false);
            grpBerechnungsVorgaben.PerformLayout();
            ((ISupportInitialize)cbProduktauswahl).EndInit();
            ((ISupportInitialize)bindingProduktauswahl).EndInit();
            ((ISupportInitialize)neMaximalerJahresBeitrag).EndInit();
            ((ISupportInitialize)grpVergleichNettorendite).EndInit();
            grpVergleichNettorendite.ResumeLayout(false);
            panel2.ClientArea.ResumeLayout(false);
            panel2.ResumeLayout(false);
            ((ISupportInitialize)cylinderColumnChart3DNettoRendite1).EndInit();
            panel1.ClientArea.ResumeLayout(false);
            panel1.ResumeLayout(false);
            flowLayoutPanel1.ClientArea.ResumeLayout(false);
            flowLayoutPanel1.ResumeLayout(false);
            pnlBasisrente.ClientArea.ResumeLayout(false);
            pnlBasisrente.ResumeLayout(false);
            ((ISupportInitialize)neNettoRenteBasisrente).EndInit();
            ((ISupportInitialize)neBruttoRenteBasisrente).EndInit();
            ((ISupportInitialize)neNettoBeitragBasisRente).EndInit();
            ((ISupportInitialize)neBruttoBeitragBasisRente).EndInit();
            ((ISupportInitialize)neNettorenditeBasisrente).EndInit();
            pnlPrivateRente.ClientArea.ResumeLayout(false);
            pnlPrivateRente.ResumeLayout(false);
            ((ISupportInitialize)neNettoRentePrivateRente).EndInit();
            ((ISupportInitialize)neBruttoRentePrivateRente).EndInit();
            ((ISupportInitialize)neNettoBeitragKlassischeRV).EndInit();
            ((ISupportInitialize)neBruttoBeitragKlassischeRV).EndInit();
            ((ISupportInitialize)neNettorenditeKlassischeRV).EndInit();
            ((ISupportInitialize)grpDetailanalyseInfo).EndInit();
            grpDetailanalyseInfo.ResumeLayout(false);
            ((ISupportInitialize)ultraFlowLayoutManager1).EndInit();
            ResumeLayout(false);
        }

		/// <summary>
		/// Created in InitializeComponent and released in Dispose together with everything
		/// registered on it.
		/// </summary>
		private IContainer components;

		protected UltraGroupBox grpVergleichNettorendite;
		protected UltraLabel lblNettobeitrag;
		protected UltraLabel lblBruttobeitrag;
		private UltraLabel lblProdukt;
        private UltraPanel panel2;
        private UltraPanel panel1;
	    /// <summary>
	    /// Public fields like this one can be reached from outside the screen; the protected ones
	    /// only from derived screens.
	    /// </summary>
	    public DetailButton btnHoechstbeitrag;
		private CalcButton btnBeitragsErfassung;
		protected UltraLabel lblBruttoRente;
		protected UltraLabel lblNettorente;
		private UltraLabel label7;
		protected CalcButton btnRenteErfassen;
		protected UltraLabel label8;
		protected UltraLabel lblTariffinder;

        private UltraPanel pnlPrivateRente;
        protected TariffinderButton btnTariffinderPrivateRente;
        protected DetailButton btnDetailsPrivateRente;
        protected Common_UI.Components.Input.CurrencyInput neNettoRentePrivateRente;
        protected Common_UI.Components.Input.CurrencyInput neBruttoRentePrivateRente;
        protected InfoButton btnInfoKlassischeRente;
        protected Common_UI.Components.Input.CurrencyInput neNettoBeitragKlassischeRV;
        protected Common_UI.Components.Input.CurrencyInput neBruttoBeitragKlassischeRV;
        protected Common_UI.Components.Input.PercentageInput neNettorenditeKlassischeRV;
        private UltraPanel pnlBasisrente;
        protected TariffinderButton btnTariffinderBasisrente;
        protected DetailButton btnDetailBasisrente;
        protected Common_UI.Components.Input.CurrencyInput neNettoRenteBasisrente;
        protected Common_UI.Components.Input.CurrencyInput neBruttoRenteBasisrente;
        protected InfoButton btnInfoBasisrente;
        protected Common_UI.Components.Input.CurrencyInput neNettoBeitragBasisRente;
        protected Common_UI.Components.Input.CurrencyInput neBruttoBeitragBasisRente;
        protected Common_UI.Components.Input.PercentageInput neNettorenditeBasisrente;
        private UltraPanel flowLayoutPanel1;
		protected UltraLabel label3;
        protected UltraLabel label9;
        protected UltraLabel lblProduktvergleich;
        protected CalcButton btnKlassischeRenteRechner;
        protected CalcButton btnBasisrenteRechner;
        protected UltraLabel lblPrivateRente;
        protected UltraLabel lblBasisrente;
        /// <summary>
        /// Holds the maximum contribution, the comparison choice and the contribution and payout
        /// buttons.
        /// </summary>
        public UltraGroupBox grpBerechnungsVorgaben;
        /// <summary>
        /// Each tooltip shows a full product name when its label text had to be shortened.
        /// </summary>
        private ToolTip toolTipBasisrente;
        private ToolTip toolTipPrivateRente;
        protected Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite cylinderColumnChart3DNettoRendite1;
        /// <summary>
        /// Filled in the constructor with enum/text pairs. It is the combo's data source, with the
        /// pair type set as its DataSource in the designer.
        /// </summary>
        private BindingSource bindingProduktauswahl;
        public Common_UI.Components.Input.CurrencyInput neMaximalerJahresBeitrag;
        public UltraLabel lblMaximalerJahresbeitrag;
        public InfoButton btnInfoWirkungsgrad;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahl;
        public UltraLabel label6;
        public CalcButton calcInflation;
        /// <summary>
        /// Lays out pnlBasisrente and pnlPrivateRente so that a hidden row leaves no gap.
        /// </summary>
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        protected UltraGroupBox grpDetailanalyseInfo;
        protected DetailButton btnDetailAnalyse;
        protected UltraLabel lblInfoTextDetailanalysen;
        protected UltraLabel label2;
        protected DetailButton btnVorsorgeaufwendungen;
	    #endregion
    }
}
