/*
 * Shows how a fund solution compares with an annuity product in the same scenario: the constructor
 * stores the annuity and fund-switch inputs, takes the customer's current scenario and calls
 * fillGUI. fillGUI hands the annuity to the scenario's break-even object, sets up its fund object
 * and binds it to the tax control, then reads the break-even object's withdrawal plan. That single
 * plan drives the remaining-capital text, the chart and the table of the payout phase. The close
 * button only ends the dialog with OK.
 */
using System;
using System.Windows.Forms;
using Common_Base;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using Tool_Core.ASt.Model.SzenarioDaten;

namespace Tool_UI.ASt.ApplicationFrames
{                     
	public partial class BreakEvenAlterMaske : UIDetailmasken
	{
		#region Konstruktor
		/// <summary>
		/// InitializeComponent must run first and both fields must be set before fillGUI, because
		/// fillGUI writes to the designer controls and reads rente and kapital. The cast throws if
		/// the customer's scenario is not an AStRechnerSzenario.
		/// </summary>
		public BreakEvenAlterMaske(VersorgungswegRente rente, VersorgungswegFondswechsel kapital)
		{
			InitializeComponent();
			registerKeyEventHandler(this);
			setVisualStyle();
			this.rente = rente;
			this.kapital = kapital;
			szenario = (AStRechnerSzenario) Kunde.getSzenario();
			fillGUI();
		}

		#endregion

		#region fillGUI

