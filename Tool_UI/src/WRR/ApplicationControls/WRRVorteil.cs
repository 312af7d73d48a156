/*
 * Compares three ways of financing a home for the current scenario and lets the user change the
 * inputs behind that comparison. DataUpdated is the single refresh path: it caches the scenario
 * from Kunde, then either shows a notice or fills the parameter group and the three result
 * columns. The combo handlers write the user's choices back into the scenario, and a change of
 * savings period re-runs DataUpdated. The shared updating flag stops that re-entry from recursing
 * while the control fills itself. The detail buttons only read scenario values and pass them to
 * modal dialogs.
 */
using System;
using System.Windows.Forms;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.WRR.Model.SzenarioDaten;
using Tool_Print.WRR.Util;
using Tool_UI.WRR.ApplicationFrames;
using Common_Base.Enums;
using EvraRia.Collection;
using Common_Base_Calc.Types.Enums;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.Misc;

namespace Tool_UI.WRR.ApplicationControls
{
    public partial class WRRVorteil : UIBasis
    {
        /// <summary>
        /// Re-entrancy guard for DataUpdated. Setting cbAnspardauer.Value while filling raises
        /// ValueChanged, and its handler calls DataUpdated again. While this flag is true, that
        /// nested call returns at once. The Vertragsart and Produktvariante handlers do not check
        /// this flag.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Assigned only in DataUpdated. Every event handler dereferences it, so the handlers
        /// depend on DataUpdated having run at least once.
        /// </summary>
        private WRRSzenario szenario;

        public WRRVorteil()
        {
            // Must run first, because the image and binding lines below use the controls it
            // creates.
            InitializeComponent();
            registerKeyEventHandler(this);

            setVisualStyle();

            // The picture for the column without Riester is set once here. The other two column
            // pictures depend on the scenario and are rebuilt in fillGrpWohnRiesterVorteil.
            pictureBox1.Image = ResourceHelper.getResourceImage("Legende.png");
            pcbOhneWohnRiester.Image = ResourceHelper.getResourceImage("wrrhaus_00.png");


            // The designer gives both combos ValueMember "Key" and DisplayMember "Value". A
            // combo's Value is therefore the enum itself, which the change handlers cast back to
            // ProduktVariante or RiesterVertragsart.
            foreach (KeyValuePairJN<Enum, string> item in EnumTextPairProvider.getAvailableEnumsWithText(typeof(ProduktVariante)))
            {
                bindingProduktvariante.Add(item);             
            }

            foreach (KeyValuePairJN<Enum, string> item in EnumTextPairProvider.getAvailableEnumsWithText(typeof(RiesterVertragsart)))
            {
                bindingVertragsart.Add(item);               
            }

        }

        public override void DataUpdated()
        {
            if (updating) return;

            updating = true;
            
            // The cast throws InvalidCastException if the current scenario is not a WRRSzenario.
            szenario = (WRRSzenario) Kunde.getSzenario();

            // The notice appears only when the applicant is not eligible and there is no eligible
            // spouse. grpHinweis sits at the same location as grpBerechnungsVorgaben, so the
            // visibility flags swap one group for the other.
            if (!Kunde.getInteressent().isFoerderfaehig() && !IsEhegatteFoerderfaehig())
            {
                grpBerechnungsVorgaben.Visible = false;
                grpWohnRiesterVorteil.Visible = false;
                grpHinweis.Visible = true;

                // Only the wording depends on marital status. The married text covers both
                // partners, because reaching this branch means neither one is eligible.
                if (Kunde.isVerheiratet())
                {
                    lblHinweis.Text = "Sie und Ihr Partner gehören nicht zum riesterförderfähigen Personenkreis. Eine Analyse ist somit nicht möglich.";
                }
                else
                {
                    lblHinweis.Text = "Sie gehören nicht zum riesterförderfähigen Personenkreis. Eine Analyse ist somit nicht möglich.";
                }
            }
            else
            {
                grpBerechnungsVorgaben.Visible = true;
                grpWohnRiesterVorteil.Visible = true;
                grpHinweis.Visible = false;

                fillGrpBerechnungsparameter();
                fillGrpWohnRiesterVorteil();                
            }

            // Runs in both branches. The flag is reset only afterwards, so change events raised
            // anywhere during filling still hit the guard.
            checkValidation();
            updating = false;
        }

        /// <summary>
        /// For an unmarried customer this returns false without calling getEhegatte.
        /// </summary>
        private bool IsEhegatteFoerderfaehig()
        {
            if (!Kunde.isVerheiratet())
            {
                return false;
            }

            var ehegatte = Kunde.getEhegatte();
            return ehegatte.isFoerderfaehig();
        }

