/*
 * Shows a monthly cost breakdown for one pension product in five rows: gross contribution, subsidy
 * or tax saving, net contribution, provision saving and the resulting real contribution
 * (Realbeitrag), with the Realbeitrag repeated in the heading. A caller hands over a text, a
 * Rententyp and an IOutputSteuerersparnis through setData, which stores them and runs fillGUI once
 * through the DataUpdated guard. fillGUI takes the scenario from the customer and asks it for the
 * VersorgungswegRente that matches the Rententyp. It then picks a current-year view or an
 * Alternative3 view, and each show method writes captions and read-only currency fields from that
 * path. The chosen path stays in versorgungsWeg, and the info, calculator and detail click
 * handlers read it later, so a fill has to run before those buttons are used.
 */
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using System;
using System.Windows.Forms;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using Common_UI;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using Common_UI.ButtonControls;
using Tool_Core.FenleBex.Model.SzenarioDaten;

namespace Tool_UI.FenleBex.CustomControls.Nettoaufwand
{
	/// <summary>
	/// A read-only display panel. Members used here but not declared here, such as Kunde, fillGUI,
	/// openInfoBox and registerKeyEventHandler, come from the UIBasisControl base chain.
	/// </summary>
	public class NettoAufwand : UIBasisControl
	{
		/// <summary>
		/// {0} takes the word for the figure and {1} the formatted monthly amount, for example
		/// "Realbeitrag" and the euro value.
		/// </summary>
		private const string LBL_UEBERSCHRIFT_NETTOAUFWAND_TEXT = "Beitragskonstellation mit {0} {1}:";

		/// <summary>
		/// Assigned only in setData. fillGUI and every click handler dereference it, so setData has
		/// to run before a fill or a button click.
		/// </summary>
		protected IOutputSteuerersparnis outputSteuerersparnis;

		/// <summary>
		/// Chooses the switch branch in fillGUI and in each click handler. A value that matches no
		/// case leaves the fields as they were and opens no dialog.
		/// </summary>
		protected Rententyp rententyp;

		/// <summary>
		/// Reassigned from Kunde at the start of every fill. It is null until the first fill, and
		/// the calculator and Riester detail handlers read this cached copy.
		/// </summary>
		protected FenleBexSzenario szenario;

		/// <summary>
		/// Kept so the Alternative3 views can write it back into label2 after a current-year view
		/// has replaced that caption.
		/// </summary>
		private string textSteuerersparnis;

		/// <summary>
		/// Reentrancy flag for DataUpdated. It is true only while fillGUI is running.
		/// </summary>
		private bool updating;

		/// <summary>
		/// Path from the last switch case that ran. It is null before the first fill, and a fill
		/// whose Rententyp matches no case keeps the earlier path.
		/// </summary>
		private VersorgungswegRente versorgungsWeg;

		/// <summary>
		/// Designer container. Dispose disposes it only when it is set.
		/// </summary>
		private System.ComponentModel.IContainer components;
		
		/// <summary>
		/// Info button on the provision-saving row. Its text depends on the calculation variant.
		/// </summary>
		protected InfoButton btnInfoSERAltEinkG;

		/// <summary>
		/// Info button on the gross-contribution row. It opens one text per product family.
		/// </summary>
		protected InfoButton btnInfoBruttobeitrag;

		/// <summary>
		/// Heading that shows the monthly Realbeitrag. fillGUI rewrites it on every fill.
		/// </summary>
		private UltraLabel lblUeberschriftNettoaufwand;

		/// <summary>
		/// Caption of the gross-contribution row. Current-year views add the contribution dynamic
		/// to it.
		/// </summary>
		private UltraLabel label1;

		/// <summary>
		/// Caption of the subsidy row. It takes textSteuerersparnis or a fixed per-product text.
		/// </summary>
		private UltraLabel label2;

		/// <summary>
		/// Caption of the net-contribution row.
		/// </summary>
		private UltraLabel label3;

		/// <summary>
		/// Caption of the provision-saving row. Its year is rewritten at the end of every fill.
		/// </summary>
		private UltraLabel lblVorsorgeErsparnis;

		/// <summary>
		/// Caption of the Realbeitrag row. Only the Basisrente average view changes it, and nothing
		/// here sets it back.
		/// </summary>
		private UltraLabel label5;

		/// <summary>
		/// Read-only value of the gross row. Depending on the view it holds a yearly amount divided
		/// by 12 or the path's gross contribution as returned.
		/// </summary>
		private CurrencyInput neBruttobeitrag;

		/// <summary>
		/// Read-only monthly subsidy or tax saving.
		/// </summary>
		private CurrencyInput neSteuerersparnisBeitrag;

		/// <summary>
		/// Read-only net contribution, shown as the path returns it except in the Basisrente
		/// average view.
		/// </summary>
		private CurrencyInput neNettoBeitrag;

		/// <summary>
		/// Read-only monthly provision saving.
		/// </summary>
		private CurrencyInput neGesamtersparnisAktuellesJahr;

		/// <summary>
		/// Read-only monthly Realbeitrag. It always ends up equal to the amount in the heading.
		/// </summary>
		private CurrencyInput neNettoaufwand;

		/// <summary>
		/// Calculator button. Its click handler is virtual, so subclasses can replace the dialog it
		/// opens.
		/// </summary>
		public CalcButton btnRentenRechner;

		/// <summary>
		/// Info button on the subsidy row. Basisrente and Riester fills hide it, and no line here
		/// shows it again.
		/// </summary>
		protected InfoButton btnInfoSteuerersparnis;

		/// <summary>
		/// Footnote label under the rows. Only bAV fills with a usable path make it visible.
		/// </summary>
		private UltraLabel lblDurchfuehrungsweg;

		/// <summary>
		/// One-pixel separator between the subsidy row and the net row.
		/// </summary>
		private UltraPanel panel1;

		/// <summary>
		/// One-pixel separator above the Realbeitrag row.
		/// </summary>
		private UltraPanel panel2;

		/// <summary>
		/// Opens the provision-saving detail dialog. fillGUI hides it when the total AltEinkG
		/// saving is not positive.
		/// </summary>
		protected DetailButton btnDetailSteuerersparnis;

		/// <summary>
		/// Opens the savings-phase detail dialog for the current path.
		/// </summary>
		protected DetailButton btnDetailAnsparphase;

		/// <summary>
		/// Registering the key handlers needs an application context. Without one, as when a
		/// designer builds the control, the constructor stops after InitializeComponent.
		/// </summary>
		public NettoAufwand()
		{
			// The layout is built before the context check, so the control is complete even when
			// the constructor returns early.
			InitializeComponent();
			if (AppContextProvider.getApplicationContext() == null)
			{
				return;
			}
			// Registers the key handlers on this control itself.
			registerKeyEventHandler(this);
		}

