/*
 * Shows a read-only comparison of retirement products, one row each for a basic pension, a classic
 * pension paid as annuity or as capital, and an investment fund. setData must run first: it loads
 * the scenario from Kunde, and every other method reads that field. DataUpdated then chooses the
 * column captions and which rows are visible from the selected product and payout type, and
 * fillGUI copies each path's contributions, pensions or capital and yield into the fields. Button
 * handlers open entry dialogs on a path, keep the two classic-pension paths in step where needed,
 * and redraw through fillGUI or DataUpdated.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten.Interfaces;
using Infragistics.Win.Misc;
using System;
using System.Windows.Forms;
using Common_Base.Enums;
using Common_Base.Config;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.ASt.Model.SzenarioDaten;

namespace Tool_UI.ASt.CustomControls
{
	public partial class ProduktvergleichASt : UIBasisControl
	{
		/// <summary>
		/// Null until setData runs; DataUpdated, fillGUI, the fill methods and every click handler
		/// read it without a null check.
		/// </summary>
		private AStRechnerSzenario szenario;
        /// <summary>
        /// Gives derived controls the scenario that setData loaded.
        /// </summary>
        protected AStRechnerSzenario getSzenario() {
            return this.szenario;
        }

        public ProduktvergleichASt() : base() {
			this.InitializeComponent();
		}
		/// <summary>
		/// The cast throws InvalidCastException if the customer's scenario is not an
		/// AStRechnerSzenario. In that case the field keeps its old value and DataUpdated does not
		/// run.
		/// </summary>
		public void setData()
		{
            this.szenario = (AStRechnerSzenario)Kunde.getSzenario();
			this.DataUpdated();
		}

	    /// <summary>
	    /// Starts as true. btnBasisrenteRechner_Click passes it to the basic pension dialog.
	    /// </summary>
	    private bool showSteuerersparnis = true;

        public bool ShowSteuerersparnis
        {
            get { return showSteuerersparnis; }
            set { showSteuerersparnis = value; }
        }

	    /// <summary>
	    /// Set while DataUpdated runs, so a nested call that reaches DataUpdated returns at once
	    /// instead of repeating the work.
	    /// </summary>
	    private bool updating;
		private void DataUpdated()
		{
			if (this.updating)
			{
				return;
			}
			this.updating = true;
		    // Only conversion with capital payout shows lump sums. Every other combination,
		    // including conversion with RENTE, labels the two right-hand columns as monthly gross
		    // and net pension.
		    if (szenario.getSelectedRentenprodukt() == Rentenprodukt.UMTAUSCH && szenario.getAuszahlungsart() == Auszahlungsart.KAPITAL)
		    {
		        this.lblKapitalVorSteuer.Text = "Kapital vor Steuer <varJahr>";
                this.lblKapitalNachSteuer.Text = "Kapital nach Steuer <varJahr>";
		    }
		    else
		    {
		        this.lblKapitalVorSteuer.Text = "Bruttorente p.M. <varJahr>";
                this.lblKapitalNachSteuer.Text = "Nettorente p.M. <varJahr>";
		    }
		     
			// The placeholder in both captions is replaced with the year in which the VI pension
			// starts, taken from the customer's base data.
			this.lblKapitalVorSteuer.Text = this.lblKapitalVorSteuer.Text.Replace("<varJahr>", this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear().ToString());
            this.lblKapitalNachSteuer.Text = this.lblKapitalNachSteuer.Text.Replace("<varJahr>", this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear().ToString());

			// Exactly one of the three pension rows stays visible. Conversion with RENTE shows the
			// classic annuity row, conversion with any other payout shows the classic capital row,
			// and any other product shows the basic pension row. The fund row's visibility is not
			// changed here.
			if (this.szenario.getSelectedRentenprodukt() == Rentenprodukt.UMTAUSCH)
			{
				this.pnlBasisrente.Visible = false;

				if (this.szenario.getAuszahlungsart() == Auszahlungsart.RENTE)
				{
					this.pnlKlassischeRente.Visible = true;
					this.pnlKlassischeRenteKapital.Visible = false;
				}
				else
				{
					this.pnlKlassischeRenteKapital.Visible = true;
					this.pnlKlassischeRente.Visible = false;

				}
			}
			else
			{
				this.pnlBasisrente.Visible = true;
				this.pnlKlassischeRente.Visible = false;
				this.pnlKlassischeRenteKapital.Visible = false;

			}
			// The yield column caption is the display text of the product-comparison choice, so it
			// changes together with the choice between net yield and efficiency in the fill
			// methods.
			this.lblProduktvergleich.Text = EnumTextPairProvider.getEnumTextPair(this.szenario.getProduktauswahl()).getText();
			this.fillGUI();
		    this.updating = false;
		}

		/// <summary>
		/// Looks at the path that DataUpdated would show. For conversion that is the annuity or the
		/// capital path depending on payout type, and otherwise the basic pension path. Returns
		/// true only when that path is not ignored and is not paid by single premium. Example:
		/// conversion, RENTE, annuity path active with a non-EINMAL variant gives true; the same
		/// with EINMAL gives false.
		/// </summary>
		protected bool isJaehrlicherBeitrag(IVersorgungswegRente basisrente, IVersorgungswegRente privateRente,
            IVersorgungswegRente privatRenteKapital, Rentenprodukt produktAuswahl, Auszahlungsart auszahlungsart)
		{
		    bool result = false;
            
		    if (produktAuswahl ==Rentenprodukt.UMTAUSCH)
		    {
                if (auszahlungsart == Auszahlungsart.RENTE)
                {
                    result = !privateRente.isIgnore() && privateRente.getBeitragsvariante() != Beitragsvariante.EINMAL;
                }
                else
		        {
                    result = !privatRenteKapital.isIgnore() && (privatRenteKapital.getBeitragsvariante() != Beitragsvariante.EINMAL);
		        }
		        
		    }
            else
            {
                result = !basisrente.isIgnore() && (basisrente.getBeitragsvariante() != Beitragsvariante.EINMAL);
            }
		    return result;
		}

		/// <summary>
		/// Fills all four rows, including rows that DataUpdated has hidden, so switching the payout
		/// type only has to toggle visibility. The default-value buttons appear only if the UI
		/// settings allow the maturity-benefit button.
		/// </summary>
		public override void fillGUI()
		{
			this.btnVorgabeBasisrente.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			this.btnVorgabePrivateRente.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			this.btnVorgabePrivateRenteKapital.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			var versorgungswegBasis = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
			var versorgungswegPrivat = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
 			var versorgungswegPrivatKapital = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();


			// Fixed at false, so the monthly captions apply and each fill method shows
			// contributions without multiplying them by 12.
			var beitragInJahrenBasisrente = false;
		    // Both contribution captions show the start year of the basic pension path, also when
		    // a different row is visible.
		    var jahr = versorgungswegBasis.getVersicherungsbeginnVI().getYear();

			if (beitragInJahrenBasisrente)
			{
				this.lblBruttoBeitragJetzt.Text = "Bruttobeitrag Jahr " + jahr;
				this.lblNettobeitrag.Text = "Nettobeitrag Jahr " + this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear();
			}
			else
			{
				this.lblBruttoBeitragJetzt.Text = "Bruttobeitrag p.M. " + jahr;
				this.lblNettobeitrag.Text = "Nettobeitrag p.M. " + this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear();
			}





			this.fillVersorgungswegBasisrente(versorgungswegBasis, beitragInJahrenBasisrente);
			// The fund row compares against the pension fund path when the gap's product variant
			// is KLASSISCH, and against the equity fund path otherwise.
			// btnInfoInvestmentFonds_Click makes the same choice.
			if (this.szenario.getVersorgungsluecke().getProduktVariante()==ProduktVariante.KLASSISCH)
			{
                this.fillVersorgungswegInvestmentFonds(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds(), beitragInJahrenBasisrente);	
			}
            else
            {
                this.fillVersorgungswegInvestmentFonds(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds(), beitragInJahrenBasisrente);
            }
			this.fillVersorgungswegKlassischeRente(versorgungswegPrivat, beitragInJahrenBasisrente);
            this.fillVersorgungswegKlassischeRenteKapital(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital(), beitragInJahrenBasisrente);
		   
        }


		/// <summary>
		/// An ignored path leaves the row's label and fields as they were. The yield field shows
		/// the net yield when the comparison choice is EBERECHNUNG, and the efficiency otherwise.
		/// With showJahreswert, a monthly gross of 150 is shown as 1800.
		/// </summary>
		protected virtual void fillVersorgungswegBasisrente(IVersorgungswegRente weg, bool showJahreswert)
		{
			if (weg.isIgnore()){return;}
			
			this.lblBasisrente.Text = weg.getProdukt();

		    if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.EBERECHNUNG)
		    {
                this.neRenditeBasisrente.Value = weg.getNettorendite();
		    }
		    else
		    {
                this.neRenditeBasisrente.Value = weg.getWirkungsgrad();
		    }

		    if (showJahreswert)
			{
				this.neBruttoBeitragBasisrente.Value = weg.getBruttobeitrag() * 12;
				this.neNettobeitragBasisrente.Value = weg.getNettobeitrag() * 12;
			}
			else
			{
				this.neBruttoBeitragBasisrente.Value = weg.getBruttobeitrag();
				this.neNettobeitragBasisrente.Value = weg.getNettobeitrag();
			}
			this.neKapitalVorSteuerBasisrente.Value = weg.getBruttorente();
            this.neKapitalNachSteuerBasisrente.Value = weg.getNettorente();
		}

		/// <summary>
		/// Has no ignore check, unlike the other three fill methods. The path is flagged dirty
		/// before any of its values are read.
		/// </summary>
		protected virtual void fillVersorgungswegInvestmentFonds(VersorgungswegFondswechsel weg, bool showJahreswert)
		{
			weg.setDirty(true);

            // For KLASSISCH, the label gets an extra text from the application settings, the same
            // variant test used to pick this path in fillGUI.
            if (this.szenario.getVersorgungsluecke().getProduktVariante() == ProduktVariante.KLASSISCH)
            {
                this.lblInvestmentfonds.Text = weg.getProdukt() + ConfigManager.getInstance().getApplicationSettings().getZusatzTextRentenfondsAST();                
            }
            else
            {
                this.lblInvestmentfonds.Text = weg.getProdukt();
            }

		    if (showJahreswert)
			{
				this.neBruttoBeitragInvestmentFonds.Value = weg.getBruttobeitrag() * 12;
				this.neNettobeitragInvestmentFonds.Value = weg.getNettobeitrag() * 12;
			}
			else
			{
				this.neBruttoBeitragInvestmentFonds.Value = weg.getBruttobeitrag();
				this.neNettobeitragInvestmentFonds.Value = weg.getNettobeitrag();
			}
            // Matches the caption choice in DataUpdated. Conversion with capital payout shows
            // capital before and after tax and, for EBERECHNUNG, the net yield of the savings
            // phase. All other cases show gross and net pension and the plain net yield.
            if (this.szenario.getSelectedRentenprodukt() == Rentenprodukt.UMTAUSCH && this.szenario.getAuszahlungsart() == Auszahlungsart.KAPITAL)
            {
                this.neKapitalVorSteuerInvestmentFonds.Value = weg.getKapitalVorSteuer();
                this.neKapitalNachSteuerInvestmentFonds.Value = weg.getKapitalNachSteuer();
                if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.EBERECHNUNG)
                {
                    this.neRenditeInvestmentFonds.Value = weg.getNettorenditeAnsparphase();
                }
                else
                {
                    this.neRenditeInvestmentFonds.Value = weg.getWirkungsgrad();
                }

                
            }
		    else
		    {
		        this.neKapitalVorSteuerInvestmentFonds.Value = weg.getBruttorente();
		        this.neKapitalNachSteuerInvestmentFonds.Value = weg.getNettorente();
		        if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.EBERECHNUNG)
		        {
		            this.neRenditeInvestmentFonds.Value = weg.getNettorendite();
		        }
		        else
		        {
		            this.neRenditeInvestmentFonds.Value = weg.getWirkungsgrad();
		        }

		    }
		}

		/// <summary>
		/// Same steps as the basic pension row, applied to the classic annuity path and its fields.
		/// </summary>
		protected virtual void fillVersorgungswegKlassischeRente(IVersorgungswegRente weg, bool showJahreswert)
		{
			if (weg.isIgnore()){return;}
			this.lblKlassischeRente.Text = weg.getProdukt();


            if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.EBERECHNUNG)
            {
                this.neRenditePrivateRente.Value = weg.getNettorendite();
            }
            else
            {
                this.neRenditePrivateRente.Value = weg.getWirkungsgrad();
            }

            if (showJahreswert)
			{
				this.neBruttoBeitragPrivateRente.Value = weg.getBruttobeitrag() * 12;
				this.neNettobeitragPrivateRente.Value = weg.getNettobeitrag() * 12;
			}
			else
			{
				this.neBruttoBeitragPrivateRente.Value = weg.getBruttobeitrag();
				this.neNettobeitragPrivateRente.Value = weg.getNettobeitrag();
			}
			this.neKapitalVorSteuerPrivateRente.Value = weg.getBruttorente();
			this.neKapitalNachSteuerPrivateRente.Value = weg.getNettorente();
		}

		/// <summary>
		/// For EBERECHNUNG, the yield is taken from the savings phase, as for the fund in capital
		/// mode.
		/// </summary>
		protected virtual void fillVersorgungswegKlassischeRenteKapital(VersorgungswegKlassischeRenteKapital weg, bool showJahreswert)
		{
			if (weg.isIgnore()) { return; }
			this.lblKlassischeRenteKapital.Text = weg.getProdukt();

            if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.EBERECHNUNG)
            {
                this.neRenditePrivateRenteKapital.Value = weg.getNettorenditeAnsparphase();
            }
            else
            {
                this.neRenditePrivateRenteKapital.Value = weg.getWirkungsgrad();
            }

            if (showJahreswert)
			{
				this.neBruttoBeitragPrivateRenteKapital.Value = weg.getBruttobeitrag() * 12;
				this.neNettobeitragPrivateRenteKapital.Value = weg.getNettobeitrag() * 12;
			}
			else
			{
				this.neBruttoBeitragPrivateRenteKapital.Value = weg.getBruttobeitrag();
				this.neNettobeitragPrivateRenteKapital.Value = weg.getNettobeitrag();
			}
            // The two capital columns come from the capital values of the VI supply at the
            // pension-start year: first the value before the final tax deduction, then the value
            // used as the after-tax figure.
            this.neKapitalVorSteuerPrivateRenteKapital.Value = weg.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
            this.neKapitalNachSteuerPrivateRenteKapital.Value = weg.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();
		}

		/// <summary>
		/// The table is refilled whatever the dialog returns. Only fillGUI runs, so row visibility
		/// and the pension captions stay as DataUpdated left them.
		/// </summary>
		protected virtual void btnBasisrenteRechner_Click(object sender, EventArgs e)
		{
            var erfassung = new ErfassungBasisrente(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(), false, true, this.ShowSteuerersparnis, true, false, true, "InfoKuerzungsbetrag");
			erfassung.ShowDialog(this);
			this.fillGUI();
		}

		/// <summary>
		/// The classic annuity row and the classic capital row both call this handler, and the
		/// dialog always edits the annuity path. On OK, the capital path takes over the annuity
		/// path's contribution settings, so both rows describe the same contract.
		/// </summary>
		protected virtual void btnPrivateRenteRechner_Click(object sender, EventArgs e)
		{
			var erfassung = new ErfassungPrivateRente(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente(), false, true, false);
			var result = erfassung.ShowDialog(this);
            if (result == System.Windows.Forms.DialogResult.OK)
            {
                // The comparison must come before the savings amount is copied below, because
                // after copying the two amounts are always equal. When they differ, the capital
                // path's default values are reset to zero first.
                if (this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getSparleistungAktuellesJahr() !=
                    this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getSparleistungAktuellesJahr())
                {
                    this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setValuesVorgabeWerte(0, 0, false, false, 0, VIPA.VI);

                }
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setBeitragDurchUserGeaendert(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().isBeitragDurchUserGeaendert());
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setBeitragsDynamik(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getBeitragsDynamik());
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setSparleistungAktuellesJahr(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getSparleistungAktuellesJahr());
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setEinmalBeitrag(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getEinmalBeitrag());
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setBeitragsZahlungsdauerKuerzenVI(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().isBeitragsZahlungsdauerKuerzenVI());
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setBeitragsZahlungsdauerVI(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getBeitragsZahlungsdauerVI());

            }
			this.fillGUI();
		}

		/// <summary>
		/// Opens the info box with a fixed text key and the basic pension path's product name.
		/// </summary>
		private void btnInfoBasisrente_Click(object sender, EventArgs e)
		{
		    this.openInfoBox("InfoVersorgungsWegRentenBasisrente", this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt(),"Info Renten");
        }

		/// <summary>
		/// Shared by the info buttons of the annuity row and the capital row; both show the annuity
		/// path's product name.
		/// </summary>
		private void btnInfoPrivateRente_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoVersorgungsWegRentenPrivateRente", this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt(), "Info Renten");
        }

		/// <summary>
		/// Uses the same KLASSISCH test as fillGUI, so the product named in the info box matches
		/// the fund shown in the row.
		/// </summary>
		protected virtual void btnInfoInvestmentFonds_Click(object sender, EventArgs e)
		{
            
            var produkt = this.szenario.getVersorgungsluecke().getProduktVariante() == ProduktVariante.KLASSISCH ? 
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().getProdukt() :
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getProdukt();

            this.openInfoBox("InfoInvestmentfondsAStRechner", produkt, "Info Renten");
		}

		/// <summary>
		/// Runs DataUpdated whatever the dialog result, so captions, visibility and values are all
		/// refreshed.
		/// </summary>
		private void btnVorgabeBasisrente_Click(object sender, EventArgs e)
		{
			var weg = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
			var erfassung = new ErfassungVorgabewerte(weg, true, true);
			erfassung.ShowDialog(this);
			this.DataUpdated();
		}

		/// <summary>
		/// Cancelling changes nothing. On OK, the known capital value at pension start, and whether
		/// it was entered, are copied from the annuity path to the capital path; the other
		/// arguments are passed as zero or false.
		/// </summary>
		private void btnVorgabePrivateRente_Click(object sender, EventArgs e)
		{
			var weg = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
			var erfassung = new ErfassungVorgabewerte(weg, true, true);
            var result = erfassung.ShowDialog(this);
            if (result != System.Windows.Forms.DialogResult.OK)
            {
                return;
            }
            this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setValuesVorgabeWerte(0, this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getKapitalwertRentenBeginnjahrBekannt(),
                false, this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().isIstKapitalwertRentenBeginnjahrEingegeben(), 0, VIPA.VI);
            this.DataUpdated();
		}

				/// <summary>
				/// Mirror of btnVorgabePrivateRente_Click: the dialog edits the capital path, and
				/// on OK its capital value and entered flag are copied to the annuity path. This
				/// dialog gets false as its second constructor argument, where the other two
				/// default-value handlers pass true.
				/// </summary>
				private void btnVorgabePrivateRenteKapital_Click(object sender, EventArgs e)
		{
			var weg = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();
			var erfassung = new ErfassungVorgabewerte(weg, false, true);
			var result = erfassung.ShowDialog(this);
			if (result != System.Windows.Forms.DialogResult.OK)
			{
				return;
			}
            this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setValuesVorgabeWerte(0, this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getKapitalwertRentenBeginnjahrBekannt(),
                false, this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().isIstKapitalwertRentenBeginnjahrEingegeben(), 0, VIPA.VI);
			this.DataUpdated();
		}

}
}
