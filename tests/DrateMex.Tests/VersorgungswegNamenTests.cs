using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using DrateMex.VALNENOCustom;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using EvnoTo.VALNENO.Model.Szenariodaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The names of the pension routes and products the screens show (screens: run under xvfb).</summary>
    public class VersorgungswegNamenTests : DrateMexTest
    {
        public VersorgungswegNamenTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>The employee group dialog offers its three routes by name.</summary>
        [Fact]
        public void TheGroupDialogNamesItsRoutes()
        {
            fixture.Oeffne<VALNENOSzenarioVALBEREL>("VALNENO");
            using (BerechnungsvorgabenVALBEREL dialog = new BerechnungsvorgabenVALBEREL(new MitarbeitergruppeVALBEREL(), false))
            {
                IListJN<KeyValuePairJN<Rententyp, string>> wege = (IListJN<KeyValuePairJN<Rententyp, string>>)dialog.cbTarifauswahl.DataSource;
                Assert.Equal(3, wege.size());
                foreach (KeyValuePairJN<Rententyp, string> weg in wege)
                {
                    Assert.StartsWith("Direktversicherung", weg.Value);
                }
            }
        }

        /// <summary>Text typed into the group dialog's tariff box keeps the group's tariff, also on OK.</summary>
        [Fact]
        public void TheGroupDialogKeepsItsTariffWhenTextIsTyped()
        {
            fixture.Oeffne<VALNENOSzenarioVALBEREL>("VALNENO");
            MitarbeitergruppeVALBEREL gruppe = new MitarbeitergruppeVALBEREL();
            using (BerechnungsvorgabenVALBEREL dialog = new BerechnungsvorgabenVALBEREL(gruppe, false))
            {
                dialog.Show();
                dialog.cbTarifauswahl.Value = Rententyp.CL_CAPITAL;
                dialog.cbTarifauswahl.SelectedIndex = -1;
                dialog.cbTarifauswahl.Text = "Sommer";
                dialog.btnOk.PerformClick();
            }
            Assert.Equal(Rententyp.CL_CAPITAL, gruppe.getRententyp());
        }

        /// <summary>Opening the group dialog shows the group's tariff and leaves it as it was, also on Cancel.</summary>
        [Fact]
        public void TheGroupDialogKeepsItsTariffWhenOpened()
        {
            fixture.Oeffne<VALNENOSzenarioVALBEREL>("VALNENO");
            MitarbeitergruppeVALBEREL gruppe = new MitarbeitergruppeVALBEREL();
            gruppe.setRententyp(Rententyp.CL_CAPITAL);
            using (BerechnungsvorgabenVALBEREL dialog = new BerechnungsvorgabenVALBEREL(gruppe, true))
            {
                dialog.Show();
                Assert.Equal(Rententyp.CL_CAPITAL, dialog.cbTarifauswahl.Value);
                dialog.btnAbbrechen.PerformClick();
            }
            Assert.Equal(Rententyp.CL_CAPITAL, gruppe.getRententyp());
        }

        /// <summary>FenleBex's private pension, on the variant the module sets, is named as the private pension.</summary>
        [Fact]
        public void FenleBexNamesItsPrivatePension()
        {
            JalteBex s = fixture.Oeffne<JalteBex>("FenleBex");
            VersorgungswegRente privat = (VersorgungswegRente)s.getVersorgungswegKlassischeRente();
            Assert.Equal("private Rente", privat.getProdukt());
            Assert.Equal("Privat", privat.getProduktShortName());
        }
    }
}