		/// <summary>
		/// The "&lt;varInvestmentfonds&gt;" placeholder in label3 can be replaced only once; on a
		/// second call Replace finds nothing, so the fund name stays as first written.
		/// </summary>
		public void fillGUI()
		{
			szenario.getBreakEvenAlter().setVersorgungswegRente(rente);
			// Stays 0 when the annuity has no net contributions, which also makes the one-off
			// payment passed below 0.
			decimal nettobeitrag=0;
			if(rente.getNettobeitragAlleJahre().size() > 0)
			{
				nettobeitrag = rente.getNettobeitragAlleJahre().get(0).getBetragswert();	
			}
			// The seventh argument is the first-year net contribution times the one-off share of
			// the start year; for example 1200 × 0.5 = 600.
			szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setValues(kapital.getRententyp(),
																					  rente.getNettobeitragAlleJahre(),
																					  szenario.AnzahlFondswechsel,
																					  kapital.EndjahrFondswechsel,
																					  kapital.FondswechselJahreManuellVorgeben,
																					  new decimal(0),
																					  nettobeitrag * rente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr(),
																					  true);
			szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setValues(kapital.getRententyp(),
																					  rente.getNettobeitragAlleJahre(),
																					  szenario.AnzahlFondswechsel,
																					  kapital.EndjahrFondswechsel,
																					  kapital.FondswechselJahreManuellVorgeben,
																					  new decimal(0),
																					  nettobeitrag * rente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr(),
																					  true);
			// The tax control gets the same fund object that was just configured, so it shows
			// those values.
			steuernAnsparphase1.VersorgungswegFondswechsel = szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds();

			// The same plan feeds the end-capital check, the chart and the grid below.
			IListJN<EntnahmeplanItem> entnahmeplan = szenario.getBreakEvenAlter().getEntnahmeplan();

			// Wenn es sich um einen Rentenfonds handelt, diesen auch so benennen
			if(szenario.Versorgungsluecke.ProduktVariante == Common_Base_Calc.Types.Enums.ProduktVariante.Rente)
			{
				// For the Rente product variant, a configured suffix is appended to the fund
				// product name.
				label3.Text=label3.Text.Replace("<varInvestmentfonds>", szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().getProdukt() + ConfigManager.getInstance().getApplicationSettings().getZusatzTextRentenfondsAST());
			}
			else
			{
				label3.Text=label3.Text.Replace("<varInvestmentfonds>", szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().getProdukt());
			}
            // Reads the capital in the plan entry for the year before the VI death year.
            decimal endkapital = ListHelper.getJahresEntnahmeplanItem(entnahmeplan, Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear() - 1).getKapital();

            // Zero or negative capital picks the "used up" sentence with the age from the
            // break-even object. Otherwise the age is death year minus birth year, e.g. 85 when
            // the death year is 85 years after the birth year, followed by the remaining capital
            // in euros. Both branches overwrite the designer text of label1 completely.
            if (endkapital <= 0)
            {
                label1.Text = "Bei identischen Nettobeiträgen und identischen Nettorenten, verglichen mit einer Versicherungslösung (" +
                szenario.getBreakEvenAlter().getVersorgungswegRente().getProdukt() + "), ist Ihr Kapital bei der Fondslösung zum " +
                szenario.getBreakEvenAlter().getAlterKapitalwertLeistungsphaseNull() + ". Lebensjahr komplett aufgebraucht.";
            }
            else
            {
                label1.Text = "Bei identischen Nettobeiträgen und identischen Nettorenten, verglichen mit einer Versicherungslösung (" +
                    szenario.getBreakEvenAlter().getVersorgungswegRente().getProdukt() + "), verfügen Sie bei der Fondslösung zum " +
                    Convert.ToString(Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear() -
                                     Kunde.getInteressent().getGeburtsdatum().getYear()) + ". Lebensjahr noch über ein Restkapital von " +
                                     FormatJN.EUROWertLong(endkapital) + ".";
            }

			// Refresh redraws the chart with the new model built from the plan, birth date and
			// annuity product name.
			tChart1.Chart = Common_Base.Charting.ChartUtil.ChartFactory.createBreakEvenAlterChart(entnahmeplan, Kunde.Interessent.Geburtsdatum, szenario.getBreakEvenAlter().getVersorgungswegRente().getProdukt());
			tChart1.Refresh();

			// There are eight columns. Each row array below must keep the same count and order,
			// with Jahr as int and the other seven values as decimal.
			IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
			columns.add(new GridColumnDescription("Jahr", typeof(int), 50, string.Empty, true, false, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.CENTER));
			columns.add(new GridColumnDescription("Ausgabeaufschlag", typeof(decimal), 112, "C2", true, false, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.CENTER));
			columns.add(new GridColumnDescription("Fondskapital", typeof(decimal), 114, "C2", true, false, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.CENTER));
			columns.add(new GridColumnDescription("Ausschüttung", typeof(decimal), 80, "C2", true, false, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.CENTER));
			columns.add(new GridColumnDescription("Steuerbelastung", typeof(decimal), 104, "C2", true, false, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.CENTER));
			columns.add(new GridColumnDescription("KV/PV", typeof(decimal), 70, "C2", true, false, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.CENTER));
			columns.add(new GridColumnDescription("Entnahme", typeof(decimal), 80, "C2", true, false, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.CENTER));
			columns.add(new GridColumnDescription("Nettorente " + szenario.getBreakEvenAlter().getVersorgungswegRente().getProdukt() + " pro Jahr", typeof(decimal), 197, "C2", true, false, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.CENTER));

			IListJN<object[]> rows = new ListJN<object[]>();

			// One grid row per plan entry, in plan order.
			for(int iRow = 0 ; iRow < entnahmeplan.size() ; iRow++)
			{
				rows.add(new object[] { entnahmeplan.get(iRow).getJahr(),
										entnahmeplan.get(iRow).getAusgabeaufschlag(),
										entnahmeplan.get(iRow).getKapital(),
										entnahmeplan.get(iRow).getAusschuettung(),
										entnahmeplan.get(iRow).getSteuern(),
										entnahmeplan.get(iRow).getSozialversicherung(),
										entnahmeplan.get(iRow).getEntnahme(),
										entnahmeplan.get(iRow).getNettorenteFiktiv()});
			}
			fgLeistungsphase.setData(columns, rows);
			fgLeistungsphase.DisplayLayout.Scrollbars=Infragistics.Win.UltraWinGrid.Scrollbars.Horizontal;
		}

		#endregion

		#region Events

		#region btn_click

		private void btnOk_Click(object sender, EventArgs e)
		{
			// Setting DialogResult before Close lets a caller of ShowDialog see OK.
			DialogResult = DialogResult.OK;
			Close();
		}

		#endregion

		#endregion
	}
}
