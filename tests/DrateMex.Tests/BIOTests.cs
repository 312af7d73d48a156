using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using DrateMex.BIO.ApplicationControls;
using DrateMex.BIO.ApplicationFrames;
using DrateMex.BIO.ApplicationFrames.BeitragsErfassung;
using DrateMex.BIO.Components.BioPyramide;
using DrateMex.BIO.CustomControls.AbsicherungslueckeControls;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The BIO module's contribution dialogs (screens: run under xvfb).</summary>
    public class BIOTests : DrateMexTest
    {
        public BIOTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// A start date the user clears puts the stored start date back into the field instead of
        /// ending the dialog with an error.
        /// </summary>
        [Theory]
        [InlineData(typeof(Erfassung_BUS))]
        [InlineData(typeof(Erfassung_GFV))]
        [InlineData(typeof(Erfassung_RLS))]
        [InlineData(typeof(Erfassung_SKV))]
        public void ClearedStartDateShowsTheStoredDateAgain(Type maske)
        {
            fixture.Oeffne<BIOSzenario>("BIO");
            using (Form erfassung = (Form)Activator.CreateInstance(maske))
            {
                UltraDateTimeEditor beginn = (UltraDateTimeEditor)maske.GetField("neVersBeginn", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(erfassung);
                beginn.Value = null;

                maske.GetMethod("neVersBeginn_Validated", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(erfassung, new object[] { beginn, EventArgs.Empty });

                Assert.IsType<DateTime>(beginn.Value);
            }
        }

        /// <summary>
        /// Escape in the occupation dialog cancels: the occupations are not marked as adjusted.
        /// </summary>
        [Fact]
        public void EscapeInTheOccupationDialogSavesNothing()
        {
            BIOSzenario s = fixture.Oeffne<BIOSzenario>("BIO");
            using (Berufserfassung berufe = new Berufserfassung())
            {
                berufe.Show();
                typeof(Form).GetMethod("ProcessDialogKey", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(berufe, new object[] { Keys.Escape });

                Assert.False(s.isBerufeAngepasst());
            }
        }

        /// <summary>
        /// The overview's result tab shows a risk's amounts again once its light, grey while the risk
        /// questions are open, turns to a colour after they are answered; a grey light still hides them.
        /// </summary>
        [Fact]
        public void OverviewShowsTheAmountsOfARiskWhoseLightIsNoLongerGrey()
        {
            BIOSzenario s = fixture.Oeffne<BIOSzenario>("BIO");
            using (Form form = new Form())
            {
                UebersichtAuswertung uebersicht = new UebersichtAuswertung();
                form.Controls.Add(uebersicht);
                form.Show();
                UltraTabControl reiter = (UltraTabControl)typeof(UebersichtAuswertung).GetField("ultraTabControl1", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(uebersicht);
                reiter.SelectedTab = reiter.Tabs[1];
                uebersicht.DataUpdated();
                Assert.Equal(Ampel.Grau, s.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(0));

                BeantworteRisikofragen(s);
                uebersicht.DataUpdated();

                Assert.NotEqual(Ampel.Grau, s.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(0));
                for (int i = 0; i < Risiko.Length; i++)
                {
                    Control panel = (Control)typeof(UebersichtAuswertung).GetField("pnlsub_" + Risiko[i], BindingFlags.Instance | BindingFlags.NonPublic).GetValue(uebersicht);
                    Assert.Equal(s.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(RisikoAmpel[i]) != Ampel.Grau, panel.Visible);
                }
            }
        }

        /// <summary>
        /// The risk screen's gap table and the implementation screen, too, show a risk's amounts
        /// again once its light is no longer grey.
        /// </summary>
        [Theory]
        [InlineData(typeof(TabelleAbsicherungsluecke))]
        [InlineData(typeof(BIO.ApplicationControls.Umsetzung))]
        public void GapTablesShowTheAmountsOfARiskWhoseLightIsNoLongerGrey(Type maske)
        {
            BIOSzenario s = fixture.Oeffne<BIOSzenario>("BIO");
            using (Form form = new Form())
            {
                Control tabelle = (Control)Activator.CreateInstance(maske);
                form.Controls.Add(tabelle);
                form.Show();
                (tabelle as TabelleAbsicherungsluecke)?.setData(0m, 0m, 0m);
                (tabelle as UIBasis)?.DataUpdated();
                Assert.Equal(Ampel.Grau, s.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0));
                BeantworteRisikofragen(s);
                (tabelle as TabelleAbsicherungsluecke)?.setData(0m, 0m, 0m);
                (tabelle as UIBasis)?.DataUpdated();

                Assert.NotEqual(Ampel.Grau, s.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0));
                for (int i = 0; i < Risiko.Length; i++)
                {
                    Control panel = (Control)maske.GetField("pnlsub_" + Risiko[i], BindingFlags.Instance | BindingFlags.NonPublic).GetValue(tabelle);
                    Assert.Equal(s.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(RisikoAmpel[i]) != Ampel.Grau, panel.Visible);
                }
            }
        }

        private static readonly string[] Risiko = { "SKV", "Unfall", "BUS", "GFV", "EU", "KTG", "RLS" };
        private static readonly int[] RisikoAmpel = { 0, 1, 3, 2, 7, 5, 6 };

        /// <summary>Answers the risk questions, with an occupation the tables know.</summary>
        private static void BeantworteRisikofragen(BIOSzenario s)
        {
            foreach (OccupationList.OccupationBU beruf in s.getOccupcationList().getOccupationListBU())
            {
                if (s.getOccupcationList().isBerufsVorhandenGFVSKV(beruf.ZielberufGFVSKV))
                {
                    s.setBeruf(beruf.Name);
                    break;
                }
            }
            s.getPunkteverteilung().getRisikofragen().setGefaehrlicheHobbys(false);
            s.getPunkteverteilung().getRisikofragen().setImmobilienbesitz(false);
            s.getPunkteverteilung().getRisikofragen().setKoerpergroesse(175);
            s.getPunkteverteilung().getRisikofragen().setGewicht(70);
        }

        /// <summary>
        /// The overview and the implementation screen follow pension data entered after they were
        /// built: a known full reduced-earning-capacity pension of 24,000 a year adds 1,000 a month
        /// to the existing cover and takes it from the open gap.
        /// </summary>
        [Theory]
        [InlineData(typeof(UebersichtAuswertung), "neBestehendeAbsicherunggesamt_EU", 1000)]
        [InlineData(typeof(BIO.ApplicationControls.Umsetzung), "neOffeneAbsicherung_EU", -1000)]
        public void ScreensRecomputeTheStatutoryPensionsOnUpdate(Type maske, string feld, int aenderung)
        {
            BIOSzenario s = fixture.Oeffne<BIOSzenario>("BIO");
            s.getKunde().getVersorgungssituation().fillGesetzlicheRenten(VIPA.VI);
            UIBasis bildschirm = (UIBasis)Activator.CreateInstance(maske);
            CurrencyInput wert = (CurrencyInput)maske.GetField(feld, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(bildschirm);
            bildschirm.DataUpdated();
            decimal vorher = (decimal)wert.Value;
            GesetzlicheRente rente = (GesetzlicheRente)s.getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GesRV, VIPA.VI).get(0);
            rente.setVorgabeGesetzlicheRente(VorgabeGesetzlicheRente.RENTENINFORMATION);
            rente.setBekannteGesetzlicheVolleErwerbsminderungsrente(24000m);
            bildschirm.DataUpdated();

            Assert.Equal(vorher + aenderung, (decimal)wert.Value);
        }

        /// <summary>
        /// In the layered pyramid the occupational rating colours only its own layer: the
        /// incapacity layer keeps its colour, also when it was rated first.
        /// </summary>
        [Fact]
        public void OccupationalRatingKeepsTheIncapacityLayerColour()
        {
            BioPyramideDraw pyramide = new BioPyramideDraw();
            pyramide.setModus(Modus.AMPELMODUSMEHRSCHICHTIG);
            pyramide.SetAmpel(EnumRisikoKategorie.ERWERBSUNFAEHIGKEIT, Ampel.Rot);
            pyramide.SetAmpel(EnumRisikoKategorie.BERUFSUNFAEHIGKEIT, Ampel.Gruen);

            Element block = pyramide.getElements()[(int)EnumRisikoKategorie.BERUFSUNFAEHIGKEIT];
            object schichten = typeof(Element).GetMethod("getElementKategorien", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(block, null);
            for (int i = 0; i < 2; i++)
            {
                object schicht = schichten.GetType().GetMethod("get").Invoke(schichten, new object[] { i });
                Assert.Equal(i == 0 ? pyramide.getColorRot() : pyramide.getColorGruen(), (Color)schicht.GetType().GetMethod("getBackColor").Invoke(schicht, null));
            }
        }
    }
}