		/// <summary>
		/// Setting this only stores the value and does not redraw. Call setData, or fillGUI through
		/// the base, to show the new product.
		/// </summary>
		public Rententyp Rententyp
		{
			get
			{
				return rententyp;
			}
			set
			{
				rententyp = value;
			}
		}

		/// <summary>
		/// Stores the inputs and redraws the panel at once. The tax-saving text is kept in a field
		/// because the Alternative3 views write it into label2 again on every fill.
		/// </summary>
		public void setData(string textSteuerersparnis1, Rententyp rententyp1, IOutputSteuerersparnis outputSteuerersparnis1)
		{
			textSteuerersparnis = textSteuerersparnis1;
			// label2 is set right away. Current-year views then replace it with their fixed text
			// during the fill below.
			label2.Text = textSteuerersparnis1;
			rententyp = rententyp1;
			outputSteuerersparnis = outputSteuerersparnis1;
			// Must come after the three fields are stored, because fillGUI reads all of them.
			DataUpdated();
		}

		/// <summary>
		/// The updating flag blocks a nested fill. A fill started while another one is still
		/// running returns without redrawing.
		/// </summary>
		private void DataUpdated()
		{
			if (updating)
			{
				return;
			}
			updating = true;
			fillGUI();
			// No try/finally surrounds the fill. If fillGUI throws, the flag stays true and every
			// later DataUpdated call returns without drawing.
			updating = false;
		}

