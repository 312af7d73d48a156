/*
 * Shows a comparison of pension products for the current customer and writes the user's choices
 * back into the customer data. DataUpdated is the entry point: fillGUI computes a fresh
 * tax-savings output from Kunde, stores it and the scenario in fields, then either shows only the
 * hint group or fills the age combo, both tax rates, the comparison control and the chart. The
 * combo handlers write the new value into Kunde or the scenario and call DataUpdated again. The
 * updating flag makes any nested call during a refill skip fillGUI. The button handlers build
 * their product lists from the cached output, so they need fillGUI to have run first.
 */
using System;
using System.Windows.Forms;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types.Charting.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.UserConfig;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using Common_Core.Util;


namespace Tool_UI.FenleBex.ApplicationControls
{
    public partial class Empfehlung : UIBasis
	{
        /// <summary>
        /// Result of the last tax-savings computation. It is replaced on every refill, and the
        /// dialogs opened from the buttons dereference it without checking for null.
        /// </summary>
        private IOutputSteuerersparnis outputSteuerersparnis;
	    private FenleBexSzenario szenario;
	    /// <summary>
	    /// True while fillGUI runs. It keeps a refill from starting again when the handlers call
	    /// DataUpdated.
	    /// </summary>
	    private bool updating;

		public Empfehlung()
		{
		    InitializeComponent();
			setVisualStyle();
            registerKeyEventHandler(this);
            // Without an application context, the product-choice list stays empty and only the
            // designer setup above has run.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Each enum value is paired with its display text. The combo binds Key as its value
            // and Value as its text, so cbProduktauswahl.Value holds the enum itself.
            foreach (KeyValuePairJN<Enum, string> valuePair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktvergleichsauswahl)))
            {
                bindingProduktauswahl.Add(valuePair);
            }
        }

        public void setOutputSteuerersparnis(IOutputSteuerersparnis value)
	    {
	        outputSteuerersparnis = value;
	    }

        public IOutputSteuerersparnis getOutputSteuerersparnis()
	    {
	        return outputSteuerersparnis;
	    }

        public void setSzenario(FenleBexSzenario value)
        {
            szenario = value;
        }

        public FenleBexSzenario getSzenario()
        {
            return szenario;
        }

        public void setUpdating(bool value)
        {
            updating = value;
        }

        public bool isUpdating()
        {
            return updating;
        }

        /// <summary>
        /// Validation runs after the refill so that it checks the freshly set control values.
        /// </summary>
        public override void DataUpdated()
        {
            fillGUI();
            checkValidation();
        }

		protected virtual void fillGUI()
        {
            // Returns without doing anything during a running refill or when no customer is set.
            if (isUpdating() || Kunde == null)
            {
                return;
            }

            setUpdating(true);
            SuspendLayout();
            // The cast throws if the customer's scenario is not a FenleBexSzenario.
            setSzenario((FenleBexSzenario)Kunde.getSzenario());
            // The output is recomputed from the current customer data each time, so earlier edits
            // are reflected.
            IInputSteuerersparnis input = new InputSteuerersparnis(Kunde);
            SteuerersparnisService service = new SteuerersparnisService(input);
            outputSteuerersparnis = service.getOutputSteuerersparnis();

            getSzenario().getAusgewaehltenBAVWeg_DVPKPF();
            getSzenario().getAusgewaehltenBAVWeg_UKDZ();

            getSzenario().getRentenprodukteAsList(outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());

            if (!getSzenario().istEinRentenProduktSelektiert())
            {
                grpInfoKeinProduktAusgewaehlt.Visible = true;
                grpDetailinformationen.Visible = false;
                grpVergleich.Visible = false;
                grpVorgaben.Visible = false;
            }
            else
            {
                grpInfoKeinProduktAusgewaehlt.Visible = false;
                grpDetailinformationen.Visible = true;
                grpVergleich.Visible = true;
                grpVorgaben.Visible = true;

                // The earliest age is the larger of the program minimum and the current age plus
                // one, counted in whole years only. Example: program minimum 62 with 45 years of
                // difference gives 62; a minimum of 40 gives 46.
                int minRentenbeginn = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), (AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear()) + 1);
                int maxRentenbeginn = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

                // If the minimum exceeds the maximum, the loop adds no items and the list stays
                // empty.
                cbBeginnLeistungsphase.Items.Clear();
                for (int year = minRentenbeginn; year <= maxRentenbeginn; year++)
                {
                    cbBeginnLeistungsphase.Items.Add(year);
                }
                
                // If this yields null, the stored age is set to the program maximum and read back,
                // so the last age in the list is selected.
                cbBeginnLeistungsphase.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Kunde);
                if (cbBeginnLeistungsphase.Value == null)
                {
                    Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                    cbBeginnLeistungsphase.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Kunde);
                }

                // Both rates are only displayed here, because the inputs are read-only.
                neGSTAnsparphase.Value = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
                neGSTLeistungsphase.Value = SteuerUtil.getGrenzsteuersatzGesamtImAlter(Kunde, null);

                cbProduktauswahl.Value = getSzenario().getProduktauswahl();

                // The comparison and the chart both use the output computed above in this call.
                UpdateDataProduktvergleich();
                createChart();
            }

            ResumeLayout(false);

            setUpdating(false);
        }

        /// <summary>
        /// Hands the controller over before the data, so the comparison control has it while it
        /// loads.
        /// </summary>
        protected virtual void UpdateDataProduktvergleich()
        {
            produktvergleichSER1.Controller = baseController;
			produktvergleichSER1.setData(outputSteuerersparnis);
        }

        private void createChart()
        {
            // Copies the products into a list of the chart's item interface, which setData
            // expects.
            IListJN<IChartNettoRenditeAuswahlItem> list = new ListJN<IChartNettoRenditeAuswahlItem>();

            foreach (VersorgungswegRente item in getSzenario().getRentenprodukteAsList(outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()))
            {
                list.add(item);
            }

            // The only difference between the two branches is the second setData argument: false
            // when the special setting is on, true otherwise.
            if (UserConfigManager.getInstance().getCustomSettings().isUseSpecialAnlageWuensche())
            {
                cylinderColumnChart3DNettoRendite1.setData(list, false, getSzenario().getProduktauswahl());
            }
            else
            {
                cylinderColumnChart3DNettoRendite1.setData(list, true, getSzenario().getProduktauswahl());
            }

            cylinderColumnChart3DNettoRendite1.setChart();
        }
        
        private void btnDetailanalysen_Click(object sender, EventArgs e)
        {
            // The dialog is modal and is disposed once it closes.
            DetailAnalyseRentenprodukte detail = new DetailAnalyseRentenprodukte(getSzenario().getRentenprodukteAsList(outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, new ListJN<VersorgungswegKapital>(), false, true, true);
            detail.ShowDialog(this);
            detail.Dispose();
        }

        private void btnGrenzsteuersatzGesamtImAlter_Click(object sender, EventArgs e)
        {
            // Ignores clicks while a refill is running.
            if (isUpdating())
            {
                return;
            }
            var erfassung = new ErfassungGrenzsteuersatzImAlter();
            erfassung.ShowDialog();
        }

        private void Empfehlung_SizeChanged(object sender, EventArgs e)
        {
            // Redraws the control after each size change.
            Refresh();
        }

        private void btnInfoGrenzsteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoGrenzsteuersatzRentenphaseAlter", "Steuersatz Rentenphase", "Info");
        }

        /// <summary>
        /// Lets the user pick a product, then opens the entry dialog that matches its type. Nothing
        /// here refreshes the view afterwards.
        /// </summary>
        protected virtual void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            Beitragserfassung erfassung = new Beitragserfassung(getSzenario().getRentenprodukteAsList(outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
            DialogResult result = erfassung.ShowDialog(this);
            erfassung.Dispose();

            // A cancelled or closed dialog ends the handler without opening a sub-dialog.
            if (result != DialogResult.OK)
            {
                return;
            }
            // The Riester check comes first, and the value is cast to the SER subtype. Any other
            // type of Riester value would fail that cast.
            if (erfassung.getVersorgungswegGewaehlt() is VersorgungsWegRiester) 
            {
                ErfassungRiester subDialog = new ErfassungRiester((VersorgungsWegRiesterSER)erfassung.getVersorgungswegGewaehlt());
                subDialog.ShowDialog(this);
            }
            else if (erfassung.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
            {
                // The Basisrente is fetched again from the scenario by Rententyp, not taken from
                // the selection dialog.
                ErfassungBasisrente subDialog = new ErfassungBasisrente(((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsweg(Rententyp.Basisrente, outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true, true, true, true, true, "InfoKuerzungsbetrag");
                subDialog.ShowDialog(this);
            }
            else if (erfassung.getVersorgungswegGewaehlt() is VersorgungswegKlassischeRente)
            {
                ErfassungPrivateRente subDialog = new ErfassungPrivateRente(((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsweg(Rententyp.LV, outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true, true);
                subDialog.ShowDialog(this);
            }
            else
            {
                // Every type not matched above is treated as company pension, using the Rententyp
                // of the chosen product.
                ErfassungBAV subDialog = new ErfassungBAV(((FenleBexSzenario)Kunde.getSzenario()).getVersorgungsweg(erfassung.getVersorgungswegGewaehlt().getRententyp(), outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(getSzenario().getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
                subDialog.ShowDialog(this);
            }
        }

        private void cbBeginnLeistungsphase_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The value is null after Items.Clear in fillGUI or when nothing is selected.
            if (cbBeginnLeistungsphase.Value == null)
            {
                return;
            }

            // The age is only written when it differs from the stored one. When fillGUI sets the
            // value it just read, nothing is written and no refill starts.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Kunde) != (int)cbBeginnLeistungsphase.Value)
            {
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbBeginnLeistungsphase.Value);
                // The spouse's age follows the customer's unless it was changed on its own.
                if (Kunde.isVerheiratet() && !Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
                {
                    Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Kunde));
                }
                DataUpdated();
            }
        }

		private void btnLebenserwartung_Click(object sender, EventArgs e)
		{
		    ErfassungLebenserwartung subDialog = new ErfassungLebenserwartung(true);
			subDialog.ShowDialog();
        }

        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The scenario stays null until the first refill, and the value is null while nothing
            // is selected.
            if (getSzenario() == null || cbProduktauswahl.Value == null)
            {
                return;
            }

            // Unboxes the bound Key back to the enum.
            getSzenario().setProduktauswahl((Produktvergleichsauswahl)cbProduktauswahl.Value);
            DataUpdated();
        }

        private void btnInfoProduktauswahl_Click(object sender, EventArgs e)
        {
            // Wirkungsgrad gets its own info text, and every other choice shows the net-return
            // text.
            if (getSzenario().getProduktauswahl() == Produktvergleichsauswahl.Wirkungsgrad)
            {
                openInfoBox("InfoEmpfehlungWirkungsgrad", "Wirkungsgrad", "Info Wirkungsgrad");
                return;
            }

            openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Info Rendite nach Steuer");
        }

        private void calcInflation_Click(object sender, EventArgs e)
        {
            var erfassung = new ErfassungInflation();
            erfassung.ShowDialog();
        }
    }
}
