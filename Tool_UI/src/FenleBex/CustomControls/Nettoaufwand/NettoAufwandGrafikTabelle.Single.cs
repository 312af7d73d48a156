/*
 * Shows a 3D pie chart that splits a pension product's contribution into three percentages
 * (product subsidy, tax saving and real contribution) for the current customer's scenario. setData
 * stores the label text, pension type and tax-saving output in fields, then runs fillGUI behind a
 * re-entry guard. fillGUI looks up the pension path for the chosen type in the scenario, passing
 * it values from the tax-saving output. It reads the three percentages from that path and hands
 * them to the chart with labels. The calculation variant from the application settings decides
 * between averaged figures and labels and the standard ones.
 */
using System.Windows.Forms;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base.Charting.PieChart3D;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinChart;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Common_Base_Calc.Types;
using Common_Base_Calc.Util;

namespace Tool_UI.FenleBex.CustomControls.Nettoaufwand
{
	public partial class NettoAufwandGrafikTabelle : UIBasisControl
	{
		/// <summary>
		/// Re-entry guard for DataUpdated. It is true while fillGUI runs, so a nested setData
		/// during a fill stores its values but does not start a second fill.
		/// </summary>
		private bool updating;
		private string textSteuerErsparnis = string.Empty;
		/// <summary>
		/// Selects which pension path fillGUI looks up. A value with no case in the switch leaves
		/// the Basisrente lookup result in place.
		/// </summary>
		private Rententyp rententyp;
		/// <summary>
		/// Supplies the savings series passed into every pension-path lookup. It must be set
		/// through setData before fillGUI runs, otherwise the first lookup dereferences null.
		/// </summary>
		private IOutputSteuerersparnis outputSteuerersparnis;

		public NettoAufwandGrafikTabelle()
		{
			InitializeComponent();


			// Chart setup runs only when an application context exists; without one, the chart
			// keeps only the settings applied in InitializeComponent.
			if (AppContextProvider.getApplicationContext() != null)
			{
                pieChart3DNettoAufwand1.setChart();
			}
		}

        public string TextSteuerErparnis
        {
            get
            {
                return textSteuerErsparnis;
            }
            set
            {
                textSteuerErsparnis = value;
            }
        }

		/// <summary>
		/// Stores all three inputs before redrawing, because fillGUI reads them from the fields
		/// rather than from parameters.
		/// </summary>
		public void setData(string textSteuerersparnis, Rententyp rententyp1, IOutputSteuerersparnis outputSteuerersparnis1)
		{
            textSteuerErsparnis = textSteuerersparnis;
			rententyp = rententyp1;
			outputSteuerersparnis = outputSteuerersparnis1;
			DataUpdated();
		}

		private void DataUpdated()
		{
			if (updating)
			{
				return;
			}
			updating = true;

            fillGUI();

			updating = false;
		}

		/// <summary>
		/// Fuellt die Controlls mit den Kundeninformationen des Szenarios
		/// </summary>
		public override void fillGUI()
		{
			// All three shares start at zero and the name starts empty. If the selected path
			// reports isIgnore(), they stay that way and the chart receives 0, 0, 0 with an empty
			// first label.
			decimal produktfoerderung = 0.0m;
			decimal steuerErsparnis = 0.0m;
			decimal realbeitrag = 0.0m;

            // Assumes the customer's scenario is a FenleBexSzenario; any other scenario type makes
            // the cast throw.
            var skd = (FenleBexSzenario) Kunde.getSzenario();
            var name = string.Empty;
            // The Basisrente lookup runs for every type. It remains the result for Basisrente and
            // for any type without a case, while the other cases replace it. The first argument is
            // what ListHelper.getJahresWertBetragDatum returns for the Gesamtersparnis series and
            // the path's own getVersicherungsbeginnVI date.
            VersorgungswegRente versorgungswegRente = skd.getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());