        private void fillGrpBerechnungsparameter()
        {
            // The selectable savings periods run from the lowest to the highest allowed value,
            // both derived from the purchase time. For example, lowest 3 and highest 7 give the
            // items 3, 4, 5, 6 and 7. If lowest exceeds highest, the list stays empty.
            int aktJahr = szenario.getVersorgungsWegWohnRiester().getAnsparDauer_NiedrigsterWert(szenario.getVersorgungsWegWohnRiester().getKaufzeit());
            int aktEnde = szenario.getVersorgungsWegWohnRiester().getAnsparDauer_HoechsterWert(szenario.getVersorgungsWegWohnRiester().getKaufzeit());

            // Cleared first so that repeated refreshes do not append duplicate years.
            cbAnspardauer.Items.Clear();
            for (int i = aktJahr; i <= aktEnde; i++)
            {
                cbAnspardauer.Items.Add(i);
            }

            // This fires cbAnspardauer_SelectedIndexChanged. That handler stores the same value
            // again and calls DataUpdated, which returns immediately because updating is true.
            cbAnspardauer.Value = szenario.getVersorgungsWegWohnRiester().getAnsparDauer();
            // Setting this value fires cbProduktvariante_SelectedIndexChanged, which has no
            // updating check. It writes the variant and its derived Anlageform back into the
            // scenario on every refresh.
            cbProduktvariante.Value = Kunde.getSzenario().getVersorgungsluecke().getProduktVariante();
            cbVertragsart.Value = szenario.getVersorgungsWegWohnRiester().getRiesterVertragsart();
            naWohnRiesterHoechstbetrag.Value = szenario.getVersorgungsWegWohnRiester().getSparleistungMaximalFoerderbarAktuellesJahr();
            // The panel's visibility first follows the user setting. The branch below can still
            // hide it when there is no savings period.
            pnlRiesterRentenVertrag.Visible = UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag();

            // A period of zero or less hides the whole savings-period row and the Riester pension
            // contract inputs.
            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() <= 0)
            {
                lblAnsparphase.Visible = false;
                lblJahre.Visible = false;
                cbAnspardauer.Visible = false;
                pnlRiesterRentenVertrag.Visible = false;
            }
            else
            {
                lblAnsparphase.Visible = true;
                lblJahre.Visible = true;
                cbAnspardauer.Visible = true;
            }
        }

        private void fillGrpWohnRiesterVorteil()
        {
            // The third column appears only when there is a savings period and the user setting
            // allows a Riester pension contract. The headings of the other two columns change
            // wording to match.
            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0 || !UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
            {
                pnlRiestervertrag.Visible = false;

                lblOhneWohnRiester.Text = "Finanzierung ohne\nRiester-Förderung";
                lblMitWohnRiester.Text = "Finanzierung mit Riester-Förderung";
            }
            else
            {
                pnlRiestervertrag.Visible = true;

                lblOhneWohnRiester.Text = "Finanzierung mit Bauspar-\r\nvertrag (ohne Wohn-Riester)";
                lblMitWohnRiester.Text = "Finanzierung mit Riester-Bausparvertrag";
            }

            // The column without Riester has only a financing cost. Its subsidy, tax and advantage
            // fields are fixed at zero.
            naFinanzierungsaufwandOhneWohnRiester.Value = szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_BausparvertragOhneRiester();
            naRiesterFoerderungOhneWohnRiester.Value = 0;
            naRiesterBesteuerungOhneWohnRiester.Value = 0;
            naWohnRiesterVorteilOhneWohnRiester.Value = 0;

            naFinanzierungsaufwandMitWohnRiester.Value = szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_BausparvertragMitRiester();
            naRiesterFoerderungMitWohnRiester.Value = szenario.getVersorgungsWegWohnRiester().getSummeWohnRiesterFoerderung_BausparvertragMitRiester();
            naRiesterBesteuerungMitWohnRiester.Value = szenario.getVersorgungsWegWohnRiester().getSummeRiesterSteuerAbgezinst_BausparvertragMitRiester();
            naWohnRiesterVorteilMitWohnRiester.Value = szenario.getVersorgungsWegWohnRiester().getWohnRiesterVorteil_BausparvertragMitRiester();
            
            naFinanzierungsaufwandRiesterVertrag.Value = szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_RiesterRentenVertrag();
            naRiesterFoerderungRiesterVertrag.Value = szenario.getVersorgungsWegWohnRiester().getSummeWohnRiesterFoerderung_RiesterRentenVertrag();
            naRiesterBesteuerungRiesterVertrag.Value = szenario.getVersorgungsWegWohnRiester().getSummeRiesterSteuerAbgezinst_RiesterRentenVertrag();
            naWohnRiesterVorteilRiesterVertrag.Value = szenario.getVersorgungsWegWohnRiester().getWohnRiesterVorteil_RiesterRentenVertrag();
            
            // The house pictures are rebuilt from the current scenario. Refresh repaints them
            // immediately instead of waiting for the next paint cycle.
            pcbMitWohnRiester.Image = Bilder.getBildWegHausWohnRiester(szenario.getVersorgungsWegWohnRiester());
            pcbMitWohnRiester.Refresh();
            pcbRiesterVertrag.Image = Bilder.getBildHausRiesterEntnahme(szenario.getVersorgungsWegWohnRiester());
            pcbRiesterVertrag.Refresh();
            Refresh();
        }

