using System;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Common_UI.ApplicationFrames;
using Infragistics.Win.UltraWinGrid;
using EvnoTo.Common;
using EvnoTo.EBT.Model.SzenarioDaten;
using DrateMex.ApplicationFrames.INVEST;
using DrateMex.CustomControls.INVEST;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The INVEST module's fund screens.</summary>
    public class InvestTests : DrateMexTest
    {
        public InvestTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// The list of the funds chosen by the customer shows each fund under the recommendation
        /// row its risk class gets: for a neutral investor the one neutral row, for a
        /// security-oriented one the rows from protective (at most 20 %) to open.
        /// </summary>
        [Fact]
        public void ChosenFundsStandUnderTheirRecommendation()
        {
            INVESTSzenario s = fixture.Oeffne<INVESTSzenario>("INVEST");
            InvestmentData daten = s.getInvestmentData();
            // Every fund but the FENTATIA fund (no fund code), which has its own row only when preset.
            foreach (FendeDor fonds in daten.getFondsVorhanden())
            {
                if (!string.IsNullOrEmpty(fonds.getFundCode()))
                {
                    daten.addInvestmentFond(fonds.getId());
                }
            }

            foreach (Anlegertyp? anlegertyp in new Anlegertyp?[] { null, Anlegertyp.SICHERHEITSORIENTIERT })
            {
                s.getInvestmentFragen().setAnlegertypIndividuell(anlegertyp);
                using (ctrlEFAInvestmentFonds liste = new ctrlEFAInvestmentFonds())
                {
                    liste.setData(daten, s.getInvestmentFragen(), fixture.Context.getBerechnungsdatum(), true, false, null, false);
                    DataSet_FendeDors tabellen = (DataSet_FendeDors)typeof(ctrlEFAInvestmentFonds)
                        .GetField("dataSet_FendeDors", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(liste);
                    Assert.Equal(daten.getFondsSelected().size(), tabellen.DataTableData.Rows.Count);
                    foreach (DataRow fonds in tabellen.DataTableData.Rows)
                    {
                        Assert.NotNull(fonds.GetParentRow("DataTableFonds_DataTableData"));
                    }
                }
            }
        }

        /// <summary>
        /// A fund's share cleared in the list of chosen funds and left is refused with the
        /// message on the 5 % minimum, and the fund keeps its share.
        /// </summary>
        [Fact]
        public void ClearedShareIsRefusedAsBelowTheMinimum()
        {
            INVESTSzenario s = fixture.Oeffne<INVESTSzenario>("INVEST");
            InvestmentData daten = s.getInvestmentData();
            FendeDor fonds = daten.getFondsVorhanden().First(f => !string.IsNullOrEmpty(f.getFundCode()));
            daten.addInvestmentFond(fonds.getId());
            string meldung = null;
            EventHandler schliesse = delegate
            {
                foreach (Form dialog in System.Windows.Forms.Application.OpenForms.Cast<Form>().Where(f => f is CustomMessageBox && f.Visible).ToList())
                {
                    meldung = Feld<Control>(dialog, "richTextMessage").Text;
                    dialog.DialogResult = DialogResult.OK;
                }
            };
            using (Form form = new Form())
            using (ctrlEFAInvestmentFonds liste = new ctrlEFAInvestmentFonds())
            {
                form.Controls.Add(liste);
                form.Show();
                liste.setData(daten, s.getInvestmentFragen(), fixture.Context.getBerechnungsdatum(), true, false, null, false);
                UltraGrid grid = liste.getGrid();
                grid.Rows.Cast<UltraGridRow>().First(z => z.Band.Key == "DataTableFonds_DataTableData").Cells["Anteil"].Activate();
                grid.BeginEdit(true);
                grid.EditingControl.Text = "";
                System.Windows.Forms.Application.Idle += schliesse;
                try { grid.EndEdit(); } finally { System.Windows.Forms.Application.Idle -= schliesse; }
            }
            Assert.Equal("Der Anteil muss mindestens 5% betragen.", meldung);
            Assert.Equal(0.05m, daten.getFondsSelected().get(0).getAnteil());
        }

        /// <summary>
        /// The APM screen offers the FENTATIA fund beside APM for the private pension (GNP), and
        /// shows the pure fund product (FKP) without it.
        /// </summary>
        [Fact]
        public void ApmScreenOffersFentatiaForThePrivatePensionOnly()
        {
            INVESTSzenario s = fixture.Oeffne<INVESTSzenario>("INVEST");
            InvestmentData daten = s.getInvestmentData();
            using (ctrlAPMInvestment apm = new ctrlAPMInvestment())
            {
                daten.setProduktauswahl(Produktauswahl.GNP);
                apm.setData(daten, s.getInvestmentFragen(), false, fixture.Context.getBerechnungsdatum(), true, null, false);
                Assert.True(Feld<Infragistics.Win.UltraWinTabControl.UltraTabControl>(apm, "ultraTabControl1").Tabs["fentatia"].Visible);
            }
            using (ctrlAPMInvestment apm = new ctrlAPMInvestment())
            {
                daten.setProduktauswahl(Produktauswahl.FKP);
                apm.setData(daten, s.getInvestmentFragen(), false, fixture.Context.getBerechnungsdatum(), true, null, false);
                Assert.False(Feld<Infragistics.Win.UltraWinTabControl.UltraTabControl>(apm, "ultraTabControl1").Tabs["fentatia"].Visible);
            }
        }

        /// <summary>
        /// Filling the fund information again, as the evaluation screen does on each refresh,
        /// shows each link once and not beside the links of the fill before.
        /// </summary>
        [Fact]
        public void FundInformationShowsEachLinkOnceAfterRefresh()
        {
            INVESTSzenario s = fixture.Oeffne<INVESTSzenario>("INVEST");
            InvestmentData daten = s.getInvestmentData();
            using (ctrlFondsinformationen info = new ctrlFondsinformationen())
            {
                DataSet_FendeDors tabellen = Feld<DataSet_FendeDors>(info, "dataSet_FendeDors");
                info.setData(true, daten, daten, true, false, true, false, true, false, false, false, false);
                int links = tabellen.DataTableDataChoosable.Rows.Count;
                info.setData(true, daten, daten, true, false, true, false, true, false, false, false, false);
                Assert.Equal(3, links);
                Assert.Equal(links, tabellen.DataTableDataChoosable.Rows.Count);
            }
        }

        /// <summary>
        /// On the single-premium screen, which hands over only the EBT pension, the self-chosen
        /// funds put the default fund on that pension, and no choice leaves it as it is.
        /// </summary>
        [Fact]
        public void SinglePremiumFundChoiceSetsTheEbtPensionsFund()
        {
            EBTSzenario s = fixture.Oeffne<EBTSzenario>("EBT");
            using (ctrlProduktauswahl auswahl = new ctrlProduktauswahl())
            {
                auswahl.setData(s.getInvestmentDataGNP(), "Generation private plus", s.getInvestmentFragen(), s.getVersorgungswegCLGNP().getVersicherungsbeginn(), null, s.getVersorgungswegCLGNP(), 1, true);
                Feld<RadioButton>(auswahl, "rdbAPM").Checked = true;
                Feld<RadioButton>(auswahl, "rdbEFA").Checked = true;
                Feld<RadioButton>(auswahl, "rdbNone").Checked = true;
                Assert.Equal(ValberelFund.GetDeafault(), s.getVersorgungswegCLGNP().getFendeDorsCode());
                Assert.Equal(Investmentwahl.NICHTGEWAEHLT, s.getInvestmentDataGNP().getInvestmentwahl());
            }
        }

        /// <summary>
        /// The investment strategy dialog that the single-premium screen opens, without a pension
        /// of the plan, closes with OK.
        /// </summary>
        [Fact]
        public void StrategyDialogOfTheSinglePremiumScreenClosesWithOk()
        {
            EBTSzenario s = fixture.Oeffne<EBTSzenario>("EBT");
            s.getInvestmentDataGNP().setInvestmentwahlEBT(Investmentwahl.APM);
            s.getInvestmentFragen().setAnlegertypIndividuell(Anlegertyp.SICHERHEITSORIENTIERT);
            using (Investmentstrategie dialog = new Investmentstrategie(s.getInvestmentDataGNP(), s.getInvestmentFragen(), s.getVersorgungswegCLGNP().getVersicherungsbeginn(), null, 1, true))
            {
                typeof(Investmentstrategie).GetMethod("btnOk_Click", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(dialog, new object[] { null, EventArgs.Empty });
                Assert.Equal(DialogResult.OK, dialog.DialogResult);
            }
        }

        private static T Feld<T>(object o, string name)
        {
            return (T)o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(o);
        }
    }
}
