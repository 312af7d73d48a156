/*
 * Modal form that edits the contribution settings of a VersorgungswegRente for the VI side and,
 * when Kunde.isVerheiratet() is true, also for the PA side. The constructor snapshots the rente's
 * current values, forces its user-changed flag to true, fills the product-variant and
 * guarantee-period combo boxes, then calls fillGUI. fillGUI picks, per side, which of two editor
 * controls (BAVIVFP or BAVGNB) to show from the eligibility checks and the rente's product
 * variant, resizes the form and hands the rente to those controls. The combo handlers write
 * straight to the rente and call fillGUI again, guarded by the updating flag. Unless the form
 * closes with DialogResult.OK, OnFormClosing writes the snapshot back, so only OK keeps the
 * dialog's changes.
 */
using System;
using System.Windows.Forms;
using DrateMex.CustomControls.Beitragserfassung;
using ZaldeNor.Zeitdaten.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace DrateMex.ApplicationFrames.Beitragserfassung
{
	public class ErfassungBAV : UIDetailmasken
	{
		#region Fields

		/// <summary>
		/// Base width for the one-column layout: fillGUI subtracts an editor's width from it, e.g.
		/// 1020 minus the designer width 500 of bAVGNBVI gives 520.
		/// </summary>
		private const int SIZE = 1020;
		/// <summary>
		/// The object this dialog edits in place; every change goes straight into it and is only
		/// undone by OnFormClosing.
		/// </summary>
		private readonly VersorgungswegRente rente;
		/// <summary>
		/// Read once in the constructor and passed to the PA editor's setData; stays 0 when
		/// Kunde.isVerheiratet() is false, because it is only read in that branch.
		/// </summary>
		private readonly decimal nettobeitragPA;
		private readonly decimal nettobeitragVI;
		/// <summary>
		/// The old* fields are the snapshot that OnFormClosing restores on any result other than
		/// OK; the PA ones keep their defaults (0, false, null) when Kunde.isVerheiratet() is false
		/// and are then never written back.
		/// </summary>
		private readonly decimal oldBeitragsDynamikPA;
		private readonly decimal oldBeitragsDynamikVI;
		private readonly Beitragsvorgabe? oldBeitragsVorgabePA = null;
		private readonly Beitragsvorgabe? oldBeitragsVorgabeVI = null;
		private readonly int oldBeitragsZahlungdauerVI;
		private readonly bool oldBeitragszahlungsdauerKuerzerPA;
		private readonly bool oldBeitragszahlungsdauerKuerzerVI;
		private readonly int oldBeitragszahlungsdauerPA;
		private readonly decimal oldBruttobeitragPA;
		private readonly decimal oldBruttobeitragVI;
		private readonly decimal oldNettobeitragPA;
		private readonly decimal oldNettobeitragVI;
		private readonly int oldRentengarantiezeitPA;
		private readonly int oldRentengarantiezeitVI;
		private readonly ProduktVariante? oldSelectedProduktvariante;
		/// <summary>
		/// The rente's user-changed flag as it was before the constructor set it to true; restored
		/// on close without OK.
		/// </summary>
		private readonly bool beitragDurchUserGeaendert;
		/// <summary>
		/// Keeps cbProduktVariante_SelectedValueChanged from writing back while the combo is being
		/// filled during construction; cleared only at the end of the first fillGUI.
		/// </summary>
		private bool firststart = true;
		/// <summary>
		/// Set only in Beratung mode, to true for Rententyp.US and false for DV and PZ; passed to
		/// each editor's setData.
		/// </summary>
		private bool unterstuetzungskasse;
		/// <summary>
		/// Re-entrancy guard: fillGUI sets it while it updates controls, so value-changed events
		/// raised by those updates return early instead of calling fillGUI again.
		/// </summary>
		private bool updating;

		#endregion

		#region Constructors

		/// <summary>
		/// When no application context exists the constructor returns right after
		/// InitializeComponent, leaving rente null and the form with only its designer layout.
		/// </summary>
		public ErfassungBAV( VersorgungswegRente rente, eBeratungsauswahl beratungsauswahl )
		{
			this.InitializeComponent();
			if ( AppContextProvider.getApplicationContext() == null )
			{
				return;
			}
			this.registerKeyEventHandler( this );
			this.setVisualStyle();
			this.rente = rente;
			this.nettobeitragVI = this.rente.getNettobeitragVI();
			this.beitragDurchUserGeaendert = this.rente.isBeitragDurchUserGeaendert();
			// Forces the flag to true for as long as the dialog is open; the previous value sits
			// in beitragDurchUserGeaendert.
			this.rente.setBeitragDurchUserGeaendert( true );

			this.oldSelectedProduktvariante = this.rente.getProduktVariante();
			this.oldBruttobeitragVI = this.rente.getSparleistungAktuellesJahr( VIPA.VI );
			this.oldNettobeitragVI = this.rente.getNettobeitrag( VIPA.VI );
			this.oldBeitragsVorgabeVI = this.rente.getBeitragsvorgabe( VIPA.VI );
			this.oldBeitragsDynamikVI = this.rente.getBeitragsDynamik();
			this.oldBeitragsZahlungdauerVI = this.rente.getBeitragsZahlungsdauerVI();
			this.oldBeitragszahlungsdauerKuerzerVI = this.rente.isBeitragsZahlungsdauerKuerzenVI();
			this.oldRentengarantiezeitVI = this.rente.getRentengarantiezeitVI();

			// These branches only decide which begin age and insurance start fill the left-hand
			// labels and whether the PA group is shown.
			if ( this.Kunde.isVerheiratet() )
			{
				this.nettobeitragPA = this.rente.getNettobeitragPA();
				this.oldBruttobeitragPA = this.rente.getSparleistungAktuellesJahr( VIPA.PA );
				this.oldNettobeitragPA = this.rente.getNettobeitrag( VIPA.PA );
				this.oldBeitragsVorgabePA = this.rente.getBeitragsvorgabe( VIPA.PA );
				this.oldBeitragsDynamikPA = this.rente.getBeitragsDynamikPA();
				this.oldBeitragszahlungsdauerPA = this.rente.getBeitragsZahlungsdauerPA();
				this.oldBeitragszahlungsdauerKuerzerPA = this.rente.isBeitragsZahlungsdauerKuerzenPA();
				this.oldRentengarantiezeitPA = this.rente.getRentengarantiezeitPA();

				// When PA is eligible but VI is not, the PA group is hidden and the left-hand VI
				// labels show PA's begin age and insurance start instead.
				if ( this.isPAFoerderfaehig() )
				{
					if ( this.isVIFoerderfaehig() )
					{
						this.lblRentenbeginnalterVI.Text = string.Format( "{0} Jahre", base.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.VI ) );
						this.lblRentenbeginnalterPA.Text = string.Format( "{0} Jahre", base.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.PA ) );

						this.lblVersicherungsbeginn.Text = this.rente.getVersicherungsbeginnVI().toShortDateString();
						this.lblVersicherungsbeginnPA.Text = this.rente.getVersicherungsbeginnPA().toShortDateString();
					}
					else
					{
						this.grpRentenbeginnalterPA.Visible = false;
						this.lblRentenbeginnalterVI.Text = string.Format( "{0} Jahre", base.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.PA ) );
						this.lblVersicherungsbeginn.Text = this.rente.getVersicherungsbeginnPA().toShortDateString();
					}
				}
				else
				{
					this.grpRentenbeginnalterPA.Visible = false;
					this.lblRentenbeginnalterVI.Text = string.Format( "{0} Jahre", base.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.VI ) );
					this.lblVersicherungsbeginn.Text = this.rente.getVersicherungsbeginnVI().toShortDateString();
				}
			}
			else
			{
				this.grpRentenbeginnalterPA.Visible = false;
				this.lblRentenbeginnalterVI.Text = string.Format( "{0} Jahre", base.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.VI ) );
				this.lblVersicherungsbeginn.Text = this.rente.getVersicherungsbeginnVI().toShortDateString();
			}

			// Must run before fillGUI: InitializeCbProduktvariante sets unterstuetzungskasse,
			// which fillGUI passes on to the editors.
			this.InitializeCbProduktvariante( this.rente.getRententyp(), beratungsauswahl );
			this.InitializeCbRentengarantiezeit( beratungsauswahl );

			this.fillGUI();
		}

		/// <summary>
		/// Outside Beratung mode the list holds BAV and BAVGNB with texts from EnumTextPairProvider
		/// and stays selectable. In Beratung mode it holds one fixed entry chosen by rententyp, and
		/// the combo is disabled. A Rententyp other than DV, US or PZ leaves the list empty and
		/// unterstuetzungskasse false.
		/// </summary>
		private void InitializeCbProduktvariante( Rententyp rententyp, eBeratungsauswahl beratungsauswahl )
		{
			IListJN<KeyValuePairJN<System.Enum, string>> datasource = new ListJN<KeyValuePairJN<System.Enum, string>>();

			if ( beratungsauswahl != eBeratungsauswahl.Beratung )
			{
				datasource.add( new KeyValuePairJN<System.Enum, string>( ProduktVariante.BAV, EnumTextPairProvider.getEnumTextPair( ProduktVariante.BAV ).getText() ) );
				datasource.add( new KeyValuePairJN<System.Enum, string>( ProduktVariante.BAVGNB, EnumTextPairProvider.getEnumTextPair( ProduktVariante.BAVGNB ).getText() ) );
			}
			else
			{
				switch ( rententyp )
				{
					case Rententyp.DV:
						this.unterstuetzungskasse = false;
						this.cbProdutkvariante.Enabled = false;
						// Only gbDV keeps its own entry; any other current variant is listed as
						// gRP.
						if ( this.rente.getProduktVariante() == ProduktVariante.gbDV )
						{
							datasource.add( new KeyValuePairJN<System.Enum, string>( ProduktVariante.gbDV, "GENERATION business Direktversicherung" ) );
						}
						else
						{
							datasource.add( new KeyValuePairJN<System.Enum, string>( ProduktVariante.gRP, "Garantierter Rentenplan bAV Direktversicherung" ) );
						}
						break;
					case Rententyp.US:
						this.unterstuetzungskasse = true;
						this.cbProdutkvariante.Enabled = false;
						if ( this.rente.getProduktVariante() == ProduktVariante.gbDV )
						{
							datasource.add( new KeyValuePairJN<System.Enum, string>( ProduktVariante.gbDV, "GENERATION business Unterstützungskasse" ) );
						}
						else
						{
							datasource.add( new KeyValuePairJN<System.Enum, string>( ProduktVariante.gRP, "Garantierter Rentenplan bAV Unterstützungskasse" ) );
						}
						break;
					case Rententyp.PZ:
						this.unterstuetzungskasse = false;
						this.cbProdutkvariante.Enabled = false;
						if ( this.rente.getProduktVariante() == ProduktVariante.gbDV )
						{
							datasource.add( new KeyValuePairJN<System.Enum, string>( ProduktVariante.gbDV, "GENERATION business Pensionszusage" ) );
						}
						else
						{
							datasource.add( new KeyValuePairJN<System.Enum, string>( ProduktVariante.gRP, "Garantierter Rentenplan bAV Pensionszusage" ) );
						}
						break;
				}
			}
			// firststart is still true here, so a ValueChanged raised by this assignment does not
			// reach the rente.
			this.cbProdutkvariante.DataSource = datasource;
		}

		#endregion Constructors

		#region Methods Public

		/// <summary>
		/// Layout rule: variants BAV and BAVGNB use the BAVIVFP editors, any other variant uses the
		/// BAVGNB editors. A side's editor is shown and filled only if that side passes its
		/// eligibility check; when neither side passes, no setData is called.
		/// </summary>
		public void fillGUI()
		{
			if ( this.updating )
			{
				return;
			}

			this.updating = true;
			base.Titel = this.rente.getProdukt();

			// Example: isVerheiratet() true, variant BAV, PA eligible, VI not: the PA editor moves
			// to the VI editor's position, the form shrinks to 495 + 20 = 515 with designer sizes,
			// and only PA gets data.
			if ( this.Kunde.isVerheiratet() )
			{
				if ( this.rente.getProduktVariante() == ProduktVariante.BAV || this.rente.getProduktVariante() == ProduktVariante.BAVGNB )
				{
					this.bAVGNBPA.Visible = false;
					this.bAVGNBVI.Visible = false;

					if ( this.isPAFoerderfaehig() )
					{
						this.bAVIVFPPA.Visible = true;

						if ( this.isVIFoerderfaehig() )
						{
							this.bAVIVFPVI.Visible = true;
							this.setBAVDataOBVARA( true, true );
						}
						else
						{
							this.bAVIVFPVI.Visible = true;
							this.bAVIVFPPA.Location = this.bAVIVFPVI.Location;
							// One column wide: the group box width plus a 20-pixel margin.
							base.Width = this.grpProduktvariante.Width + 20;

							this.setBAVDataOBVARA( false, true );
						}
					}
					else
					{
						this.bAVIVFPPA.Visible = false;
						// PA column dropped: 1020 minus the VI editor width, e.g. 1020 − 500 =
						// 520.
						base.Width = SIZE - this.bAVGNBVI.Width;
						if ( this.isVIFoerderfaehig() )
						{
							this.bAVIVFPVI.Visible = true;
							this.setBAVDataOBVARA( true, false );
						}
						else
						{
							this.bAVIVFPVI.Visible = false;
						}
					}
				}
				else
				{
					this.bAVIVFPPA.Visible = false;
					this.bAVIVFPVI.Visible = false;

					if ( this.isPAFoerderfaehig() )
					{
						this.bAVIVFPPA.Visible = false;
						this.bAVGNBPA.Visible = true;
						if ( this.isVIFoerderfaehig() )
						{
							this.bAVIVFPVI.Visible = false;
							this.bAVGNBVI.Visible = true;
							this.setBAVDataGNB( true, true );
						}
						else
						{
							this.bAVGNBVI.Visible = false;
							this.bAVGNBPA.Location = this.bAVGNBVI.Location;
							base.Width = this.grpProduktvariante.Width + 20;

							this.setBAVDataGNB( false, true );
						}
					}
					else
					{
						this.bAVGNBPA.Visible = false;
						base.Width = SIZE - this.bAVGNBVI.Width;
						if ( this.isVIFoerderfaehig() )
						{
							this.bAVGNBVI.Visible = true;
							this.setBAVDataGNB( true, false );
						}
						else
						{
							this.bAVGNBVI.Visible = false;
						}
					}
				}
			}
			else
			{
				this.bAVGNBPA.Visible = false;
				this.bAVIVFPPA.Visible = false;

				// When Kunde.isVerheiratet() is false the form always uses the one-column width
				// and only the VI editors are considered.
				base.Width = this.grpProduktvariante.Width + 20;

				if ( this.rente.getProduktVariante() == ProduktVariante.BAV || this.rente.getProduktVariante() == ProduktVariante.BAVGNB )
				{
					this.bAVGNBVI.Visible = false;

					if ( this.isVIFoerderfaehig() )
					{
						this.setBAVDataOBVARA( true, false );
						this.bAVIVFPVI.Visible = true;
					}
					else
					{
						this.bAVIVFPVI.Visible = false;
					}
				}
				else
				{
					this.bAVIVFPVI.Visible = false;
					if ( this.isVIFoerderfaehig() )
					{
						this.setBAVDataGNB( true, false );
						this.bAVGNBVI.Visible = true;
					}
					else
					{
						this.bAVGNBVI.Visible = false;
					}
				}
			}

			// Set while updating is still true, so the resulting ValueChanged returns without
			// writing back.
			this.cbProdutkvariante.Value = this.rente.getProduktVariante();
			this.firststart = false;
			this.updating = false;
		}

		/// <summary>
		/// Offers 0 up to 85 minus the begin age, e.g. a begin age of 67 gives 0 to 18 (19 items);
		/// a begin age above 85 gives an empty list. If the combo reports no value after taking the
		/// rente's value, 5 is used. Outside Beratung mode the panel is hidden and the list stays
		/// empty.
		/// </summary>
		private void InitializeCbRentengarantiezeit( eBeratungsauswahl beratungsauswahl )
		{
			this.cbRentengarantiezeitVI.Items.Clear();

			if ( beratungsauswahl == eBeratungsauswahl.Beratung )
			{
				this.pnlRentengarantiezeitVI.Visible = true;
				for ( int i = 0 ; i <= 85 - this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.VI ) ; i++ )
				{
					this.cbRentengarantiezeitVI.Items.Add( i );
				}
				this.cbRentengarantiezeitVI.Value = this.rente.getRentengarantiezeitVI();
				if ( this.cbRentengarantiezeitVI.Value == null )
				{
					this.cbRentengarantiezeitVI.Value = 5;
				}
			}
			else
			{
				this.pnlRentengarantiezeitVI.Visible = false;
			}

			if ( this.Kunde.isVerheiratet() )
			{
				this.cbRentengarantiezeitPA.Items.Clear();

				if ( beratungsauswahl == eBeratungsauswahl.Beratung )
				{
					this.pnlRentengarantiezeitPA.Visible = true;
					// z is PA's begin age, read once before the loop starts.
					for ( int z = this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.PA ), i = 0 ; i <= 85 - z ; i++ )
					{
						this.cbRentengarantiezeitPA.Items.Add( i );
					}
					this.cbRentengarantiezeitPA.Value = this.rente.getRentengarantiezeitPA();
					if ( this.cbRentengarantiezeitPA.Value == null )
					{
						this.cbRentengarantiezeitPA.Value = 5;
					}
				}
				else
				{
					this.pnlRentengarantiezeitPA.Visible = false;
				}
			}
		}

		/// <summary>
		/// False when Kunde.isVerheiratet() is false. Otherwise, years left is the PA begin age
		/// minus the spouse's exact age at PA insurance start; e.g. 67 − 60.5 = 6.5, which fails a
		/// configured minimum of 12. If that passes, the begin age must reach the earliest
		/// subsidised age and the spouse must report isBAVfaehig().
		/// </summary>
		private bool isPAFoerderfaehig()
		{
			if ( this.Kunde.isVerheiratet() )
			{
				if ( this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.PA ) - this.Kunde.getEhegatte().getAlterExakt( this.rente.getVersicherungsbeginnPA() ) < ConfigManager.getInstance().getApplicationSettings().getMinLaufzeitBAV() )
				{
					return false;
				}
				return this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.PA ) >= this.Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV() && this.Kunde.getEhegatte().isBAVfaehig();
			}
			return false;
		}

		/// <summary>
		/// Same test as isPAFoerderfaehig for the VI side, using the interested person's age and VI
		/// dates and no isVerheiratet check.
		/// </summary>
		private bool isVIFoerderfaehig()
		{
			if ( this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.VI ) - this.Kunde.getInteressent().getAlterExakt( this.rente.getVersicherungsbeginnVI() ) < ConfigManager.getInstance().getApplicationSettings().getMinLaufzeitBAV() )
			{
				return false;
			}
			return this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter( VIPA.VI ) >= this.Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV() && this.Kunde.getInteressent().isBAVfaehig();
		}

		/// <summary>
		/// The flags choose which BAVIVFP editor gets data; both receive the same rente and
		/// unterstuetzungskasse but their own side's net contribution.
		/// </summary>
		private void setBAVDataOBVARA( bool bAVVIData, bool bAVPAData )
		{
			if ( bAVVIData )
			{
				this.bAVIVFPVI.setData( VIPA.VI, this.rente, this.nettobeitragVI, this.unterstuetzungskasse );
			}
			if ( bAVPAData )
			{
				this.bAVIVFPPA.setData( VIPA.PA, this.rente, this.nettobeitragPA, this.unterstuetzungskasse );
			}
		}

		/// <summary>
		/// Each requested side gets a fresh ZeitdatenService built from that side's insurance start
		/// and pension start year, the configured savings-years setting and monthly payment. Its
		/// three outputs go to the BAVGNB editor's setData along with the rente.
		/// </summary>
		private void setBAVDataGNB( bool bAVVIData, bool bAVPAData )
		{
			if ( bAVVIData )
			{
				IInputZeitdaten inputZeitdaten = new InputZeitdaten( this.rente.getVersicherungsbeginnVI(), this.rente.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.Monatlich );

				ZeitdatenService zeitdatenService = new ZeitdatenService( inputZeitdaten );

				this.bAVGNBVI.setData( VIPA.VI, this.rente, this.nettobeitragVI, this.unterstuetzungskasse, zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlJahreAnsparphase() );
			}

			if ( bAVPAData )
			{
				IInputZeitdaten inputZeitdaten = new InputZeitdaten( this.rente.getVersicherungsbeginnPA(), this.rente.getRentenbeginnJahrPA(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.Monatlich );

				ZeitdatenService zeitdatenService = new ZeitdatenService( inputZeitdaten );

				this.bAVGNBPA.setData( VIPA.PA, this.rente, this.nettobeitragPA, this.unterstuetzungskasse, zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlJahreAnsparphase() );
			}
		}

		/// <summary>
		/// DialogResult is set before Close so OnFormClosing sees OK and keeps the changes.
		/// </summary>
		private void btnOk_Click( object sender, EventArgs e )
		{
			this.DialogResult = DialogResult.OK;
			base.Close();
		}

		private void btnAbbrechen_Click( object sender, EventArgs e )
		{
			this.DialogResult = DialogResult.Cancel;
			base.Close();
		}

		/// <summary>
		/// Any result other than OK, including closing from the window frame, restores the
		/// snapshot. The Netto check reads the Beitragsvorgabe as the dialog left it, before the
		/// old one is written back. The net contribution is written as 12 times the snapshot value,
		/// e.g. 100 becomes 1200.
		/// </summary>
		protected override void OnFormClosing( FormClosingEventArgs e )
		{
			if ( base.DialogResult != DialogResult.OK )
			{
				// PA values are restored only in this branch, matching the constructor, which
				// snapshots them only here.
				if ( base.Kunde.isVerheiratet() )
				{
					this.rente.setSparleistungAktuellesJahr( VIPA.PA, this.oldBruttobeitragPA );
					if ( this.rente.getBeitragsvorgabe( VIPA.PA ) == Beitragsvorgabe.Netto )
					{
						this.rente.setNettobeitragPA( this.oldNettobeitragPA * 12 );
					}
					this.rente.setBeitragsvorgabe( VIPA.PA, this.oldBeitragsVorgabePA );

					this.rente.setBeitragsDynamik( VIPA.PA, this.oldBeitragsDynamikPA );
					this.rente.setBeitragsZahlungsdauer( VIPA.PA, this.oldBeitragszahlungsdauerPA );
					this.rente.setBeitragsZahlungsdauerKuerzen( VIPA.PA, this.oldBeitragszahlungsdauerKuerzerPA );
					this.rente.setRentengarantiezeitPA( this.oldRentengarantiezeitPA );
				}

				this.rente.setSparleistungAktuellesJahr( VIPA.VI, this.oldBruttobeitragVI );
				if ( this.rente.getBeitragsvorgabe( VIPA.VI ) == Beitragsvorgabe.Netto )
				{
					this.rente.setNettobeitragVI( this.oldNettobeitragVI * 12 );
				}
				this.rente.setBeitragsvorgabe( VIPA.VI, this.oldBeitragsVorgabeVI );

				this.rente.setBeitragsDynamik( VIPA.VI, this.oldBeitragsDynamikVI );
				this.rente.setBeitragsZahlungsdauer( VIPA.VI, this.oldBeitragsZahlungdauerVI );
				this.rente.setBeitragsZahlungsdauerKuerzen( VIPA.VI, this.oldBeitragszahlungsdauerKuerzerVI );
				// Product variant, user-changed flag and VI guarantee period are only ever reset
				// here, not in the PA branch.
				this.rente.setProduktVariante( this.oldSelectedProduktvariante );
				this.rente.setBeitragDurchUserGeaendert( this.beitragDurchUserGeaendert );
				this.rente.setRentengarantiezeitVI( this.oldRentengarantiezeitVI );
			}
			base.OnFormClosing( e );
		}

		/// <summary>
		/// Ignored during fillGUI and before the first fillGUI has finished. The cast expects the
		/// combo to hold a ProduktVariante; the new variant may switch the editor kind in fillGUI.
		/// </summary>
		private void cbProduktVariante_SelectedValueChanged( object sender, EventArgs e )
		{
			if ( this.updating || this.firststart )
			{
				return;
			}

			this.rente.setProduktVariante( ( ProduktVariante )this.cbProdutkvariante.Value );

			this.fillGUI();
		}
		
		/// <summary>
		/// Unlike the product-variant handler, the guarantee-period handlers check only updating,
		/// not firststart. The cast expects an int in the combo.
		/// </summary>
		private void cbRentengarantiezeitVI_SelectedIndexChanged( object sender, EventArgs e )
		{
			if ( this.updating )
			{
				return;
			}

			this.rente.setRentengarantiezeitVI( ( int )this.cbRentengarantiezeitVI.Value );

			this.fillGUI();
		}

		private void cbRentengarantiezeitPA_SelectedIndexChanged( object sender, EventArgs e )
		{
			if ( this.updating )
			{
				return;
			}

			this.rente.setRentengarantiezeitPA( ( int )this.cbRentengarantiezeitPA.Value );

			this.fillGUI();
		}

		#endregion

		/// <summary>
		/// Disposes the components container only when disposing from code and the container
		/// exists, then defers to the base form.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if ( disposing && this.components != null )
			{
				this.components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.grpProduktvariante = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlRentengarantiezeitVI = new Infragistics.Win.Misc.UltraPanel();
			this.lblRentengarantiezeitJahreVI = new Infragistics.Win.Misc.UltraLabel();
			this.lblRentengarantiezeitVI = new Infragistics.Win.Misc.UltraLabel();
			this.cbRentengarantiezeitVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.pnlVersicherungsbeginnVI = new Infragistics.Win.Misc.UltraPanel();
			this.lblVersicherungsbeginn = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlRentenbeginnalterVI = new Infragistics.Win.Misc.UltraPanel();
			this.lblRentenbeginnalterVI = new Infragistics.Win.Misc.UltraLabel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlDynamik = new Infragistics.Win.Misc.UltraPanel();
			this.cbProdutkvariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.lblProduktvariante = new Infragistics.Win.Misc.UltraLabel();
			this.grpRentenbeginnalterPA = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlRentengarantiezeitPA = new Infragistics.Win.Misc.UltraPanel();
			this.lblRentengarantiezeitJahrePA = new Infragistics.Win.Misc.UltraLabel();
			this.lblRentengarantiezeitPA = new Infragistics.Win.Misc.UltraLabel();
			this.cbRentengarantiezeitPA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.pnlVersicherungsbeginnPA = new Infragistics.Win.Misc.UltraPanel();
			this.lblVersicherungsbeginnPA = new Infragistics.Win.Misc.UltraLabel();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlRentenbeginnalterPA = new Infragistics.Win.Misc.UltraPanel();
			this.lblRentenbeginnalterPA = new Infragistics.Win.Misc.UltraLabel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.bAVIVFPPA = new DrateMex.CustomControls.Beitragserfassung.BAVIVFP();
			this.bAVGNBVI = new DrateMex.CustomControls.Beitragserfassung.BAVGNB();
			this.bAVGNBPA = new DrateMex.CustomControls.Beitragserfassung.BAVGNB();
			this.bAVIVFPVI = new DrateMex.CustomControls.Beitragserfassung.BAVIVFP();
			this.pnlHeader.SuspendLayout();
			this.grpProduktvariante.SuspendLayout();
			this.pnlRentengarantiezeitVI.SuspendLayout();
			this.pnlVersicherungsbeginnVI.SuspendLayout();
			this.pnlRentenbeginnalterVI.SuspendLayout();
			this.pnlDynamik.SuspendLayout();
			this.grpRentenbeginnalterPA.SuspendLayout();
			this.pnlRentengarantiezeitPA.SuspendLayout();
			this.pnlVersicherungsbeginnPA.SuspendLayout();
			this.pnlRentenbeginnalterPA.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size( 1014, 32 );
			this.pnlHeader.TabIndex = 0;
			// 
			// lblTitel
			// 
			this.lblTitel.TabIndex = 0;
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb( ( ( int )( ( ( byte )( 127 ) ) ) ), ( ( int )( ( ( byte )( 157 ) ) ) ), ( ( int )( ( ( byte )( 185 ) ) ) ) );
			this.btnAbbrechen.Location = new System.Drawing.Point( 523, 628 );
			this.btnAbbrechen.TabIndex = 11;
			this.btnAbbrechen.Click += new System.EventHandler( this.btnAbbrechen_Click );
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb( ( ( int )( ( ( byte )( 127 ) ) ) ), ( ( int )( ( ( byte )( 157 ) ) ) ), ( ( int )( ( ( byte )( 185 ) ) ) ) );
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb( ( ( int )( ( ( byte )( 200 ) ) ) ), ( ( int )( ( ( byte )( 214 ) ) ) ), ( ( int )( ( ( byte )( 225 ) ) ) ) );
			this.btnOk.Location = new System.Drawing.Point( 397, 628 );
			this.btnOk.TabIndex = 10;
			this.btnOk.Click += new System.EventHandler( this.btnOk_Click );
			// 
			// grpProduktvariante
			// 
			this.grpProduktvariante.Controls.Add( this.pnlRentengarantiezeitVI );
			this.grpProduktvariante.Controls.Add( this.pnlVersicherungsbeginnVI );
			this.grpProduktvariante.Controls.Add( this.pnlRentenbeginnalterVI );
			this.grpProduktvariante.Controls.Add( this.pnlDynamik );
			this.grpProduktvariante.Location = new System.Drawing.Point( 5, 40 );
			this.grpProduktvariante.Name = "grpProduktvariante";
			this.grpProduktvariante.Size = new System.Drawing.Size( 495, 126 );
			this.grpProduktvariante.TabIndex = 0;
			this.grpProduktvariante.TabStop = false;
			this.grpProduktvariante.Text = "Produktvariante";
			// 
			// pnlRentengarantiezeitVI
			// 
			this.pnlRentengarantiezeitVI.ClientArea.Controls.Add( this.lblRentengarantiezeitJahreVI );
			this.pnlRentengarantiezeitVI.ClientArea.Controls.Add( this.lblRentengarantiezeitVI );
			this.pnlRentengarantiezeitVI.ClientArea.Controls.Add( this.cbRentengarantiezeitVI );
			this.pnlRentengarantiezeitVI.Location = new System.Drawing.Point( 11, 94 );
			this.pnlRentengarantiezeitVI.Name = "pnlRentengarantiezeitVI";
			this.pnlRentengarantiezeitVI.Size = new System.Drawing.Size( 471, 25 );
			this.pnlRentengarantiezeitVI.TabIndex = 11;
			// 
			// lblRentengarantiezeitJahreVI
			// 
			this.lblRentengarantiezeitJahreVI.Location = new System.Drawing.Point( 212, 2 );
			this.lblRentengarantiezeitJahreVI.Name = "lblRentengarantiezeitJahreVI";
			this.lblRentengarantiezeitJahreVI.Size = new System.Drawing.Size( 111, 19 );
			this.lblRentengarantiezeitJahreVI.TabIndex = 5;
			this.lblRentengarantiezeitJahreVI.Text = "Jahre";
			// 
			// lblRentengarantiezeitVI
			// 
			this.lblRentengarantiezeitVI.Location = new System.Drawing.Point( 3, 1 );
			this.lblRentengarantiezeitVI.Name = "lblRentengarantiezeitVI";
			this.lblRentengarantiezeitVI.Size = new System.Drawing.Size( 134, 21 );
			this.lblRentengarantiezeitVI.TabIndex = 4;
			this.lblRentengarantiezeitVI.Text = "Rentengarantiezeit";
			// 
			// cbRentengarantiezeitVI
			// 
			this.cbRentengarantiezeitVI.DisplayMember = "Value";
			this.cbRentengarantiezeitVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbRentengarantiezeitVI.Location = new System.Drawing.Point( 160, 0 );
			this.cbRentengarantiezeitVI.Name = "cbRentengarantiezeitVI";
			this.cbRentengarantiezeitVI.Size = new System.Drawing.Size( 47, 21 );
			this.cbRentengarantiezeitVI.TabIndex = 5;
			this.cbRentengarantiezeitVI.ValueMember = "Key";
			this.cbRentengarantiezeitVI.ValueChanged += new System.EventHandler( this.cbRentengarantiezeitVI_SelectedIndexChanged );
			// 
			// pnlVersicherungsbeginnVI
			// 
			this.pnlVersicherungsbeginnVI.ClientArea.Controls.Add( this.lblVersicherungsbeginn );
			this.pnlVersicherungsbeginnVI.ClientArea.Controls.Add( this.label4 );
			this.pnlVersicherungsbeginnVI.Location = new System.Drawing.Point( 11, 42 );
			this.pnlVersicherungsbeginnVI.Name = "pnlVersicherungsbeginnVI";
			this.pnlVersicherungsbeginnVI.Size = new System.Drawing.Size( 471, 23 );
			this.pnlVersicherungsbeginnVI.TabIndex = 7;
			// 
			// lblVersicherungsbeginn
			// 
			this.lblVersicherungsbeginn.Location = new System.Drawing.Point( 160, 0 );
			this.lblVersicherungsbeginn.Name = "lblVersicherungsbeginn";
			this.lblVersicherungsbeginn.Size = new System.Drawing.Size( 172, 22 );
			this.lblVersicherungsbeginn.TabIndex = 2;
			this.lblVersicherungsbeginn.Text = "01.01.1900";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point( 3, 0 );
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size( 151, 22 );
			this.label4.TabIndex = 1;
			this.label4.Text = "Versicherungsbeginn";
			// 
			// pnlRentenbeginnalterVI
			// 
			this.pnlRentenbeginnalterVI.ClientArea.Controls.Add( this.lblRentenbeginnalterVI );
			this.pnlRentenbeginnalterVI.ClientArea.Controls.Add( this.label1 );
			this.pnlRentenbeginnalterVI.Location = new System.Drawing.Point( 11, 68 );
			this.pnlRentenbeginnalterVI.Name = "pnlRentenbeginnalterVI";
			this.pnlRentenbeginnalterVI.Size = new System.Drawing.Size( 471, 23 );
			this.pnlRentenbeginnalterVI.TabIndex = 6;
			// 
			// lblRentenbeginnalterVI
			// 
			this.lblRentenbeginnalterVI.Location = new System.Drawing.Point( 160, 0 );
			this.lblRentenbeginnalterVI.Name = "lblRentenbeginnalterVI";
			this.lblRentenbeginnalterVI.Size = new System.Drawing.Size( 172, 22 );
			this.lblRentenbeginnalterVI.TabIndex = 2;
			this.lblRentenbeginnalterVI.Text = "{0} Jahre";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point( 3, 0 );
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size( 151, 22 );
			this.label1.TabIndex = 1;
			this.label1.Text = "Alter bei Rentenbeginn ";
			// 
			// pnlDynamik
			// 
			this.pnlDynamik.ClientArea.Controls.Add( this.cbProdutkvariante );
			this.pnlDynamik.ClientArea.Controls.Add( this.lblProduktvariante );
			this.pnlDynamik.Location = new System.Drawing.Point( 11, 16 );
			this.pnlDynamik.Name = "pnlDynamik";
			this.pnlDynamik.Size = new System.Drawing.Size( 471, 23 );
			this.pnlDynamik.TabIndex = 5;
			// 
			// cbProdutkvariante
			// 
			this.cbProdutkvariante.DisplayMember = "Value";
			this.cbProdutkvariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbProdutkvariante.Location = new System.Drawing.Point( 160, 0 );
			this.cbProdutkvariante.Name = "cbProdutkvariante";
			this.cbProdutkvariante.Size = new System.Drawing.Size( 311, 21 );
			this.cbProdutkvariante.TabIndex = 0;
			this.cbProdutkvariante.ValueMember = "Key";
			this.cbProdutkvariante.ValueChanged += new System.EventHandler( this.cbProduktVariante_SelectedValueChanged );
			// 
			// lblProduktvariante
			// 
			this.lblProduktvariante.Location = new System.Drawing.Point( 3, 0 );
			this.lblProduktvariante.Name = "lblProduktvariante";
			this.lblProduktvariante.Size = new System.Drawing.Size( 151, 22 );
			this.lblProduktvariante.TabIndex = 3;
			this.lblProduktvariante.Text = "Produktvariante";
			// 
			// grpRentenbeginnalterPA
			// 
			this.grpRentenbeginnalterPA.Controls.Add( this.pnlRentengarantiezeitPA );
			this.grpRentenbeginnalterPA.Controls.Add( this.pnlVersicherungsbeginnPA );
			this.grpRentenbeginnalterPA.Controls.Add( this.pnlRentenbeginnalterPA );
			this.grpRentenbeginnalterPA.Location = new System.Drawing.Point( 512, 40 );
			this.grpRentenbeginnalterPA.Name = "grpRentenbeginnalterPA";
			this.grpRentenbeginnalterPA.Size = new System.Drawing.Size( 495, 126 );
			this.grpRentenbeginnalterPA.TabIndex = 12;
			this.grpRentenbeginnalterPA.TabStop = false;
			// 
			// pnlRentengarantiezeitPA
			// 
			this.pnlRentengarantiezeitPA.ClientArea.Controls.Add( this.lblRentengarantiezeitJahrePA );
			this.pnlRentengarantiezeitPA.ClientArea.Controls.Add( this.lblRentengarantiezeitPA );
			this.pnlRentengarantiezeitPA.ClientArea.Controls.Add( this.cbRentengarantiezeitPA );
			this.pnlRentengarantiezeitPA.Location = new System.Drawing.Point( 10, 94 );
			this.pnlRentengarantiezeitPA.Name = "pnlRentengarantiezeitPA";
			this.pnlRentengarantiezeitPA.Size = new System.Drawing.Size( 471, 25 );
			this.pnlRentengarantiezeitPA.TabIndex = 12;
			// 
			// lblRentengarantiezeitJahrePA
			// 
			this.lblRentengarantiezeitJahrePA.Location = new System.Drawing.Point( 212, 2 );
			this.lblRentengarantiezeitJahrePA.Name = "lblRentengarantiezeitJahrePA";
			this.lblRentengarantiezeitJahrePA.Size = new System.Drawing.Size( 111, 19 );
			this.lblRentengarantiezeitJahrePA.TabIndex = 5;
			this.lblRentengarantiezeitJahrePA.Text = "Jahre";
			// 
			// lblRentengarantiezeitPA
			// 
			this.lblRentengarantiezeitPA.Location = new System.Drawing.Point( 3, 1 );
			this.lblRentengarantiezeitPA.Name = "lblRentengarantiezeitPA";
			this.lblRentengarantiezeitPA.Size = new System.Drawing.Size( 134, 21 );
			this.lblRentengarantiezeitPA.TabIndex = 4;
			this.lblRentengarantiezeitPA.Text = "Rentengarantiezeit";
			// 
			// cbRentengarantiezeitPA
			// 
			this.cbRentengarantiezeitPA.DisplayMember = "Value";
			this.cbRentengarantiezeitPA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbRentengarantiezeitPA.Location = new System.Drawing.Point( 160, 0 );
			this.cbRentengarantiezeitPA.Name = "cbRentengarantiezeitPA";
			this.cbRentengarantiezeitPA.Size = new System.Drawing.Size( 47, 21 );
			this.cbRentengarantiezeitPA.TabIndex = 5;
			this.cbRentengarantiezeitPA.ValueMember = "Key";
			this.cbRentengarantiezeitPA.ValueChanged += new System.EventHandler( this.cbRentengarantiezeitPA_SelectedIndexChanged );
			// 
			// pnlVersicherungsbeginnPA
			// 
			this.pnlVersicherungsbeginnPA.ClientArea.Controls.Add( this.lblVersicherungsbeginnPA );
			this.pnlVersicherungsbeginnPA.ClientArea.Controls.Add( this.label5 );
			this.pnlVersicherungsbeginnPA.Location = new System.Drawing.Point( 11, 42 );
			this.pnlVersicherungsbeginnPA.Name = "pnlVersicherungsbeginnPA";
			this.pnlVersicherungsbeginnPA.Size = new System.Drawing.Size( 471, 23 );
			this.pnlVersicherungsbeginnPA.TabIndex = 8;
			// 
			// lblVersicherungsbeginnPA
			// 
			this.lblVersicherungsbeginnPA.Location = new System.Drawing.Point( 160, 0 );
			this.lblVersicherungsbeginnPA.Name = "lblVersicherungsbeginnPA";
			this.lblVersicherungsbeginnPA.Size = new System.Drawing.Size( 172, 22 );
			this.lblVersicherungsbeginnPA.TabIndex = 2;
			this.lblVersicherungsbeginnPA.Text = "01.01.1900";
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point( 3, 0 );
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size( 151, 22 );
			this.label5.TabIndex = 1;
			this.label5.Text = "Versicherungsbeginn";
			// 
			// pnlRentenbeginnalterPA
			// 
			this.pnlRentenbeginnalterPA.ClientArea.Controls.Add( this.lblRentenbeginnalterPA );
			this.pnlRentenbeginnalterPA.ClientArea.Controls.Add( this.label3 );
			this.pnlRentenbeginnalterPA.Location = new System.Drawing.Point( 11, 68 );
			this.pnlRentenbeginnalterPA.Name = "pnlRentenbeginnalterPA";
			this.pnlRentenbeginnalterPA.Size = new System.Drawing.Size( 471, 23 );
			this.pnlRentenbeginnalterPA.TabIndex = 7;
			// 
			// lblRentenbeginnalterPA
			// 
			this.lblRentenbeginnalterPA.Location = new System.Drawing.Point( 160, 0 );
			this.lblRentenbeginnalterPA.Name = "lblRentenbeginnalterPA";
			this.lblRentenbeginnalterPA.Size = new System.Drawing.Size( 172, 22 );
			this.lblRentenbeginnalterPA.TabIndex = 2;
			this.lblRentenbeginnalterPA.Text = "{0} Jahre";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point( 3, 0 );
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size( 151, 22 );
			this.label3.TabIndex = 1;
			this.label3.Text = "Alter bei Rentenbeginn ";
			// 
			// bAVIVFPPA
			// 
			this.bAVIVFPPA.Location = new System.Drawing.Point( 509, 170 );
			this.bAVIVFPPA.Name = "bAVIVFPPA";
			this.bAVIVFPPA.Size = new System.Drawing.Size( 500, 387 );
			this.bAVIVFPPA.TabIndex = 2;
			// 
			// bAVGNBVI
			// 
			this.bAVGNBVI.Location = new System.Drawing.Point( 3, 170 );
			this.bAVGNBVI.Name = "bAVGNBVI";
			this.bAVGNBVI.Size = new System.Drawing.Size( 500, 442 );
			this.bAVGNBVI.TabIndex = 1;
			// 
			// bAVGNBPA
			// 
			this.bAVGNBPA.Location = new System.Drawing.Point( 509, 170 );
			this.bAVGNBPA.Name = "bAVGNBPA";
			this.bAVGNBPA.Size = new System.Drawing.Size( 500, 442 );
			this.bAVGNBPA.TabIndex = 2;
			// 
			// bAVIVFPVI
			// 
			this.bAVIVFPVI.Location = new System.Drawing.Point( 3, 170 );
			this.bAVIVFPVI.Name = "bAVIVFPVI";
			this.bAVIVFPVI.Size = new System.Drawing.Size( 500, 387 );
			this.bAVIVFPVI.TabIndex = 1;
			// 
			// ErfassungBAV
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size( 1014, 660 );
			this.Controls.Add( this.grpRentenbeginnalterPA );
			this.Controls.Add( this.bAVIVFPPA );
			this.Controls.Add( this.grpProduktvariante );
			this.Controls.Add( this.bAVGNBVI );
			this.Controls.Add( this.bAVGNBPA );
			this.Controls.Add( this.bAVIVFPVI );
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Name = "ErfassungBAV";
			this.Text = "Erfassung Beitrag";
			this.Controls.SetChildIndex( this.bAVIVFPVI, 0 );
			this.Controls.SetChildIndex( this.bAVGNBPA, 0 );
			this.Controls.SetChildIndex( this.bAVGNBVI, 0 );
			this.Controls.SetChildIndex( this.grpProduktvariante, 0 );
			this.Controls.SetChildIndex( this.bAVIVFPPA, 0 );
			this.Controls.SetChildIndex( this.btnAbbrechen, 0 );
			this.Controls.SetChildIndex( this.btnOk, 0 );
			this.Controls.SetChildIndex( this.pnlHeader, 0 );
			this.Controls.SetChildIndex( this.grpRentenbeginnalterPA, 0 );
			this.pnlHeader.ResumeLayout( false );
			this.pnlHeader.PerformLayout();
			this.grpProduktvariante.ResumeLayout( false );
			this.pnlRentengarantiezeitVI.ResumeLayout( false );
			this.pnlVersicherungsbeginnVI.ResumeLayout( false );
			this.pnlRentenbeginnalterVI.ResumeLayout( false );
			this.pnlDynamik.ResumeLayout( false );
			this.grpRentenbeginnalterPA.ResumeLayout( false );
			this.pnlRentengarantiezeitPA.ResumeLayout( false );
			this.pnlVersicherungsbeginnPA.ResumeLayout( false );
			this.pnlRentenbeginnalterPA.ResumeLayout( false );
			this.ResumeLayout( false );

		}

		#endregion

		#region private

		private System.ComponentModel.IContainer components;

		private UltraGroupBox grpProduktvariante;

		private UltraPanel pnlDynamik;
		private UltraComboEditor cbProdutkvariante;
		private UltraPanel pnlRentengarantiezeitVI;
		private UltraLabel lblRentengarantiezeitJahreVI;
		private UltraLabel lblRentengarantiezeitVI;
		private UltraComboEditor cbRentengarantiezeitVI;
		private UltraLabel lblProduktvariante;
		/// <summary>
		/// Each editor kind exists once per side at the same spots (VI at x 3, PA at x 509);
		/// fillGUI shows only one kind at a time.
		/// </summary>
		private BAVGNB bAVGNBVI;
		private BAVGNB bAVGNBPA;
		private BAVIVFP bAVIVFPVI;
		private BAVIVFP bAVIVFPPA;
		private UltraGroupBox grpRentenbeginnalterPA;
		private UltraPanel pnlRentengarantiezeitPA;
		private UltraLabel lblRentengarantiezeitJahrePA;
		private UltraLabel lblRentengarantiezeitPA;
		private UltraComboEditor cbRentengarantiezeitPA;
		private UltraPanel pnlVersicherungsbeginnPA;
		private UltraLabel lblVersicherungsbeginnPA;
		private UltraLabel label5;
		private UltraPanel pnlRentenbeginnalterPA;
		private UltraLabel lblRentenbeginnalterPA;
		private UltraLabel label3;
		private UltraPanel pnlVersicherungsbeginnVI;
		private UltraLabel lblVersicherungsbeginn;
		private UltraLabel label4;
		private UltraPanel pnlRentenbeginnalterVI;
		private UltraLabel lblRentenbeginnalterVI;
		private UltraLabel label1;

		#endregion
	}
}
