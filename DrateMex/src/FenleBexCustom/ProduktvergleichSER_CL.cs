/*
 * Extends the product comparison panel by moving and resizing the base class's row controls,
 * relabelling two rows and opening an entry dialog for each row's calculator button. The
 * constructor runs the base constructor, then InitializeComponent, which suspends layout and
 * brackets the numeric editors with BeginInit and EndInit while it sets positions and sizes.
 * SetToolTip lets the base set label text, then may overwrite the basic or private pension label
 * with the fund share. Each click handler asks the scenario for a Versorgungsweg built from the
 * same tax-saving figures in outputSteuerersparnis and shows the matching dialog modally.
 */
using System;
using Infragistics.Win.Misc;
using Tool_UI.FenleBex.CustomControls;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using Common_Base_Calc.Types.Enums;
using DrateMex.ApplicationFrames.Beitragserfassung;
using Tool_Core.FenleBex.Model.SzenarioDaten;

namespace DrateMex.FenleBexCustom
{
    /// <summary>
    /// Product comparison that appends the fund share to the basic and private pension labels and
    /// opens the entry dialogs for each row.
    /// </summary>
    public class ProduktvergleichSER_CL : ProduktvergleichSER
    {
        public ProduktvergleichSER_CL() : base()
        {
            // Runs after the base constructor, so the base controls already exist and only their
            // positions and sizes are overridden here.
            this.InitializeComponent();
        }

        /// <summary>
        /// The base call sets the label text first; the cases below then overwrite lblBasisrente or
        /// lblPrivateRente with the fund share appended, e.g. 0.35 gives " (35% FENTATIA)".
        /// </summary>
        protected override void SetToolTip(System.Windows.Forms.ToolTip toolTip, string text, UltraLabel label, Rententyp rententyp, ProduktVariante? produktVariante , decimal fondsanteil)
        {
            // The fund share is printed with the "0%" format, which multiplies by 100 and rounds
            // to a whole number, e.g. 0.354 gives "35%" and 1.2 gives "120%".
            base.SetToolTip(toolTip, text, label, rententyp, produktVariante , fondsanteil);

            // Riester and BAV rows match no case here and keep the text the base call set.
            switch(rententyp) {
                // A null produktVariante is unequal to the excluded variant, so the suffix is
                // still added when no variant is set.
                case Rententyp.Basisrente: if(produktVariante != ProduktVariante.BeitragserstattungMitAuszahlung   ) {
                    // The suffix is built from the incoming text, not the label's current text, so
                    // calling this again replaces the suffix instead of stacking it. The label
                    // written is always lblBasisrente, whichever label argument was passed.
                    lblBasisrente.Text = text + " (" + fondsanteil.ToString("0%") + " FENTATIA)";
                    
                }break;
                // For private pensions the suffix is added only for the two fund variants; other
                // variants keep the base text.
                case Rententyp.PrivateRente:if(produktVariante == ProduktVariante.projektivfonds || produktVariante == ProduktVariante.projektivfondsplus) {
                    // A null produktVariante equals neither fund variant, so here, unlike the
                    // Basisrente case, no variant means no suffix.
                    lblPrivateRente.Text = text + " (" + fondsanteil.ToString("0%") + " FENTATIA)";
                }
                    break;
            }
        }

        #region Rentenrechner

        protected override void btnBasisrenteRechner_Click(object sender, EventArgs e)
        {
            // The path type is fixed to Basisrente. The start date for the yearly saving comes
            // from the scenario's basic-pension path, as in every handler of this class, including
            // the BAV and private pension rows.
            ErfassungBasisrente f = new ErfassungBasisrente(base.getSzenario().getVersorgungsweg(Rententyp.Basisrente
                , Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis()
                , getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz()
                        , outputSteuerersparnis.getGesamtErsparnisSchnitt()), eBeratungsauswahl.ALLE);

            // The dialog is modal and owned by this panel, so the call returns only after it
            // closes.
            f.ShowDialog(this);
        }