        private void cbAnspardauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Value can be null, or a non-int, after Items.Clear or while the user types in the
            // editable drop-down. Only a real int is stored and triggers a full refresh.
            if (cbAnspardauer.Value is int)
            {
                szenario.getVersorgungsWegWohnRiester().setAnsparDauer((int)cbAnspardauer.Value);
                DataUpdated();
            }
        }

        private void detailOhneWohnRiester_Click(object sender, EventArgs e)
        {
            // Each detail dialog receives, in order: purchase price, equity, subsidy in the
            // savings phase, loan amount, total interest, subsidy in the loan phase, and total own
            // financing cost. The variant without Riester passes zero for the loan-phase subsidy.
            var aufwandObj = new InfoFinanzierungsAufwand(szenario.getVersorgungsWegWohnRiester().getImmobilienpreis(),
                                                       szenario.getVersorgungsWegWohnRiester().getEigenkapital(),
                                                       szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungAnsparphase_BausparvertragOhneRiester(),
                                                       szenario.getVersorgungsWegWohnRiester().getDarlehenssumme_BausparvertragOhneRiester(),
                                                       szenario.getVersorgungsWegWohnRiester().getSummeZinslast_BausparvertragOhneRiester(),
                                                       0,
                                                       szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_BausparvertragOhneRiester()                
                                                        );

            // The savings period is passed separately, next to the cost breakdown.
            InfoFinanzierungsaufwand frm = new InfoFinanzierungsaufwand(aufwandObj, szenario.getVersorgungsWegWohnRiester().getAnsparDauer());
            frm.ShowDialog(this);
        }

        private void detailMitWohnRiester_Click(object sender, EventArgs e)
        {
            // Same structure as detailOhneWohnRiester_Click, but every value comes from the
            // Riester building-savings getters.
            var aufwandObj = new InfoFinanzierungsAufwand(szenario.getVersorgungsWegWohnRiester().getImmobilienpreis(),
                                                       szenario.getVersorgungsWegWohnRiester().getEigenkapital(),
                                                       szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungAnsparphase_BausparvertragMitRiester(),
                                                       szenario.getVersorgungsWegWohnRiester().getDarlehenssumme_BausparvertragMitRiester(),
                                                       szenario.getVersorgungsWegWohnRiester().getSummeZinslast_BausparvertragMitRiester(),
                                                       szenario.getVersorgungsWegWohnRiester().getSummeRiesterFoerderungDarlehensphase_BausparvertragMitRiester(),
                                                       szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_BausparvertragMitRiester()
                                                        );

            InfoFinanzierungsaufwand frm = new InfoFinanzierungsaufwand(aufwandObj, szenario.getVersorgungsWegWohnRiester().getAnsparDauer());
            frm.ShowDialog(this);
        }

        private void detailRiesterVertrag_Click(object sender, EventArgs e)
        {
            // Same structure again, using the Riester pension contract getters. This matches the
            // third column's values.
            var aufwandObj = new InfoFinanzierungsAufwand(szenario.getVersorgungsWegWohnRiester().getImmobilienpreis(),
                                                      szenario.getVersorgungsWegWohnRiester().getEigenkapital(),
                                                      szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungAnsparphase_RiesterRentenVertrag(),
                                                      szenario.getVersorgungsWegWohnRiester().getDarlehenssumme_RiesterRentenVertrag(),
                                                      szenario.getVersorgungsWegWohnRiester().getSummeZinslast_RiesterRentenVertrag(),
                                                      szenario.getVersorgungsWegWohnRiester().getSummeRiesterFoerderungDarlehensphase_RiesterRentenVertrag(),
                                                      szenario.getVersorgungsWegWohnRiester().getSummeEigenerFinanzierungsaufwand_RiesterRentenVertrag()
                                                       );

            InfoFinanzierungsaufwand frm = new InfoFinanzierungsaufwand(aufwandObj, szenario.getVersorgungsWegWohnRiester().getAnsparDauer());
            frm.ShowDialog(this);
        }

        private void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            // The dialog receives the scenario's Riester route object. Nothing on this control is
            // refreshed after the dialog closes.
            ErfassungRiester frm = new ErfassungRiester(szenario.getVersorgungsWegWohnRiester().getRiesterWeg(), false);
            frm.ShowDialog(this);
        }

        private void detailAnalyseOhneWohnRiester_Click(object sender, EventArgs e)
        {
            // Each analysis button passes the enum of its own column, so one dialog type serves
            // all three variants.
            var analyse = new DetailAnalysen(WohnRiesterVertragsart.OHNE_WOHNRIESTER);
            analyse.ShowDialog(this);
        }

        private void detailAnalyseMitWohnRiester_Click(object sender, EventArgs e)
        {
            var analyse = new DetailAnalysen(WohnRiesterVertragsart.MIT_WOHNRIESTER);
            analyse.ShowDialog(this);
        }

        private void detailAnalyseRiesterVertrag_Click(object sender, EventArgs e)
        {
            var analyse = new DetailAnalysen(WohnRiesterVertragsart.RIESTER_RENTEN_VERTRAG);
            analyse.ShowDialog(this);
        }

        private void cbVertragsart_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A null Value means no selection and leaves the scenario unchanged. A non-null Value
            // is the enum key from bindingVertragsart.
            if (cbVertragsart.Value != null)
            {
                szenario.getVersorgungsWegWohnRiester().setRiesterVertragsart((RiesterVertragsart)cbVertragsart.Value);
            }
        }

        private void cbProduktvariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (cbProduktvariante.Value != null)
            {
                ProduktVariante variante = (ProduktVariante)cbProduktvariante.Value;
                // ARGUMENTE_VERTRAG maps to VERMITTLUNG, and every other variant maps to DERIVAT.
                Anlageform anlageform = variante == ProduktVariante.ARGUMENTE_VERTRAG ? Anlageform.VERMITTLUNG : Anlageform.DERIVAT;

                // Both values are written to the pension gap and to the Riester route, so the two
                // keep the same variant and Anlageform.
                szenario.getVersorgungsluecke().setProduktVariante(variante);
                szenario.getVersorgungsluecke().setAnlageform(anlageform);

                szenario.getVersorgungsWegWohnRiester().getRiesterWeg().setProduktVariante(variante);
                szenario.getVersorgungsWegWohnRiester().getRiesterWeg().setAnlageform(anlageform);
            }
        }

        private void infoVertragsart_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoWohnRiesterVorteilVertragsart", "Riester Vertragsart", "Info");
        }

        private void detailFoederungMitWohnRiester_Click(object sender, EventArgs e)
        {
            // The subsidy breakdown dialog receives, in order: subsidy in the savings phase,
            // subsidy in the loan phase, saved loan interest, and total subsidy, all for the
            // Riester building-savings variant.
            WohnRiesterFoerderung frm = new WohnRiesterFoerderung(szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungAnsparphase_BausparvertragMitRiester(),
                                                        szenario.getVersorgungsWegWohnRiester().getSummeRiesterFoerderungDarlehensphase_BausparvertragMitRiester(),
                                                        szenario.getVersorgungsWegWohnRiester().getErsparteDarlehenszinsen_BausparvertragMitRiester(),
                                                        szenario.getVersorgungsWegWohnRiester().getSummeWohnRiesterFoerderung_BausparvertragMitRiester());
            frm.ShowDialog(this);
        }

        private void detailFoerderungRiester_Click(object sender, EventArgs e)
        {
            // Same four values, taken for the Riester pension contract variant.
            WohnRiesterFoerderung frm = new WohnRiesterFoerderung(szenario.getVersorgungsWegWohnRiester().getWohnRiesterFoerderungAnsparphase_RiesterRentenVertrag(),
                                                        szenario.getVersorgungsWegWohnRiester().getSummeRiesterFoerderungDarlehensphase_RiesterRentenVertrag(),
                                                        szenario.getVersorgungsWegWohnRiester().getErsparteDarlehenszinsen_RiesterRentenVertrag(),
                                                        szenario.getVersorgungsWegWohnRiester().getSummeWohnRiesterFoerderung_RiesterRentenVertrag());
            frm.ShowDialog(this);
        }
    }
}