			switch (rententyp)
			{
				case Rententyp.Basisrente:
                    if (!versorgungswegRente.isIgnore())
                    {
                        name = "Steuerersparnis " + versorgungswegRente.getProduktShortName();
                        // In the beiTod variant, the name set just above is overwritten. The
                        // saving and real-contribution shares come from the first entry of the
                        // Alterseinkuenftegesetz savings series instead of the configured
                        // calculation basis, so that series must not be empty.
                        if (ConfigManager.getInstance().getApplicationSettings().getBerechnungsVariante() == BerechnungsVariante.beiTod)
                        {
                            name = "durchschnittl. Steuerersparnis Basisrente";
                            produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                            steuerErsparnis = versorgungswegRente.getProzentSteuerersparnisAlterseinkuenftegesetz(outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz().get(0).getBetragswert());
                            realbeitrag = versorgungswegRente.getProzentRealbeitrag(outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz().get(0).getBetragswert());
                        }
                        else
                        {
                            // In the standard variant, the shares are computed against the
                            // configured BerechnungsBasis, the same way every non-Basisrente case
                            // does.
                            produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                            steuerErsparnis = versorgungswegRente.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                            realbeitrag = versorgungswegRente.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                        }
                    }
                    
					
					break;
                case Rententyp.BAV_DIREKTVERSICHERUNG:

                    // Each bAV case follows the same pattern with its own scenario path: look up
                    // with the same four savings arguments, skip when ignored, otherwise label
                    // with "Produktförderung" plus the product short name.
                    versorgungswegRente = skd.getVersorgungsWegBetrieblicheAltersVorsorge(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    if (!versorgungswegRente.isIgnore())
                    {
                        name = "Produktförderung " + versorgungswegRente.getProduktShortName();
                        produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                        steuerErsparnis = versorgungswegRente.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                        realbeitrag = versorgungswegRente.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                    }

                    break;
                    
                case Rententyp.BAV_DIREKTZUSAGE:
                    versorgungswegRente = skd.getVersorgungsWegBAVDirektzusage(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungsWegBAVDirektzusage().getVersicherungsbeginnVI()),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    if (!versorgungswegRente.isIgnore())
                    {
                        name = "Produktförderung " + versorgungswegRente.getProduktShortName();
                        produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                        steuerErsparnis = versorgungswegRente.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                        realbeitrag = versorgungswegRente.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                    }
                    break;
                case Rententyp.BAV_PENSIONSFONDS:
                    versorgungswegRente = skd.getVersorgungsWegBAVPensionsfonds(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungsWegBAVPensionsfonds().getVersicherungsbeginnVI()),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    if (!versorgungswegRente.isIgnore())
                    {
                        name = "Produktförderung " + versorgungswegRente.getProduktShortName();
                        produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                        steuerErsparnis = versorgungswegRente.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                        realbeitrag = versorgungswegRente.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                    }
                    break;
                case Rententyp.BAV_PENSIONSKASSE:
                    versorgungswegRente = skd.getVersorgungsWegBAVPensionskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungsWegBAVPensionskasse().getVersicherungsbeginnVI()),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    if (!versorgungswegRente.isIgnore())
                    {
                        name = "Produktförderung " + versorgungswegRente.getProduktShortName();
                        produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                        steuerErsparnis = versorgungswegRente.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                        realbeitrag = versorgungswegRente.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                    }
                    break;
                case Rententyp.BAV_UNTERSTÜTZUNGSKASSE:
                    versorgungswegRente = skd.getVersorgungsWegBAVUnterstuetzungskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungsWegBAVUnterstuetzungskasse().getVersicherungsbeginnVI()),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    if (!versorgungswegRente.isIgnore())
                    {
                        name = "Produktförderung " + versorgungswegRente.getProduktShortName();
                        produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                        steuerErsparnis = versorgungswegRente.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                        realbeitrag = versorgungswegRente.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                    }
                    break;
				case Rententyp.KlassischeRente:

                    // The ignore check below uses a second lookup with the same arguments, while
                    // the name and shares are read from the result stored here.
                    versorgungswegRente = skd.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                        outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    if (!skd.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                        outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                        outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
                    {
                        name = "Produktförderung " + versorgungswegRente.getProduktShortName();
                        produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                        steuerErsparnis = versorgungswegRente.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                        realbeitrag = versorgungswegRente.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                    }
					break;

				case Rententyp.Riester:
                    versorgungswegRente = skd.getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), skd.getVersorgungsWegRiester().getVersicherungsbeginnVI()),
											outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
											outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
											outputSteuerersparnis.getGesamtErsparnisSchnitt());
                    if (!versorgungswegRente.isIgnore())
                    {
                        // Riester uses a fixed label without the product short name.
                        name = "Riesterförderung";
                        produktfoerderung = versorgungswegRente.getProzentProduktfoerderung();
                        steuerErsparnis = versorgungswegRente.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                        realbeitrag = versorgungswegRente.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
                    }
					break;
			}

            // The legend carries only the start year of the path selected above, so a start in
            // year Y reads "Vorsorge-Ersparnis Y". An ignored path still supplies its year here.
            var legendName = string.Format("Vorsorge-Ersparnis {0}", versorgungswegRente.getVersicherungsbeginnVI().getYear());

            // The calculation variant is checked again here for every type. In the beiTod variant,
            // all types get the averaged labels, although only the Basisrente case switches its
            // figures.
            if (ConfigManager.getInstance().getApplicationSettings().getBerechnungsVariante() == BerechnungsVariante.beiTod)
            {
                pieChart3DNettoAufwand1.setData(produktfoerderung, steuerErsparnis, realbeitrag, name, "durchschnittl. Steuerersparnis AltEinkG", "durchschnittl. Realbeitrag");
            }
            else
            {
                pieChart3DNettoAufwand1.setData(produktfoerderung, steuerErsparnis, realbeitrag, name, legendName, "Realbeitrag");
            }

			// The chart is created hidden in InitializeComponent and is shown here once the shares
			// have been passed to it.
			pieChart3DNettoAufwand1.Visible = true;
		}
	}
}