        /// <summary>
        /// The two BAV rows differ only in which selected BAV path the scenario returns; the tax
        /// figures passed are identical.
        /// </summary>
        protected override void btnBAVRechner_DVPKPF_Click(object sender, EventArgs e)
        {
            // The selected BAV path is read on each click, so if the selection changes between
            // clicks, the next dialog opens for the new path.
            ErfassungBAV f = new ErfassungBAV(base.getSzenario().getVersorgungsweg(base.getSzenario().getAusgewaehltenBAVWeg_DVPKPF()
                , Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis()
                , getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz()
                        , outputSteuerersparnis.getGesamtErsparnisSchnitt()), eBeratungsauswahl.ALLE);
            f.ShowDialog(this);
        }

        protected override void btnBAVRechner_UKDZ_Click(object sender, EventArgs e)
        {
            ErfassungBAV f = new ErfassungBAV(base.getSzenario().getVersorgungsweg(base.getSzenario().getAusgewaehltenBAVWeg_UKDZ()
                , Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis()
                , getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz()
                        , outputSteuerersparnis.getGesamtErsparnisSchnitt()), eBeratungsauswahl.ALLE);
            f.ShowDialog(this);
        }

        /// <summary>
        /// Same product-line rule as the net-cost panel: the scenario must be a JalteBex.
        /// </summary>
        protected override void btnPrivateRenteRechner_Click(object sender, EventArgs e)
        {
            // The product line is read through Kunde.getSzenario(), while the path comes from
            // base.getSzenario().
            ErfassungPrivateRente f = new ErfassungPrivateRente(base.getSzenario().getVersorgungsweg(Rententyp.PrivateRente
                , Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(outputSteuerersparnis.getGesamtersparnis()
                , getSzenario().getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt()
                        , outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz()
                        , outputSteuerersparnis.getGesamtErsparnisSchnitt()), eBeratungsauswahl.ALLE
                        , ((JalteBex)Kunde.getSzenario()).getProduktlinie());

            // This dialog has no owner, unlike the other three handlers in this class.
            f.ShowDialog();
        }

        #endregion

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            base.pnlBAV_DVPKPF.ClientArea.SuspendLayout();
            this.pnlBAV_DVPKPF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(base.neRenditeBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRenteBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRenteBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neRenditeBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRenteRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenditeRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRentePrivateRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragPrivateRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenditePrivateRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragPrivateRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenteBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenteBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenteRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRentePrivateRente)).BeginInit();
            base.pnlBAV_UKDZ.ClientArea.SuspendLayout();
            this.pnlBAV_UKDZ.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenteBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRenteBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neRenditeBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragBAV_UKDZ)).BeginInit();
            this.SuspendLayout();
            // 
            // btnInfoBasisrente
            // 
            this.btnInfoBasisrente.Location = new System.Drawing.Point(699, 1);
            // 
            // btnInfoBAV_DVPKPF
            // 
            this.btnInfoBAV_DVPKPF.Location = new System.Drawing.Point(699, 1);
            // 
            // btnInfoRiester
            // 
            this.btnInfoRiester.Location = new System.Drawing.Point(699, 1);
            // 
            // btnInfoPrivateRente
            // 
            this.btnInfoPrivateRente.Location = new System.Drawing.Point(699, 1);
            // 
            // btnDetailBasisrente
            // 
            this.btnDetailBasisrente.Location = new System.Drawing.Point(734, 1);
            // 
            // btnDetailsBAV_DVPKPF
            // 
            this.btnDetailsBAV_DVPKPF.Location = new System.Drawing.Point(734, 1);
            // 
            // btnDetailsRiester
            // 
            this.btnDetailsRiester.Location = new System.Drawing.Point(734, 1);
            // 
            // btnDetailsPrivateRente
            // 
            this.btnDetailsPrivateRente.Location = new System.Drawing.Point(734, 1);
            // 
            // lblBruttoRente
            // 
            this.lblBruttoRente.Location = new System.Drawing.Point(516, 0);
            // 
            // lblBruttoBeitragJetzt
            // 
            this.lblBruttoBeitragJetzt.Location = new System.Drawing.Point(336, 0);
            // 
            // lblBasisrente
            // 
            this.lblBasisrente.Size = new System.Drawing.Size(222, 22);
            // 
            // neRenditeBasisrente
            // 
            this.neRenditeBasisrente.Location = new System.Drawing.Point(243, 1);
            // 
            // neBruttoRenteBasisrente
            // 
            this.neBruttoRenteBasisrente.Location = new System.Drawing.Point(516, 1);
            // 
            // neBruttoBeitragBasisrente
            // 
            this.neBruttoBeitragBasisrente.Location = new System.Drawing.Point(336, 1);
            // 
            // neBruttoRenteBAV_DVPKPF
            // 
            this.neBruttoRenteBAV_DVPKPF.Location = new System.Drawing.Point(516, 1);
            // 
            // neBruttoBeitragBAV_DVPKPF
            // 
            this.neBruttoBeitragBAV_DVPKPF.Location = new System.Drawing.Point(336, 1);
            // 
            // neRenditeBAV_DVPKPF
            // 
            this.neRenditeBAV_DVPKPF.Location = new System.Drawing.Point(243, 1);
            // 
            // neBruttoRenteRiester
            // 
            this.neBruttoRenteRiester.Location = new System.Drawing.Point(516, 1);
            // 
            // neBruttoBeitragRiester
            // 
            this.neBruttoBeitragRiester.Location = new System.Drawing.Point(336, 1);
            // 
            // neNettoRenditeRiester
            // 
            this.neNettoRenditeRiester.Location = new System.Drawing.Point(243, 1);
            // 
            // lblRiester
            // 
            this.lblRiester.Size = new System.Drawing.Size(222, 22);
            // 
            // btnBasisrenteRechner
            // 
            this.btnBasisrenteRechner.Location = new System.Drawing.Point(312, 1);
            // 
            // btnBAVRechner_DVPKPF
            // 
            this.btnBAVRechner_DVPKPF.Location = new System.Drawing.Point(312, 1);
            // 
            // btnRiesterRechner
            // 
            this.btnRiesterRechner.Location = new System.Drawing.Point(312, 1);
            // 
            // btnPrivateRenteRechner
            // 
            this.btnPrivateRenteRechner.Location = new System.Drawing.Point(312, 1);
            // 
            // neBruttoRentePrivateRente
            // 
            this.neBruttoRentePrivateRente.Location = new System.Drawing.Point(516, 1);
            // 
            // neBruttoBeitragPrivateRente
            // 
            this.neBruttoBeitragPrivateRente.Location = new System.Drawing.Point(336, 1);
            // 
            // neNettoRenditePrivateRente
            // 
            this.neNettoRenditePrivateRente.Location = new System.Drawing.Point(243, 1);
            // 
            // lblPrivateRente
            // 
            this.lblPrivateRente.Size = new System.Drawing.Size(281, 22);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(693, 0);
            // 
            // lblNettobeitragJetzt
            // 
            this.lblNettobeitragJetzt.Location = new System.Drawing.Point(426, 0);
            // 
            // lblNettorente
            // 
            this.lblNettorente.Location = new System.Drawing.Point(606, 0);
            // 
            // neNettoBeitragBasisrente
            // 
            this.neNettoBeitragBasisrente.Location = new System.Drawing.Point(426, 1);
            // 
            // neNettoBeitragBAV_DVPKPF
            // 
            this.neNettoBeitragBAV_DVPKPF.Location = new System.Drawing.Point(426, 1);
            // 
            // neNettoBeitragRiester
            // 
            this.neNettoBeitragRiester.Location = new System.Drawing.Point(426, 1);
            // 
            // neNettoBeitragPrivateRente
            // 
            this.neNettoBeitragPrivateRente.Location = new System.Drawing.Point(426, 1);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(719, 0);
            // 
            // neNettoRenteBasisrente
            // 
            this.neNettoRenteBasisrente.Location = new System.Drawing.Point(606, 1);
            // 
            // neNettoRenteBAV_DVPKPF
            // 
            this.neNettoRenteBAV_DVPKPF.Location = new System.Drawing.Point(606, 1);
            // 
            // neNettoRenteRiester
            // 
            this.neNettoRenteRiester.Location = new System.Drawing.Point(606, 1);
            // 
            // neNettoRentePrivateRente
            // 
            this.neNettoRentePrivateRente.Location = new System.Drawing.Point(606, 1);
            // 
            // btnRenteErfassenBasisrente
            // 
            this.btnRenteErfassenBasisrente.Location = new System.Drawing.Point(752, 2);
            // 
            // btnRenteBAV_DVPKPF
            // 
            this.btnRenteBAV_DVPKPF.Location = new System.Drawing.Point(752, 2);
            // 
            // btnRenteErfassenRiester
            // 
            this.btnRenteErfassenRiester.Location = new System.Drawing.Point(752, 2);
            // 
            // btnRenteErfassenPrivateRente
            // 
            this.btnRenteErfassenPrivateRente.Location = new System.Drawing.Point(752, 2);
            // 
            // lblProduktvergleich
            // 
            this.lblProduktvergleich.Location = new System.Drawing.Point(236, 0);
            // 
            // lblTariffinder
            // 
            this.lblTariffinder.Location = new System.Drawing.Point(761, 0);
            // 
            // btnTariffinderBasisrente
            // 
            this.btnTariffinderBasisrente.Location = new System.Drawing.Point(783, 1);
            // 
            // btnTariffinderBAV_DVPKPF
            // 
            this.btnTariffinderBAV_DVPKPF.Location = new System.Drawing.Point(782, 1);
            // 
            // btnTariffinderRiester
            // 
            this.btnTariffinderRiester.Location = new System.Drawing.Point(783, 1);
            // 
            // btnTariffinderPrivateRente
            // 
            this.btnTariffinderPrivateRente.Location = new System.Drawing.Point(783, 1);
            // 
            // btnRenteBAV_UKDZ
            // 
            this.btnRenteBAV_UKDZ.Location = new System.Drawing.Point(752, 2);
            // 
            // btnDetailsBAV_UKDZ
            // 
            this.btnDetailsBAV_UKDZ.Location = new System.Drawing.Point(734, 1);
            // 
            // neNettoRenteBAV_UKDZ
            // 
            this.neNettoRenteBAV_UKDZ.Location = new System.Drawing.Point(606, 1);
            // 
            // btnInfoBAV_UKDZ
            // 
            this.btnInfoBAV_UKDZ.Location = new System.Drawing.Point(699, 1);
            // 
            // btnBAVRechner_UKDZ
            // 
            this.btnBAVRechner_UKDZ.Location = new System.Drawing.Point(312, 1);
            // 
            // neBruttoRenteBAV_UKDZ
            // 
            this.neBruttoRenteBAV_UKDZ.Location = new System.Drawing.Point(516, 1);
            // 
            // neBruttoBeitragBAV_UKDZ
            // 
            this.neBruttoBeitragBAV_UKDZ.Location = new System.Drawing.Point(336, 1);
            // 
            // neRenditeBAV_UKDZ
            // 
            this.neRenditeBAV_UKDZ.Location = new System.Drawing.Point(243, 1);
            // 
            // lblBAVVersorgungsweg_UKDZ
            // 
            this.lblBAVVersorgungsweg_UKDZ.Size = new System.Drawing.Size(222, 22);
            // 
            // lblBAVVersorgungsweg_DVPKPF
            // 
            this.lblBAVVersorgungsweg_DVPKPF.Size = new System.Drawing.Size(222, 22);
            // 
            // neNettoBeitragBAV_UKDZ
            // 
            this.neNettoBeitragBAV_UKDZ.Location = new System.Drawing.Point(426, 1);
            // 
            // ProduktvergleichSER_CL
            // 
            this.Name = "ProduktvergleichSER_CL";
            base.pnlBAV_DVPKPF.ClientArea.ResumeLayout(false);
            this.pnlBAV_DVPKPF.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(base.neRenditeBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRenteBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRenteBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neRenditeBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRenteRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenditeRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRentePrivateRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragPrivateRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenditePrivateRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragPrivateRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenteBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenteBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenteRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRentePrivateRente)).EndInit();
            base.pnlBAV_UKDZ.ClientArea.ResumeLayout(false);
            this.pnlBAV_UKDZ.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(base.neNettoRenteBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoRenteBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neBruttoBeitragBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neRenditeBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(base.neNettoBeitragBAV_UKDZ)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    } // end of class ProduktvergleichSER_CL
} // end of namespace DrateMex.FenleBexCustom