		/// <summary>
		/// Rebuilds every value for the current Rententyp. The chosen VersorgungswegRente is stored
		/// in versorgungsWeg, and the click handlers read it later. If the path reports isIgnore,
		/// its branch leaves the fields untouched and nettoaufwand stays 0, so the heading shows a
		/// real contribution of 0.
		/// </summary>
		public override void fillGUI()
		{
			// This starts at zero so the heading always has a value, even when no case of the
			// switch matches.
			decimal nettoaufwand = 0.0m;
			// The label is hidden first. Only the bAV branches with a usable path show it again,
			// so Basisrente, Privat and Riester never display a Durchführungsweg line.
			lblDurchfuehrungsweg.Visible = false;
			// The cast requires the customer's scenario to be a FenleBexSzenario; any other type
			// throws InvalidCastException here.
			szenario = (FenleBexSzenario)base.Kunde.getSzenario();
			// Paired with ResumeLayout at the end of the method, so the many text and value
			// changes below cause no relayout in between.
			SuspendLayout();
			switch (rententyp)
			{
			case Rententyp.BASISRENTE:
				// The product's own insurance start picks the yearly savings entry that feeds the
				// path. The call is made once without arguments to read that start date, then
				// again with the derived values.
				versorgungsWeg = szenario.getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				if (!versorgungsWeg.isIgnore())
				{
					// The parameter NettoaufwandBerechnung chooses between current-year figures
					// and figures on the configured calculation base. Every annual amount is
					// divided by 12m to get a monthly one, for example 1,200.00 per year becomes
					// 100.00 per month.
					if (base.Kunde.getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.AKTUELLES_JAHR)
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(BerechnungsBasis.AKTUELLES_JAHR) / 12m;
						showWerteAktuellesJahrBasisrente(nettoaufwand);
					}
					else
					{
						// Only Basisrente has this switch. With the classic calculation variant it
						// uses the average real contribution; otherwise it uses the real
						// contribution on the configured base.
						nettoaufwand = ((ConfigManager.getInstance().getApplicationSettings().getBerechnungsVariante() != BerechnungsVariante.klassisch) ? (versorgungsWeg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12m) : (versorgungsWeg.getSchnittRealbeitragNull() / 12m));
						showWerteAlternative3Basisrente(nettoaufwand);
					}
					// Basisrente has no separate tax-saving info text, so its info button is
					// hidden. The bAV and Privat branches leave the button as it was.
					btnInfoSteuerersparnis.Visible = false;
				}
				break;
			case Rententyp.BAV_DIREKTVERSICHERUNG:
				// Same pattern as Basisrente, with the path taken from
				// getVersorgungsWegBetrieblicheAltersVorsorge. The result depends on three output
				// figures plus the yearly savings value that matches this path's own insurance
				// start.
				versorgungsWeg = szenario.getVersorgungsWegBetrieblicheAltersVorsorge(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				if (!versorgungsWeg.isIgnore())
				{
					if (base.Kunde.getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.AKTUELLES_JAHR)
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(BerechnungsBasis.AKTUELLES_JAHR) / 12m;
						showWerteAktuellesJahrBAVDirektversicherung(nettoaufwand);
					}
					else
					{
						// The bAV, Privat and Riester branches have no classic-variant choice.
						// They always use the real contribution on the configured base, for
						// example 3,000.00 per year becomes 250.00 per month.
						nettoaufwand = versorgungsWeg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12m;
						showWerteAlternative3BAV(nettoaufwand);
					}
					// Shown again here because the fill hid it first. The text names the path's
					// product.
					lblDurchfuehrungsweg.Visible = true;
					// The leading asterisk matches the "*" at the end of the bAV subsidy text in
					// label2.
					lblDurchfuehrungsweg.Text = string.Format("* Durchführungsweg: {0}", versorgungsWeg.getProdukt());
				}
				break;
			case Rententyp.BAV_Direktzusage:
				// Direktzusage follows the Direktversicherung steps with its own path getter and
				// its own pair of show methods.
				versorgungsWeg = szenario.getVersorgungsWegBAVDirektzusage(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBAVDirektzusage().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				if (!versorgungsWeg.isIgnore())
				{
					if (base.Kunde.getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.AKTUELLES_JAHR)
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(BerechnungsBasis.AKTUELLES_JAHR) / 12m;
						showWerteAktuellesJahrBAVDirektzusage(nettoaufwand);
					}
					else
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12m;
						showWerteAlternative3DZ(nettoaufwand);
					}
					lblDurchfuehrungsweg.Visible = true;
					lblDurchfuehrungsweg.Text = string.Format("* Durchführungsweg: {0}", versorgungsWeg.getProdukt());
				}
				break;
			case Rententyp.BAV_PENSIONSFONDS:
				// Pensionsfonds follows the same steps with getVersorgungsWegBAVPensionsfonds.
				versorgungsWeg = szenario.getVersorgungsWegBAVPensionsfonds(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBAVPensionsfonds().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				if (!versorgungsWeg.isIgnore())
				{
					if (base.Kunde.getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.AKTUELLES_JAHR)
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(BerechnungsBasis.AKTUELLES_JAHR) / 12m;
						showWerteAktuellesJahrBAVPensionsfonds(nettoaufwand);
					}
					else
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12m;
						showWerteAlternative3PF(nettoaufwand);
					}
					lblDurchfuehrungsweg.Visible = true;
					lblDurchfuehrungsweg.Text = string.Format("* Durchführungsweg: {0}", versorgungsWeg.getProdukt());
				}
				break;
			case Rententyp.BAV_PK:
				// Pensionskasse follows the same steps with getVersorgungsWegBAVPensionskasse.
				versorgungsWeg = szenario.getVersorgungsWegBAVPensionskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBAVPensionskasse().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				if (!versorgungsWeg.isIgnore())
				{
					if (base.Kunde.getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.AKTUELLES_JAHR)
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(BerechnungsBasis.AKTUELLES_JAHR) / 12m;
						showWerteAktuellesJahrBAVPensionskasse(nettoaufwand);
					}
					else
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12m;
						showWerteAlternative3PK(nettoaufwand);
					}
					lblDurchfuehrungsweg.Visible = true;
					lblDurchfuehrungsweg.Text = string.Format("* Durchführungsweg: {0}", versorgungsWeg.getProdukt());
				}
				break;
			case Rententyp.BAV_UNTERSTÜTZUNGSKASSE:
				// Unterstützungskasse follows the same steps with
				// getVersorgungsWegBAVUnterstuetzungskasse.
				versorgungsWeg = szenario.getVersorgungsWegBAVUnterstuetzungskasse(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBAVUnterstuetzungskasse().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				if (!versorgungsWeg.isIgnore())
				{
					if (base.Kunde.getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.AKTUELLES_JAHR)
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(BerechnungsBasis.AKTUELLES_JAHR) / 12m;
						showWerteAktuellesJahrBAVUnterstuetzungskasse(nettoaufwand);
					}
					else
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12m;
						showWerteAlternative3UK(nettoaufwand);
					}
					lblDurchfuehrungsweg.Visible = true;
					lblDurchfuehrungsweg.Text = string.Format("* Durchführungsweg: {0}", versorgungsWeg.getProdukt());
				}
				break;
			case Rententyp.Privat:
				// Privat takes its path from getVersorgungswegKlassischeRente. It sets no
				// Durchführungsweg footnote and leaves the tax-saving info button as it was.
				versorgungsWeg = szenario.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				if (!versorgungsWeg.isIgnore())
				{
					if (base.Kunde.getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.AKTUELLES_JAHR)
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(BerechnungsBasis.AKTUELLES_JAHR) / 12m;
						showWerteAktuellesJahrPRIVAT(nettoaufwand);
					}
					else
					{
						nettoaufwand = versorgungsWeg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12m;
						showWerteAlternative3Privat(nettoaufwand);
					}
				}
				break;
			case Rententyp.Riester:
			{
				// The yearly value is computed once and reused. Every later
				// getVersorgungsWegRiester call in this branch gets the same arguments.
				decimal jahresWertBetragDatum = ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegRiester().getVersicherungsbeginnVI());
				// Storing the path here lets the heading year line after the switch and the click
				// handlers see the Riester path as well.
				versorgungsWeg = szenario.getVersorgungsWegRiester(jahresWertBetragDatum, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				// The ignore test, and each value written below, come from a new
				// getVersorgungsWegRiester call rather than from versorgungsWeg.
				if (!szenario.getVersorgungsWegRiester(jahresWertBetragDatum, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
				{
					// Riester always uses the calculation base from the settings and ignores
					// NettoaufwandBerechnung. Its label shows the year of the calculation date.
					lblVorsorgeErsparnis.Text = $"abzgl. Vorsorge-Ersparnis {AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()} p.M.";
					nettoaufwand = szenario.getVersorgungsWegRiester(jahresWertBetragDatum, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12m;
					// Gross and net contributions are shown as the path returns them. The total
					// subsidy and the relevant saving are yearly amounts divided by 12, as in the
					// Alternative3 views.
					neBruttobeitrag.Value = szenario.getVersorgungsWegRiester(jahresWertBetragDatum, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getBruttobeitrag();
					neSteuerersparnisBeitrag.Value = szenario.getVersorgungsWegRiester(jahresWertBetragDatum, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getGesamtfoerderungAktuellesJahr() / 12m;
					neNettoBeitrag.Value = szenario.getVersorgungsWegRiester(jahresWertBetragDatum, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getNettobeitrag();
					// The yearly savings value passed here is looked up with versorgungsWeg's
					// insurance start, which is the Riester path stored above.
					neGesamtersparnisAktuellesJahr.Value = szenario.getVersorgungsWegRiester(jahresWertBetragDatum, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).getRelevanteErparnis(VIPA.Vorsorge, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), versorgungsWeg.getVersicherungsbeginnVI())) / 12m;
					neNettoaufwand.Value = nettoaufwand;
					// The tax-saving info handler has no Riester case, so the button is hidden.
					btnInfoSteuerersparnis.Visible = false;
				}
				break;
			}
			}
			// The savings detail button is hidden when the total tax saving under the AltEinkG is
			// zero or negative. This class contains no line that shows it again.
			if (outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzGesamt() <= 0m)
			{
				btnDetailSteuerersparnis.Visible = false;
			}
			// The format string here is the same as LBL_UEBERSCHRIFT_NETTOAUFWAND_TEXT.
			// FormatJN.EUROWertLong renders the monthly value with the € sign.
			lblUeberschriftNettoaufwand.Text = string.Format("Beitragskonstellation mit {0} {1}:", "Realbeitrag", FormatJN.EUROWertLong(nettoaufwand, "€"));
			// This runs after the switch and takes the year from the insurance start. It replaces
			// the text set by the Riester branch and by the Basisrente average view. If no case of
			// the switch ran, versorgungsWeg still holds the path from an earlier fill.
			lblVorsorgeErsparnis.Text = $"abzgl. Vorsorge-Ersparnis {versorgungsWeg.getVersicherungsbeginnVI().getYear()} p.M.";
			// performLayout is false because the controls keep fixed positions and only their
			// texts and values change.
			ResumeLayout(performLayout: false);
		}

		/// <summary>
		/// Alternative3 views show the gross contribution as the path returns it. The yearly
		/// subsidy and the relevant saving are divided by 12.
		/// </summary>
		private void showWerteAlternative3Privat(decimal nettoaufwand)
		{
			label1.Text = "Bruttobeitrag p.M.";
			label2.Text = textSteuerersparnis;
			label3.Text = "= Nettobeitrag p.M.";
			neBruttobeitrag.Value = versorgungsWeg.getBruttobeitrag();
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			// The relevant saving is computed for VIPA.Vorsorge from the average AltEinkG saving
			// and the yearly value at the insurance start, then made monthly; 600.00 per year
			// shows as 50.00.
			neGesamtersparnisAktuellesJahr.Value = versorgungsWeg.getRelevanteErparnis(VIPA.Vorsorge, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), versorgungsWeg.getVersicherungsbeginnVI())) / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Current-year views put the contribution dynamic into label1. P2 formats a fraction as a
		/// percentage with two decimals, for example 0.025 becomes 2.50 %, using the current
		/// culture's symbol.
		/// </summary>
		private void showWerteAktuellesJahrPRIVAT(decimal nettoaufwand)
		{
			// The Dynamik value is read from the path, so a path with 0 dynamic shows 0.00 %.
			label1.Text = string.Format("Bruttobeitrag p.M. (mit {0:P2} Dynamik)", versorgungsWeg.getBeitragsDynamik());
			label2.Text = "abzgl. Förderung durch den Beitrag p.M.\nin die private Rente";
			label3.Text = "= Nettobeitrag p.M";
			// The current-year savings amount is made monthly, for example 2,400.00 becomes
			// 200.00.
			neBruttobeitrag.Value = versorgungsWeg.getSparleistungAktuellesJahr() / 12m;
			// Privat and Basisrente show the first-year tax saving of the savings phase, while bAV
			// shows the total current-year subsidy.
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getSteuerErsparnisErstesJahrAnsparphase() / 12m;
			// The net contribution is not divided by 12 here, while the gross and saving rows are.
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			// The current-year saving always comes from the first entry of the total-savings list,
			// whatever the insurance start is.
			neGesamtersparnisAktuellesJahr.Value = outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert() / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Same steps as the Privat Alternative3 view. The values come from the Unterstützungskasse
		/// path stored by fillGUI.
		/// </summary>
		private void showWerteAlternative3UK(decimal nettoaufwand)
		{
			label1.Text = "Bruttobeitrag p.M.";
			label2.Text = textSteuerersparnis;
			label3.Text = "= Nettobeitrag p.M.";
			neBruttobeitrag.Value = versorgungsWeg.getBruttobeitrag();
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = versorgungsWeg.getRelevanteErparnis(VIPA.Vorsorge, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), versorgungsWeg.getVersicherungsbeginnVI())) / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// bAV current-year views differ from Privat in two ways. label2 gets the asterisked bAV
		/// text that points to the Durchführungsweg footnote, and the subsidy row uses the total
		/// current-year subsidy.
		/// </summary>
		private void showWerteAktuellesJahrBAVUnterstuetzungskasse(decimal nettoaufwand)
		{
			label1.Text = string.Format("Bruttobeitrag p.M. (mit {0:P2} Dynamik)", versorgungsWeg.getBeitragsDynamik());
			label2.Text = "abzgl. Förderung durch den Beitrag p.M.\nin die bAV *";
			label3.Text = "= Nettobeitrag p.M";
			neBruttobeitrag.Value = versorgungsWeg.getSparleistungAktuellesJahr() / 12m;
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert() / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Same steps as the other Alternative3 views, with the Pensionskasse path.
		/// </summary>
		private void showWerteAlternative3PK(decimal nettoaufwand)
		{
			label1.Text = "Bruttobeitrag p.M.";
			label2.Text = textSteuerersparnis;
			label3.Text = "= Nettobeitrag p.M.";
			neBruttobeitrag.Value = versorgungsWeg.getBruttobeitrag();
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = versorgungsWeg.getRelevanteErparnis(VIPA.Vorsorge, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), versorgungsWeg.getVersicherungsbeginnVI())) / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Same as the Unterstützungskasse current-year view, with the Pensionskasse path.
		/// </summary>
		private void showWerteAktuellesJahrBAVPensionskasse(decimal nettoaufwand)
		{
			label1.Text = string.Format("Bruttobeitrag p.M. (mit {0:P2} Dynamik)", versorgungsWeg.getBeitragsDynamik());
			label2.Text = "abzgl. Förderung durch den Beitrag p.M.\nin die bAV *";
			label3.Text = "= Nettobeitrag p.M";
			neBruttobeitrag.Value = versorgungsWeg.getSparleistungAktuellesJahr() / 12m;
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert() / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Same steps as the other Alternative3 views, with the Pensionsfonds path.
		/// </summary>
		private void showWerteAlternative3PF(decimal nettoaufwand)
		{
			label1.Text = "Bruttobeitrag p.M.";
			label2.Text = textSteuerersparnis;
			label3.Text = "= Nettobeitrag p.M.";
			neBruttobeitrag.Value = versorgungsWeg.getBruttobeitrag();
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = versorgungsWeg.getRelevanteErparnis(VIPA.Vorsorge, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), versorgungsWeg.getVersicherungsbeginnVI())) / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Same as the other bAV current-year views, with the Pensionsfonds path.
		/// </summary>
		private void showWerteAktuellesJahrBAVPensionsfonds(decimal nettoaufwand)
		{
			label1.Text = string.Format("Bruttobeitrag p.M. (mit {0:P2} Dynamik)", versorgungsWeg.getBeitragsDynamik());
			label2.Text = "abzgl. Förderung durch den Beitrag p.M.\nin die bAV *";
			label3.Text = "= Nettobeitrag p.M";
			neBruttobeitrag.Value = versorgungsWeg.getSparleistungAktuellesJahr() / 12m;
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert() / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Same steps as the other Alternative3 views, with the Direktzusage path.
		/// </summary>
		private void showWerteAlternative3DZ(decimal nettoaufwand)
		{
			label1.Text = "Bruttobeitrag p.M.";
			label2.Text = textSteuerersparnis;
			label3.Text = "= Nettobeitrag p.M.";
			neBruttobeitrag.Value = versorgungsWeg.getBruttobeitrag();
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = versorgungsWeg.getRelevanteErparnis(VIPA.Vorsorge, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), versorgungsWeg.getVersicherungsbeginnVI())) / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Same as the other bAV current-year views, with the Direktzusage path.
		/// </summary>
		private void showWerteAktuellesJahrBAVDirektzusage(decimal nettoaufwand)
		{
			label1.Text = string.Format("Bruttobeitrag p.M. (mit {0:P2} Dynamik)", versorgungsWeg.getBeitragsDynamik());
			label2.Text = "abzgl. Förderung durch den Beitrag p.M.\nin die bAV *";
			label3.Text = "= Nettobeitrag p.M";
			neBruttobeitrag.Value = versorgungsWeg.getSparleistungAktuellesJahr() / 12m;
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert() / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Alternative3 view for Direktversicherung. Its name is the only generic bAV one, but
		/// fillGUI calls it only from that branch.
		/// </summary>
		private void showWerteAlternative3BAV(decimal nettoaufwand)
		{
			label1.Text = "Bruttobeitrag p.M.";
			label2.Text = textSteuerersparnis;
			label3.Text = "= Nettobeitrag p.M.";
			neBruttobeitrag.Value = versorgungsWeg.getBruttobeitrag();
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = versorgungsWeg.getRelevanteErparnis(VIPA.Vorsorge, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), versorgungsWeg.getVersicherungsbeginnVI())) / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// bAV current-year view for Direktversicherung. Its gross row differs from the others, as
		/// noted below.
		/// </summary>
		private void showWerteAktuellesJahrBAVDirektversicherung(decimal nettoaufwand)
		{
			label1.Text = string.Format("Bruttobeitrag p.M. (mit {0:P2} Dynamik)", versorgungsWeg.getBeitragsDynamik());
			label2.Text = "abzgl. Förderung durch den Beitrag p.M.\nin die bAV *";
			label3.Text = "= Nettobeitrag p.M";
			// Unlike the other current-year views, Direktversicherung shows getBruttobeitrag here
			// instead of the current-year savings amount divided by 12.
			neBruttobeitrag.Value = versorgungsWeg.getBruttobeitrag();
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert() / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// The fields filled here depend on the configured calculation base. Changing that setting
		/// changes which fields this view fills.
		/// </summary>
		private void showWerteAlternative3Basisrente(decimal nettoaufwand)
		{
			label1.Text = "Bruttobeitrag p.M.";
			label2.Text = textSteuerersparnis;
			label3.Text = "= Nettobeitrag p.M.";
			// With the AVG base, the labels and all five fields switch to averages over the term.
			// The saving is then the average AltEinkG tax saving taken straight from the output,
			// divided by 12.
			if (ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis() == BerechnungsBasis.AVG)
			{
				label1.Text = "durchschnittlicher Bruttobeitrag p.M.";
				label2.Text = textSteuerersparnis;
				label3.Text = "= durchschnittlicher Nettobeitrag p.M.";
				lblVorsorgeErsparnis.Text = "abzgl. durchschnittliche Steuerersparnis p.M. durch AltEinkG";
				label5.Text = "= durchschnittlicher Realbeitrag p.M.";
				neBruttobeitrag.Value = versorgungsWeg.getSchnittSparleistung() / 12m;
				neSteuerersparnisBeitrag.Value = versorgungsWeg.getSchnittGesamtfoerderung() / 12m;
				neNettoBeitrag.Value = versorgungsWeg.getSchnittNettobeitrag() / 12m;
				neGesamtersparnisAktuellesJahr.Value = outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt() / 12m;
				// Line 453 runs for both branches, so the value written here is replaced by the
				// passed nettoaufwand.
				neNettoaufwand.Value = versorgungsWeg.getSchnittRealbeitragNull() / 12m;
			}
			else
			{
				// Outside the AVG base this matches the other Alternative3 views.
				neBruttobeitrag.Value = versorgungsWeg.getBruttobeitrag();
				neSteuerersparnisBeitrag.Value = versorgungsWeg.getGesamtfoerderungAktuellesJahr() / 12m;
				neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
				neGesamtersparnisAktuellesJahr.Value = versorgungsWeg.getRelevanteErparnis(VIPA.Vorsorge, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), versorgungsWeg.getVersicherungsbeginnVI())) / 12m;
			}
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Like the Privat current-year view, with first-year tax saving in the subsidy row. Only
		/// the label2 text names the Basisrente.
		/// </summary>
		private void showWerteAktuellesJahrBasisrente(decimal nettoaufwand)
		{
			label1.Text = string.Format("Bruttobeitrag p.M. (mit {0:P2} Dynamik)", versorgungsWeg.getBeitragsDynamik());
			label2.Text = "abzgl. Förderung durch den Beitrag p.M.\nin die Basisrente";
			label3.Text = "= Nettobeitrag p.M";
			neBruttobeitrag.Value = versorgungsWeg.getSparleistungAktuellesJahr() / 12m;
			neSteuerersparnisBeitrag.Value = versorgungsWeg.getSteuerErsparnisErstesJahrAnsparphase() / 12m;
			neNettoBeitrag.Value = versorgungsWeg.getNettobeitrag();
			neGesamtersparnisAktuellesJahr.Value = outputSteuerersparnis.getGesamtersparnis().get(0).getBetragswert() / 12m;
			neNettoaufwand.Value = nettoaufwand;
		}

		/// <summary>
		/// Each product family has its own info key and caption. All five bAV types share one text.
		/// </summary>
		private void btnInfoBruttobeitrag_Click(object sender, EventArgs e)
		{
			// With no default case, a Rententyp outside these values opens nothing.
			switch (rententyp)
			{
			case Rententyp.BASISRENTE:
				openInfoBox("InfoBasisrenteNettoaufwand", "Bruttobeitrag Basisrente", "Info");
				break;
			case Rententyp.BAV_DIREKTVERSICHERUNG:
			case Rententyp.BAV_PENSIONSFONDS:
			case Rententyp.BAV_PK:
			case Rententyp.BAV_UNTERSTÜTZUNGSKASSE:
			case Rententyp.BAV_Direktzusage:
				openInfoBox("InfobAVNettoaufwand", "Bruttobeitrag Betriebliche Altersversorgung", "Info");
				break;
			case Rententyp.Privat:
				openInfoBox("InfoPrivateRenteNettoaufwand", "Bruttobeitrag private Rente", "Info");
				break;
			case Rententyp.Riester:
				openInfoBox("InfoRiesterNettoaufwand", "Bruttobeitrag Riester-Rente", "Info");
				break;
			}
		}

		/// <summary>
		/// The classic variant explains the AltEinkG tax saving. Every other variant shows the
		/// provision-saving text, with the insurance-start year in the caption.
		/// </summary>
		private void btnInfoSERAltEinkG_Click(object sender, EventArgs e)
		{
			if (ConfigManager.getInstance().getApplicationSettings().getBerechnungsVariante() == BerechnungsVariante.klassisch)
			{
				// The return keeps the classic variant from also opening the second info box.
				openInfoBox("InfoSteuerersparnisAltEinkG", "Steuerersparnis durch das AltEinkG", "Info");
				return;
			}
			// This reads versorgungsWeg, so it needs a fill to have run first.
			string caption = $"Vorsorge-Ersparnis {versorgungsWeg.getVersicherungsbeginnVI().getYear()} p.M.";
			// The caption year comes from the last filled path, so it follows the product the
			// panel shows.
			openInfoBox("InfoFoerderungSteuerentlastung", caption, "Info");
		}

		/// <summary>
		/// Opens the entry dialog for the product shown. The tests run in order: Riester first,
		/// then every type other than Privat and Basisrente gets the bAV dialog, then Basisrente.
		/// The final else is reached only by Privat.
		/// </summary>
		protected virtual void btnRentenRechner_Click(object sender, EventArgs e)
		{
			if (rententyp == Rententyp.Riester)
			{
				// The dialog gets a path built again from the szenario cached at the last fill.
				// Before any fill, szenario is null.
				ErfassungRiester erfassungRiester = new ErfassungRiester(szenario.getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegRiester().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()));
				// The dialog is modal and owned by this control. Nothing in this handler refills
				// the panel after the dialog closes.
				erfassungRiester.ShowDialog(this);
			}
			else if (rententyp != Rententyp.Privat && rententyp != Rententyp.BASISRENTE)
			{
				// For every bAV type, the yearly savings value is looked up with the insurance
				// start of the BetrieblicheAltersVorsorge path, even when rententyp is a different
				// bAV type.
				ErfassungBAV erfassungBAV = new ErfassungBAV(((FenleBexSzenario)base.Kunde.getSzenario()).getVersorgungsweg(rententyp, ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true);
				// Shown modally like the other dialogs, with no refill afterwards.
				erfassungBAV.ShowDialog(this);
			}
			else if (rententyp == Rententyp.BASISRENTE)
			{
				// The Basisrente dialog receives its path from the generic getVersorgungsweg
				// lookup. It also gets six true flags and the info key "InfoKuerzungsbetrag".
				ErfassungBasisrente erfassungBasisrente = new ErfassungBasisrente(((FenleBexSzenario)base.Kunde.getSzenario()).getVersorgungsweg(Rententyp.BASISRENTE, ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true, true, true, true, true, "InfoKuerzungsbetrag");
				erfassungBasisrente.ShowDialog(this);
			}
			else
			{
				// Only Privat reaches this branch. Its path uses the insurance start of the
				// classic annuity path.
				ErfassungPrivateRente erfassungPrivateRente = new ErfassungPrivateRente(((FenleBexSzenario)base.Kunde.getSzenario()).getVersorgungsweg(Rententyp.Privat, ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()), true, true, true);
				erfassungPrivateRente.ShowDialog(this);
			}
		}

		/// <summary>
		/// Only Privat and the bAV types have a text. For Basisrente and Riester a click does
		/// nothing, and their fills hide the button anyway.
		/// </summary>
		private void btnInfoSteuerersparnis_Click(object sender, EventArgs e)
		{
			switch (rententyp)
			{
			case Rententyp.Privat:
				openInfoBox("InfoBoxSteuerersparnisPrivateRente", "Steuerersparnis private Rente", "Info");
				break;
			case Rententyp.BAV_DIREKTVERSICHERUNG:
			case Rententyp.BAV_PENSIONSFONDS:
			case Rententyp.BAV_PK:
			case Rententyp.BAV_UNTERSTÜTZUNGSKASSE:
			case Rententyp.BAV_Direktzusage:
				// All five bAV types share one info key and caption.
				openInfoBox("InfoSozversFreiheitbAV", "Förderung bAV", "Info");
				break;
			}
		}

		/// <summary>
		/// The detail dialog is created without arguments, so it does not depend on the panel's
		/// current product.
		/// </summary>
		protected virtual void btnDetailSteuerersparnis_Click(object sender, EventArgs e)
		{
			// A new dialog is created on each click and shown modally.
			VorsorgeErsparnis vorsorgeErsparnis = new VorsorgeErsparnis();
			vorsorgeErsparnis.ShowDialog(this);
		}

		/// <summary>
		/// The detail view gets null when the path is ignored or when rententyp matches no case.
		/// Riester builds its path again; the other types reuse the versorgungsWeg from the last
		/// fill.
		/// </summary>
		protected virtual void btnDetailAnsparphase_Click(object sender, EventArgs e)
		{
			// Stays null for an ignored path and for a Rententyp that matches no case. The detail
			// dialog is then built with null.
			VersorgungswegRente versorgungRente = null;
			switch (rententyp)
			{
			case Rententyp.BASISRENTE:
			case Rententyp.BAV_DIREKTVERSICHERUNG:
			case Rententyp.BAV_PENSIONSFONDS:
			case Rententyp.BAV_PK:
			case Rententyp.BAV_UNTERSTÜTZUNGSKASSE:
			case Rententyp.BAV_Direktzusage:
			case Rententyp.Privat:
				// This dereferences versorgungsWeg, so clicking before the first fill fails
				// because the field is still null.
				if (!versorgungsWeg.isIgnore())
				{
					versorgungRente = versorgungsWeg;
				}
				break;
			case Rententyp.Riester:
				// Riester builds the path twice, once for the ignore test and once for the value
				// handed on.
				if (!szenario.getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegRiester().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore())
				{
					versorgungRente = szenario.getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis(), szenario.getVersorgungsWegRiester().getVersicherungsbeginnVI()), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), outputSteuerersparnis.getGesamtErsparnisSchnitt());
				}
				break;
			}
			// The dialog gets the chosen path, or null.
			DetailAnsparphase detailAnsparphase = new DetailAnsparphase(versorgungRente);
			detailAnsparphase.ShowDialog(this);
		}

		/// <summary> 
		/// Verwendete Ressourcen bereinigen.
		/// </summary>
		/// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose(bool disposing)
		{
			// The components container is disposed only on an explicit Dispose. On the finalizer
			// path, disposing is false and managed objects are left alone.
			if (disposing && (components != null))
			{
				// Disposing the container also releases the components it holds.
				components.Dispose();
			}
			// The base call runs on both the explicit and the finalizer path, so the base class
			// can release its own resources.
			base.Dispose(disposing);
		}

		/// <summary>
		/// Designer layout for a fixed 386 by 326 control with scaling turned off. Captions sit at
		/// x 5, the info, calculator and detail buttons at x 245 and 266, and the read-only
		/// currency fields at x 290. The five rows start at y 79, 106 or 123, 173, 200 or 206, and
		/// 257, with the footnote at y 300. The "{0}" placeholders in the heading, provision and
		/// footnote captions stay until fillGUI replaces them. The currency inputs are wrapped in
		/// BeginInit and EndInit so their properties are applied together, and the click events are
		/// wired here, including the virtual calculator and detail handlers.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.lblVorsorgeErsparnis = new Infragistics.Win.Misc.UltraLabel();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.neBruttobeitrag = new Common_UI.Components.Input.CurrencyInput();
			this.neSteuerersparnisBeitrag = new Common_UI.Components.Input.CurrencyInput();
			this.neNettoBeitrag = new Common_UI.Components.Input.CurrencyInput();
			this.neGesamtersparnisAktuellesJahr = new Common_UI.Components.Input.CurrencyInput();
			this.neNettoaufwand = new Common_UI.Components.Input.CurrencyInput();
			this.btnInfoBruttobeitrag = new Common_UI.ButtonControls.InfoButton();
			this.lblUeberschriftNettoaufwand = new Infragistics.Win.Misc.UltraLabel();
			this.btnInfoSERAltEinkG = new Common_UI.ButtonControls.InfoButton();
			this.btnRentenRechner = new Common_UI.ButtonControls.CalcButton();
			this.btnInfoSteuerersparnis = new Common_UI.ButtonControls.InfoButton();
			this.lblDurchfuehrungsweg = new Infragistics.Win.Misc.UltraLabel();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.panel2 = new Infragistics.Win.Misc.UltraPanel();
			this.btnDetailSteuerersparnis = new Common_UI.ButtonControls.DetailButton();
			this.btnDetailAnsparphase = new Common_UI.ButtonControls.DetailButton();
			((System.ComponentModel.ISupportInitialize)(this.neBruttobeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neSteuerersparnisBeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoBeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neGesamtersparnisAktuellesJahr)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoaufwand)).BeginInit();
			this.SuspendLayout();
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(5, 79);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(231, 22);
			this.label1.TabIndex = 11;
			this.label1.Text = "Bruttobeitrag p.M.";
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(5, 106);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(279, 54);
			this.label2.TabIndex = 12;
			this.label2.Text = "abzgl. Förderung durch den\r\nBeitrag p.M. in die ***";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(5, 173);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(279, 22);
			this.label3.TabIndex = 13;
			this.label3.Text = "= Nettobeitrag p.M.";
			// 
			// lblVorsorgeErsparnis
			// 
			this.lblVorsorgeErsparnis.Location = new System.Drawing.Point(5, 200);
			this.lblVorsorgeErsparnis.Name = "lblVorsorgeErsparnis";
			this.lblVorsorgeErsparnis.Size = new System.Drawing.Size(229, 30);
			this.lblVorsorgeErsparnis.TabIndex = 14;
			this.lblVorsorgeErsparnis.Text = "abzgl. Vorsorge-Ersparnis {0}";
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(5, 257);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(279, 22);
			this.label5.TabIndex = 15;
			this.label5.Text = "= Realbeitrag p.M.";
			// 
			// neBruttobeitrag
			// 
			appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBruttobeitrag.Appearance = appearance;
			this.neBruttobeitrag.AutoSize = false;
			this.neBruttobeitrag.Location = new System.Drawing.Point(290, 79);
			this.neBruttobeitrag.Name = "neBruttobeitrag";
			this.neBruttobeitrag.PromptChar = ' ';
			this.neBruttobeitrag.ReadOnly = true;
			this.neBruttobeitrag.Size = new System.Drawing.Size(88, 22);
			this.neBruttobeitrag.TabIndex = 2;
			this.neBruttobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neBruttobeitrag.TabStop = false;
			// 
			// neSteuerersparnisBeitrag
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neSteuerersparnisBeitrag.Appearance = appearance2;
			this.neSteuerersparnisBeitrag.AutoSize = false;
			this.neSteuerersparnisBeitrag.Location = new System.Drawing.Point(290, 123);
			this.neSteuerersparnisBeitrag.Name = "neSteuerersparnisBeitrag";
			this.neSteuerersparnisBeitrag.PromptChar = ' ';
			this.neSteuerersparnisBeitrag.ReadOnly = true;
			this.neSteuerersparnisBeitrag.Size = new System.Drawing.Size(88, 22);
			this.neSteuerersparnisBeitrag.TabIndex = 3;
			this.neSteuerersparnisBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neSteuerersparnisBeitrag.TabStop = false;
			// 
			// neNettoBeitrag
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neNettoBeitrag.Appearance = appearance3;
			this.neNettoBeitrag.AutoSize = false;
			this.neNettoBeitrag.Location = new System.Drawing.Point(290, 173);
			this.neNettoBeitrag.Name = "neNettoBeitrag";
			this.neNettoBeitrag.PromptChar = ' ';
			this.neNettoBeitrag.ReadOnly = true;
			this.neNettoBeitrag.Size = new System.Drawing.Size(88, 22);
			this.neNettoBeitrag.TabIndex = 4;
			this.neNettoBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neNettoBeitrag.TabStop = false;
			// 
			// neGesamtersparnisAktuellesJahr
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neGesamtersparnisAktuellesJahr.Appearance = appearance4;
			this.neGesamtersparnisAktuellesJahr.AutoSize = false;
			this.neGesamtersparnisAktuellesJahr.Location = new System.Drawing.Point(290, 206);
			this.neGesamtersparnisAktuellesJahr.Name = "neGesamtersparnisAktuellesJahr";
			this.neGesamtersparnisAktuellesJahr.PromptChar = ' ';
			this.neGesamtersparnisAktuellesJahr.ReadOnly = true;
			this.neGesamtersparnisAktuellesJahr.Size = new System.Drawing.Size(88, 22);
			this.neGesamtersparnisAktuellesJahr.TabIndex = 5;
			this.neGesamtersparnisAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neGesamtersparnisAktuellesJahr.TabStop = false;
			// 
			// neNettoaufwand
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neNettoaufwand.Appearance = appearance5;
			this.neNettoaufwand.AutoSize = false;
			this.neNettoaufwand.Location = new System.Drawing.Point(290, 257);
			this.neNettoaufwand.Name = "neNettoaufwand";
			this.neNettoaufwand.PromptChar = ' ';
			this.neNettoaufwand.ReadOnly = true;
			this.neNettoaufwand.Size = new System.Drawing.Size(88, 22);
			this.neNettoaufwand.TabIndex = 6;
			this.neNettoaufwand.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neNettoaufwand.TabStop = false;
			// 
			// btnInfoBruttobeitrag
			// 
			this.btnInfoBruttobeitrag.BackColor = System.Drawing.Color.Red;
			this.btnInfoBruttobeitrag.ForeColor = System.Drawing.Color.Red;
			this.btnInfoBruttobeitrag.Location = new System.Drawing.Point(245, 79);
			this.btnInfoBruttobeitrag.Name = "btnInfoBruttobeitrag";
			this.btnInfoBruttobeitrag.Size = new System.Drawing.Size(22, 22);
			this.btnInfoBruttobeitrag.TabIndex = 99;
			this.btnInfoBruttobeitrag.TabStop = false;
			this.btnInfoBruttobeitrag.Tag = "infoButton";
			this.btnInfoBruttobeitrag.Click += new System.EventHandler(btnInfoBruttobeitrag_Click);
			// 
			// lblUeberschriftNettoaufwand
			// 
			this.lblUeberschriftNettoaufwand.Location = new System.Drawing.Point(5, 39);
			this.lblUeberschriftNettoaufwand.Name = "lblUeberschriftNettoaufwand";
			this.lblUeberschriftNettoaufwand.Size = new System.Drawing.Size(355, 37);
			this.lblUeberschriftNettoaufwand.TabIndex = 101;
			this.lblUeberschriftNettoaufwand.Text = "Beitragskonstellation mit {0} Realbeitrag:";
			// 
			// btnInfoSERAltEinkG
			// 
			this.btnInfoSERAltEinkG.BackColor = System.Drawing.Color.Red;
			this.btnInfoSERAltEinkG.ForeColor = System.Drawing.Color.Red;
			this.btnInfoSERAltEinkG.Location = new System.Drawing.Point(245, 206);
			this.btnInfoSERAltEinkG.Name = "btnInfoSERAltEinkG";
			this.btnInfoSERAltEinkG.Size = new System.Drawing.Size(22, 22);
			this.btnInfoSERAltEinkG.TabIndex = 102;
			this.btnInfoSERAltEinkG.TabStop = false;
			this.btnInfoSERAltEinkG.Tag = "infoButton";
			this.btnInfoSERAltEinkG.Click += new System.EventHandler(btnInfoSERAltEinkG_Click);
			// 
			// btnRentenRechner
			// 
			this.btnRentenRechner.BackColor = System.Drawing.Color.Blue;
			this.btnRentenRechner.ForeColor = System.Drawing.Color.Blue;
			this.btnRentenRechner.Location = new System.Drawing.Point(266, 79);
			this.btnRentenRechner.Name = "btnRentenRechner";
			this.btnRentenRechner.Size = new System.Drawing.Size(22, 22);
			this.btnRentenRechner.TabIndex = 103;
			this.btnRentenRechner.TabStop = false;
			this.btnRentenRechner.Tag = "calcButton";
			this.btnRentenRechner.Click += new System.EventHandler(this.btnRentenRechner_Click);
			// 
			// btnInfoSteuerersparnis
			// 
			this.btnInfoSteuerersparnis.BackColor = System.Drawing.Color.Red;
			this.btnInfoSteuerersparnis.ForeColor = System.Drawing.Color.Red;
			this.btnInfoSteuerersparnis.Location = new System.Drawing.Point(266, 123);
			this.btnInfoSteuerersparnis.Name = "btnInfoSteuerersparnis";
			this.btnInfoSteuerersparnis.Size = new System.Drawing.Size(22, 22);
			this.btnInfoSteuerersparnis.TabIndex = 104;
			this.btnInfoSteuerersparnis.TabStop = false;
			this.btnInfoSteuerersparnis.Tag = "infoButton";
			this.btnInfoSteuerersparnis.Click += new System.EventHandler(this.btnInfoSteuerersparnis_Click);
			// 
			// lblDurchfuehrungsweg
			// 
			this.lblDurchfuehrungsweg.AutoSize = true;
			this.lblDurchfuehrungsweg.Location = new System.Drawing.Point(5, 300);
			this.lblDurchfuehrungsweg.Name = "lblDurchfuehrungsweg";
			this.lblDurchfuehrungsweg.Size = new System.Drawing.Size(121, 13);
			this.lblDurchfuehrungsweg.TabIndex = 105;
			this.lblDurchfuehrungsweg.Text = "*Durchführungsweg: {0}";
			// 
			// panel1
			// 
			this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel1.Location = new System.Drawing.Point(5, 156);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(372, 1);
			this.panel1.TabIndex = 106;
			// 
			// panel2
			// 
			this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel2.Location = new System.Drawing.Point(5, 240);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(372, 1);
			this.panel2.TabIndex = 107;
			// 
			// btnDetailSteuerersparnis
			// 
			this.btnDetailSteuerersparnis.BackColor = System.Drawing.Color.Green;
			this.btnDetailSteuerersparnis.ForeColor = System.Drawing.Color.Green;
			this.btnDetailSteuerersparnis.Location = new System.Drawing.Point(266, 206);
			this.btnDetailSteuerersparnis.Name = "btnDetailSteuerersparnis";
			this.btnDetailSteuerersparnis.Size = new System.Drawing.Size(22, 22);
			this.btnDetailSteuerersparnis.TabIndex = 108;
			this.btnDetailSteuerersparnis.TabStop = false;
			this.btnDetailSteuerersparnis.Tag = "detailButton";
			this.btnDetailSteuerersparnis.Click += new System.EventHandler(this.btnDetailSteuerersparnis_Click);
			// 
			// btnDetailAnsparphase
			// 
			this.btnDetailAnsparphase.BackColor = System.Drawing.Color.Green;
			this.btnDetailAnsparphase.ForeColor = System.Drawing.Color.Green;
			this.btnDetailAnsparphase.Location = new System.Drawing.Point(266, 173);
			this.btnDetailAnsparphase.Name = "btnDetailAnsparphase";
			this.btnDetailAnsparphase.Size = new System.Drawing.Size(22, 22);
			this.btnDetailAnsparphase.TabIndex = 109;
			this.btnDetailAnsparphase.TabStop = false;
			this.btnDetailAnsparphase.Tag = "detailButton";
			this.btnDetailAnsparphase.Click += new System.EventHandler(this.btnDetailAnsparphase_Click);
			// 
			// NettoAufwand
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.btnDetailAnsparphase);
			this.Controls.Add(this.btnDetailSteuerersparnis);
			this.Controls.Add(this.panel2);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.lblDurchfuehrungsweg);
			this.Controls.Add(this.btnInfoSteuerersparnis);
			this.Controls.Add(this.btnRentenRechner);
			this.Controls.Add(this.btnInfoSERAltEinkG);
			this.Controls.Add(this.lblUeberschriftNettoaufwand);
			this.Controls.Add(this.btnInfoBruttobeitrag);
			this.Controls.Add(this.neNettoaufwand);
			this.Controls.Add(this.neGesamtersparnisAktuellesJahr);
			this.Controls.Add(this.neNettoBeitrag);
			this.Controls.Add(this.neSteuerersparnisBeitrag);
			this.Controls.Add(this.neBruttobeitrag);
			this.Controls.Add(this.label5);
			this.Controls.Add(this.lblVorsorgeErsparnis);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label1);
			this.Margin = new System.Windows.Forms.Padding(0);
			this.Name = "NettoAufwand";
			this.Size = new System.Drawing.Size(386, 326);
			this.Tag = "transparent";
			((System.ComponentModel.ISupportInitialize)(this.neBruttobeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neSteuerersparnisBeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoBeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neGesamtersparnisAktuellesJahr)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoaufwand)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
	}
}
