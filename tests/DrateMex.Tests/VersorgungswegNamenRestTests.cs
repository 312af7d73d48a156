using System.IO;
using System.Linq;
using System.Reflection;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames;
using DrateMex.VALNENOCustom;
using EvnoTo.Model.SzenarioDaten.RRP;
using EvnoTo.VALNENO.Model.Szenariodaten;
using EvraRia.Util;
using iTextSharp.text.pdf;
using Infragistics.Win.UltraWinEditors;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The tariff and route names the employer module and the basis pension dialog show (screens: run under xvfb).</summary>
    public class VersorgungswegNamenRestTests : DrateMexTest
    {
        public VersorgungswegNamenRestTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// The campaign screen's proposals ("Vorschlag") and offers name the tariff of an employee who has the
        /// tariff the group defaults give (GENERATION business) by the group's route, also of a new
        /// employee, whose tariff no one set, and print no raw field.
        /// </summary>
        [Theory]
        [InlineData(false, false)]
        [InlineData(true, false)]
        [InlineData(true, true)]
        public void TheProposalNamesTheEmployeesTariff(bool neu, bool angebot)
        {
            MitarbeitergruppeVALBEREL gruppe = Gruppe();
            if (neu)
            {
                gruppe.getMitarbeiter().get(0).setProduktVariante(new MitarbeiterVALBEREL().getProduktVariante());
            }
            string ordner = Path.Combine(fixture.Root, "Vorschlag" + neu + angebot) + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(ordner);

            // As the campaign screen passes its choices: all employees, one PDF each, no export.
            using (DruckenMitProgress drucken = new DruckenMitProgress(gruppe, angebot, false, false, ordner, false, false, new Infragistics.Excel.Workbook(), false, false, true))
            {
                drucken.ShowDialog();
            }

            PdfReader reader = new PdfReader(Directory.GetFiles(ordner, (angebot ? "Analyse_" : "Vorschlag_") + "Meier_Anna_*_4711_vom_*.pdf").Single(f => !f.EndsWith("_gehalt.pdf")));
            try
            {
                string vorschlag = System.Text.Encoding.GetEncoding(1252).GetString(reader.GetPageContent(1));
                Assert.Contains("(Direktversicherung monatlich)", vorschlag);
                Assert.DoesNotContain("<var", vorschlag);
            }
            finally
            {
                reader.Close();
            }
        }

        /// <summary>The single consultation's benefits tab shows that employee's tariff in its tariff combo.</summary>
        [Fact]
        public void TheBenefitsTabShowsTheEmployeesTariff()
        {
            MitarbeitergruppeVALBEREL gruppe = Gruppe();
            Kunde kunde = VALNENOSzenarioVALBEREL.createKundeVALBEREL(gruppe.getMitarbeiter().get(0), gruppe.getRententyp(), true, gruppe);
            using (UCbAVLeistungenVorgabenVALNENO vorgaben = new UCbAVLeistungenVorgabenVALNENO())
            {
                vorgaben.setData(kunde, VIPA.VI, 1);
                UltraComboEditor tarif = (UltraComboEditor)typeof(UCbAVLeistungenVorgabenVALNENO).GetField("cbTarifVariante", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(vorgaben);
                Assert.Equal("GENERATION business", tarif.Text);
            }
        }

        /// <summary>The maximum contribution dialog of the basis pension module names the basis pension.</summary>
        [Fact]
        public void TheMaximumContributionDialogNamesTheBasisPension()
        {
            RuerupSzenarioCL s = fixture.Oeffne<RuerupSzenarioCL>("RRP");
            using (InfoBasisrenteHoechstBeitrag dialog = new InfoBasisrenteHoechstBeitrag((VersorgungswegRente)s.getVersorgungsWegBasisrente(), "InfoKuerzungsbetrag", true))
            {
                Assert.Equal("Höchstbeitrag Basisrente", dialog.lblTitel.Text);
            }
        }

        /// <summary>A group on the monthly route in a new VALNENO scenario, with one employee on the defaults' tariff.</summary>
        private MitarbeitergruppeVALBEREL Gruppe()
        {
            VALNENOSzenarioVALBEREL s = fixture.Oeffne<VALNENOSzenarioVALBEREL>("VALNENO");
            MitarbeitergruppeVALBEREL gruppe = new MitarbeitergruppeVALBEREL();
            gruppe.setBezeichnung("Werk");
            gruppe.setRententyp(Rententyp.CL_NO_GTD_RP_MONTHLY);
            MitarbeiterVALBEREL mitarbeiter = new MitarbeiterVALBEREL();
            mitarbeiter.setName("Meier");
            mitarbeiter.setVorname("Anna");
            mitarbeiter.setGeburtsdatum(new DateTimeJN(1985, 3, 1));
            mitarbeiter.setPersonalnummer("4711");
            mitarbeiter.setBruttogehalt(48000m);
            mitarbeiter.setEntgeltumwandlungV1(1200m);
            mitarbeiter.setProduktVariante(new MitarbeitervorgabenVALBEREL().getTarifVariante());
            gruppe.getMitarbeiter().add(mitarbeiter);
            s.getMitarbeitergruppen().add(gruppe);
            return gruppe;
        }
    }
}
