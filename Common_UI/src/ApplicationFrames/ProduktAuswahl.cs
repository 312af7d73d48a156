/*
 * Edits the selection flags of caller-supplied Versorgungsweg objects through a dialog of
 * checkboxes and two combo boxes, and writes every change straight into those objects. The
 * constructor snapshots each object's selected, Umsetzung and Ausgewählt flags. It then fills the
 * two combos from configuration and hides or disables panels according to configuration, the
 * customer's and spouse's eligibility and retirement ages. Finally it calls fillGUI to mirror the
 * model into the controls. Checkbox and combo handlers update the model, and the bAV handlers call
 * fillGUI again, which uses the updating flag to ignore events raised by its own assignments. On
 * closing, any result other than OK restores the snapshots, so Cancel undoes every edit made while
 * the dialog was open.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Altersvorsorge Berater
    /// </summary>
    public class ProduktAuswahl : UIDetailmasken
    {
        #region Attributes

        /// <summary>
        /// Route objects owned by the caller; handlers write into them immediately and only
        /// FormClosing reverts them. mBAV, mPK and mPF form the first bAV group (one checkbox, one
        /// combo), and mUK and mDZ form the second.
        /// </summary>
        VersorgungswegRente mBasis;
        VersorgungswegRente mBAV;
        VersorgungswegRente mDZ;
        VersorgungswegKapital mImmo;
        VersorgungswegKapital mLeben;
        VersorgungswegRente mPF;
        VersorgungswegRente mPK;
        VersorgungswegRente mPrivat;
        VersorgungswegKapital mRenten;
        VersorgungswegRente mRiester;
        VersorgungswegRente mUK;
        //
        private bool updating = false;

        #endregion

        #region Constructors and Destructors

        /// <summary>
        /// Expects all eight pension objects to be non-null. aktien may be null, which hides the
        /// capital panel and skips every capital snapshot and restore; when aktien is non-null,
        /// renten, immo and leben are dereferenced too and must be non-null as well.
        /// </summary>
        public ProduktAuswahl(VersorgungswegRente basis, VersorgungswegRente riester, VersorgungswegRente privat,
            VersorgungswegRente bAV, VersorgungswegRente pK, VersorgungswegRente pF, VersorgungswegRente uk, 
            VersorgungswegRente dZ, VersorgungswegKapital aktien, VersorgungswegKapital renten, VersorgungswegKapital immo, VersorgungswegKapital leben)
        {
            InitializeComponent();
            registerKeyEventHandler(this); // Tastatur für di Steuerung des Fensters aktivieren
            //
            mBasis = basis;
            mRiester = riester;
            mPrivat = privat;
            mBAV = bAV;
            mPK = pK;
            mPF = pF;
            mUK = uk;
            mDZ = dZ;
            this.aktien = aktien;
            this.mRenten = renten;
            this.mImmo = immo;
            this.mLeben = leben;
            //
            // Daten sichern um bei btnAbbrechen alte Auswahl wieder herstellen zu können
            basis_old = basis.isSelektiert();
            riester_old = riester.isSelektiert();
            privat_old = privat.isSelektiert();
            bAV_old = bAV.isSelektiert();
            pk_old = pK.isSelektiert();
            pf_old = pF.isSelektiert();
            uk_old = uk.isSelektiert();
            dz_old = dZ.isSelektiert();
            //
            basisUmgesetzt_Old = basis.isUmsetzung();
            riesterUmgesetzt_Old = riester.isUmsetzung();
            privateUmgesetzt_Old = privat.isUmsetzung();
            bAVUmgesetzt_Old = bAV.isUmsetzung();
            pk_Umgesetzt_Old = pK.isUmsetzung();
            pf_Umgesetzt_Old = pF.isUmsetzung();
            uk_Umgesetzt_Old = uk.isUmsetzung();
            dz_Umgesetzt_Old = dZ.isUmsetzung();
            //
            pk_IstAusgewaehlt_Old = pK.isAusgewaehlt();
            pf_IstAusgewaehlt_Old = pF.isAusgewaehlt();
            uk_IstAusgewaehlt_Old = uk.isAusgewaehlt();
            dz_IstAusgewaehlt_Old = dZ.isAusgewaehlt();
            bAVIstAusgewaehlt_Old = bAV.isAusgewaehlt();
            //
            bindingBAV_I.Clear();
            bindingBAV_II.Clear();

            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVDirektversicherungSupported())
            {
                bindingBAV_I.Add(new KeyValuePairJN<Enum, string>(mBAV.getRententyp(), mBAV.getProdukt()));
            }
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVPensionskasseSupported())
            {
                bindingBAV_I.Add(new KeyValuePairJN<Enum, string>(mPK.getRententyp(), mPK.getProdukt()));
            }
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVPensionsfondsSupported())
            {
                bindingBAV_I.Add(new KeyValuePairJN<Enum, string>(mPF.getRententyp(), mPF.getProdukt()));
            }
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVUnterstuetzungskasseSupported())
            {
                bindingBAV_II.Add(new KeyValuePairJN<Enum, string>(mUK.getRententyp(), mUK.getProdukt()));
            }
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVDirektzusagegSupported())
            {
                bindingBAV_II.Add(new KeyValuePairJN<Enum, string>(mDZ.getRententyp(), mDZ.getProdukt()));
            }

            // aktien alone decides whether the capital group exists, and its selection snapshot
            // stands for all four capital objects.
            if (!(aktien is null))
            {
                kapital_old = aktien.isSelektiert();
                // The capital panel is shown only for the "BRINONO" program, even when capital objects
                // are passed in.
                if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BRINONO"))
                {
                    pnlKapital.Visible = true;
                }
                else
                {
                    pnlKapital.Visible = false;
                }
                aktienUmgesetzt_Old = aktien.isUmsetzung();
                rentenUmgesetzt_Old = renten.isUmsetzung();
                immoUmgesetzt_Old = immo.isUmsetzung();
                lebenUmgesetzt_Old = leben.isUmsetzung();
            }
            else
            {
                pnlKapital.Visible = false;
            }
            // Visibility is decided in layers: configuration first, then each later check can only
            // hide a panel, never show it again. Example: Riester is allowed by configuration, but
            // the customer's retirement age is below the earliest subsidized Riester age, so the
            // panel ends up hidden.
            pnlRiester.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegRiesterSupported();

            if(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterRiester())
            {
                pnlRiester.Visible = false;
            }
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {
                pnlBasis.Visible = false;
            }                       
            // On age grounds the bAV panels stay visible if either the customer reaches the
            // earliest subsidized bAV age or istEhegatteRentenbeginn60 holds.
            if((Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV()) && !istEhegatteRentenbeginn60())
            {
                pnlBAV_DVPKPF.Visible = false;
                pnlBAV_UKDZ.Visible = false;
            }

            // Eligibility checks use the same either-person rule: the panels are hidden only when
            // neither the customer nor a married spouse qualifies.
            if (!Kunde.getInteressent().isBAVfaehig() && !istEhegatteBAVFoerderfaehig())
            {
                pnlBAV_DVPKPF.Visible = false;
                pnlBAV_UKDZ.Visible = false;
            }
            if(!Kunde.getInteressent().isFoerderfaehig() && !istEhegatteFoerderfaehig())
            {
                pnlRiester.Visible = false;
            }

            // When NettoaufwandBerechnung is FESTGELEGT, the Basis and Riester panels stay visible
            // but disabled, so their current selection is shown but cannot be changed.
            if (Kunde.getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.FESTGELEGT)
            {
                pnlBasis.Enabled = false;
                pnlRiester.Enabled = false;
            }
            // Runs last so that setting combo values finds the items bound above and panel
            // visibility is already settled.
            fillGUI();
        }

        #endregion

        /// <summary>
        /// The spouse counts only if the customer is married; otherwise the result is false without
        /// calling getEhegatte.
        /// </summary>
        public bool istEhegatteBAVFoerderfaehig()
        {
            return (Kunde.isVerheiratet() && Kunde.getEhegatte().isBAVfaehig());
        }

        public bool istEhegatteFoerderfaehig()
        {
            return (Kunde.isVerheiratet() && Kunde.getEhegatte().isFoerderfaehig());
        }
        /// <summary>
        /// Compares the spouse's retirement age (VIPA.EHE) with the earliest subsidized bAV age. It
        /// is true when the customer is married and that age is not below it; for example, an
        /// earliest age of 62 and a spouse age of 62 gives true.
        /// </summary>
        public bool istEhegatteRentenbeginn60()
        {
            return (Kunde.isVerheiratet() && !(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.EHE) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV()));
        }

        /// <summary>
        /// Only sets the result; the restore itself happens in ProduktAuswahl_FormClosing, which
        /// then sees DialogResult.Cancel.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Setting OK before Close makes FormClosing keep all edits already written by the
        /// handlers.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Wired to cbBAV_UKDZ.ValueChanged. Moves the Ausgewählt flag to the chosen route of the
        /// second bAV group and carries the Umsetzung flag over. Example: UK is umgesetzt and the
        /// user picks DZ, so UK ends neither ausgewählt nor umgesetzt while DZ becomes both.
        /// </summary>
        private void cbBAV_UKDZ_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A null Value leaves the model untouched; when the checkbox handler resets the combo,
            // it has already cleared the flags itself.
            if (cbBAV_UKDZ.Value is null)
            {
                return;
            }
            bool umsetzung_gesetzt = false;
            if (mDZ.isUmsetzung() || mUK.isUmsetzung())
            {
                umsetzung_gesetzt = true;
            }
            // Both are cleared before one is set, so after this handler at most one of UK and DZ
            // is ausgewählt or umgesetzt.
            mUK.setIstAusgewaehltWidthDataChanged(false);
            mDZ.setIstAusgewaehltWidthDataChanged(false);
            mUK.setUmsetzung(false);
            mDZ.setUmsetzung(false);

            if (((UltraComboEditor)sender).SelectedIndex != -1)
            {
                switch ((Rententyp)(cbBAV_UKDZ.Value))
                {
                    case Rententyp.UK: mUK.setIstAusgewaehltWidthDataChanged(true);
                        mUK.setUmsetzung(umsetzung_gesetzt); break;
                    case Rententyp.DZ: mDZ.setIstAusgewaehltWidthDataChanged(true);
                        mDZ.setUmsetzung(umsetzung_gesetzt); break;
                    // Any other key leaves both routes cleared.
                    default: break;
                }
            }
        }

        /// <summary>
        /// Same pattern as cbBAV_UKDZ_SelectedIndexChanged, here for the three routes of the first
        /// group and wired to cbBAVWege_DVPKPF.ValueChanged. Umsetzung on any of mPK, mPF or mBAV
        /// passes to the chosen route.
        /// </summary>
        private void cbBAVWege_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (cbBAVWege_DVPKPF.Value is null)
            {
                return;
            }
            bool umsetzung_gesetzt = false;
            if (mPK.isUmsetzung() || mPF.isUmsetzung() || mBAV.isUmsetzung())
            {
                umsetzung_gesetzt = true;
            }
            mPK.setIstAusgewaehltWidthDataChanged(false);
            mPF.setIstAusgewaehltWidthDataChanged(false);
            mBAV.setIstAusgewaehltWidthDataChanged(false);
            mPK.setUmsetzung(false);
            mPF.setUmsetzung(false);
            mBAV.setUmsetzung(false);

            if (((UltraComboEditor)sender).SelectedIndex != -1)
            {
                switch ((Rententyp)(cbBAVWege_DVPKPF.Value))
                {
                    case Rententyp.PK: mPK.setIstAusgewaehltWidthDataChanged(true);
                        mPK.setUmsetzung(umsetzung_gesetzt); break;
                    case Rententyp.PF: mPF.setIstAusgewaehltWidthDataChanged(true);
                        mPF.setUmsetzung(umsetzung_gesetzt); break;
                    case Rententyp.BAV: mBAV.setIstAusgewaehltWidthDataChanged(true);
                        mBAV.setUmsetzung(umsetzung_gesetzt); break;
                    default: break;
                }
            }
        }

        /// <summary>
        /// Checkbox "Basisrente" wurde angelickt oder der Haken entfernt
        /// </summary>
        private void chkBasisrente_CheckedChanged(object sender, EventArgs e)
        {
            mBasis.setSelektiert(chkBasisrente.Checked);
            // Unchecking also drops Umsetzung, so a route is never left marked for Umsetzung while
            // unselected; checking again does not bring it back.
            if (!chkBasisrente.Checked)
            {
                mBasis.setUmsetzung(false);
            }
        }

        private void chkBAV_CheckedChanged(object sender, EventArgs e)
        {
            // Runs before setSelektiert so it sees the previous state. When the group was not
            // selected, mBAV becomes the default Ausgewählt route, which fillGUI then shows in the
            // combo.
            if (!(mBAV.isSelektiert()))
            {
                mBAV.setIstAusgewaehltWidthDataChanged(true);
            }
            // All three routes share one checkbox and are selected or deselected together; the
            // combo only chooses which one is ausgewählt.
            mBAV.setSelektiert(chkBAV_DVPKPF.Checked);
            mPK.setSelektiert(chkBAV_DVPKPF.Checked);
            mPF.setSelektiert(chkBAV_DVPKPF.Checked);

            if (!chkBAV_DVPKPF.Checked)
            {
                mBAV.setUmsetzung(false);
                mPK.setUmsetzung(false);
                mPF.setUmsetzung(false);
                
                mBAV.setIstAusgewaehltWidthDataChanged(false);
                mPK.setIstAusgewaehltWidthDataChanged(false);
                mPF.setIstAusgewaehltWidthDataChanged(false);
                // The combo handler returns early on a null Value, so clearing the selection here
                // does not mark a route again.
                this.cbBAVWege_DVPKPF.SelectedIndex = -1;
            }

            

            // Refreshes the combo's Enabled state and value. When this handler is raised by
            // fillGUI's own Checked assignment, the updating guard turns the call into a no-op.
            fillGUI();
        }

        private void chkBAV_UKDZ_CheckedChanged(object sender, EventArgs e)
        {
            // Same as chkBAV_CheckedChanged for the second group, with mUK as the default route
            // when the group was not selected before.
            if (!(mUK.isSelektiert()))
            {
                mUK.setIstAusgewaehltWidthDataChanged(true);
            }
            mUK.setSelektiert(chkBAV_UKDZ.Checked);
            mDZ.setSelektiert(chkBAV_UKDZ.Checked);
            if (!chkBAV_UKDZ.Checked)
            {
                mUK.setUmsetzung(false);
                mDZ.setUmsetzung(false);

                mUK.setIstAusgewaehltWidthDataChanged(false);
                mDZ.setIstAusgewaehltWidthDataChanged(false);
                cbBAV_UKDZ.SelectedIndex = -1;
            }
            fillGUI();
        }

        private void chkKapital_CheckedChanged(object sender, EventArgs e)
        {
            // Reachable only through the capital checkbox, whose panel is hidden when aktien is
            // null. All four capital objects always receive the same selection, and this handler
            // does not call fillGUI.
            aktien.setSelektiert(chkKapital.Checked);
            mRenten.setSelektiert(chkKapital.Checked);
            mImmo.setSelektiert(chkKapital.Checked);
            mLeben.setSelektiert(chkKapital.Checked);
            if (!chkKapital.Checked)
            {
                aktien.setUmsetzung(false);
                mRenten.setUmsetzung(false);
                mImmo.setUmsetzung(false);
                mLeben.setUmsetzung(false);
            }
        }

        private void chkKlassisch_CheckedChanged(object sender, EventArgs e)
        {
            mPrivat.setSelektiert(chkKlassisch.Checked);
            if (!chkKlassisch.Checked)
            {
                mPrivat.setUmsetzung(false);
            }
        }

        private void chkRiester_CheckedChanged(object sender, EventArgs e)
        {
            mRiester.setSelektiert(chkRiester.Checked);
            if (!chkRiester.Checked)
            {
                mRiester.setUmsetzung(false);
            }
        }

        #region Methods

        /// <summary>
        /// Anzeige der Produktgattungen (mit Hacken) der selektierten bzw. umgesetzten Versorgungswege
        /// </summary>
        private void fillGUI()
        {
            if (updating)
            {
                return;
            }

            updating = true;

            // Capital state is mirrored only when the capital group exists.
            if (!(this.aktien is null))
            {
                chkKapital.Checked = aktien.isSelektiert();
            }

            chkBasisrente.Checked = mBasis.isSelektiert();
            chkRiester.Checked = mRiester.isSelektiert();
            chkKlassisch.Checked = mPrivat.isSelektiert();
            // The bAV checkboxes are only ever set to true here, never to false. A group counts as
            // selected if any of its routes is selected; unchecking is left to the user's
            // handlers.
            if (mBAV.isSelektiert() || mPK.isSelektiert() || mPF.isSelektiert())
            {
                chkBAV_DVPKPF.Checked = true;
            }
            if (mUK.isSelektiert() || mDZ.isSelektiert())
            {
                chkBAV_UKDZ.Checked = true;
            }
            
            // Each combo is enabled only while its group checkbox is checked.
            if (chkBAV_DVPKPF.Checked)
            {
                cbBAVWege_DVPKPF.Enabled = true;
            }
            else
            {
                cbBAVWege_DVPKPF.Enabled = false;
            }
            if (chkBAV_UKDZ.Checked)
            {
                cbBAV_UKDZ.Enabled = true;
            }
            else
            {
                cbBAV_UKDZ.Enabled = false;
            }

            // Checked in the order PK, PF, BAV (and UK, DZ), so the later one wins if several
            // flags are set; with PK and BAV both ausgewählt, the combo shows BAV. If none is set,
            // the combo keeps its current value.
            if (mPK.isAusgewaehlt())
            {
                cbBAVWege_DVPKPF.Value = mPK.getRententyp();
            }
            if (mPF.isAusgewaehlt())
            {
                cbBAVWege_DVPKPF.Value = mPF.getRententyp();
            }
            if (mBAV.isAusgewaehlt())
            {
                cbBAVWege_DVPKPF.Value = mBAV.getRententyp();
            }
            if (mUK.isAusgewaehlt())
            {
                cbBAV_UKDZ.Value = mUK.getRententyp();
            }
            if (mDZ.isAusgewaehlt())
            {
                cbBAV_UKDZ.Value = mDZ.getRententyp();
            }
            updating = false;
        }

        /// <summary>
        /// Runs for every close; only an explicit OK keeps the edits. Any other DialogResult writes
        /// back every snapshot taken in the constructor, reverting the selection, Umsetzung and
        /// Ausgewählt flags.
        /// </summary>
        private void ProduktAuswahl_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (DialogResult == DialogResult.OK)
            {
                return;
            }
            //
            mBasis.setSelektiert(basis_old);
            mBAV.setSelektiert(bAV_old);
            mPF.setSelektiert(pf_old);
            mPK.setSelektiert(pk_old);
            mPrivat.setSelektiert(privat_old);
            mRiester.setSelektiert(riester_old);
            mUK.setSelektiert(uk_old);
            mDZ.setSelektiert(dz_old);
            //
            mBasis.setUmsetzung(basisUmgesetzt_Old);
            mRiester.setUmsetzung(riesterUmgesetzt_Old);
            mPrivat.setUmsetzung(privateUmgesetzt_Old);
            mBAV.setUmsetzung(bAVUmgesetzt_Old);
            mPK.setUmsetzung(pk_Umgesetzt_Old);
            mPF.setUmsetzung(pf_Umgesetzt_Old);
            mUK.setUmsetzung(uk_Umgesetzt_Old);
            mDZ.setUmsetzung(dz_Umgesetzt_Old);

            mPK.setIstAusgewaehltWidthDataChanged(pk_IstAusgewaehlt_Old);
            mPF.setIstAusgewaehltWidthDataChanged(pf_IstAusgewaehlt_Old);
            mUK.setIstAusgewaehltWidthDataChanged(uk_IstAusgewaehlt_Old);
            mDZ.setIstAusgewaehltWidthDataChanged(dz_IstAusgewaehlt_Old);
            mBAV.setIstAusgewaehltWidthDataChanged(bAVIstAusgewaehlt_Old);
            // All four capital objects get the single kapital_old value taken from aktien, while
            // their Umsetzung flags are restored individually.
            if (!(this.aktien is null))
            {
                aktien.setSelektiert(kapital_old);
                mRenten.setSelektiert(kapital_old);
                mImmo.setSelektiert(kapital_old);
                mLeben.setSelektiert(kapital_old);
                //
                aktien.setUmsetzung(aktienUmgesetzt_Old);
                mRenten.setUmsetzung(rentenUmgesetzt_Old);
                mImmo.setUmsetzung(immoUmgesetzt_Old);
                mLeben.setUmsetzung(lebenUmgesetzt_Old);
            }
        }

        #endregion

        // Versorgungswege
        private readonly bool basis_old;
        private readonly bool riester_old;
        private readonly bool privat_old;
        private readonly bool bAV_old;
        private readonly bool pk_old;
        private readonly bool pf_old;
        private readonly bool uk_old;
        private readonly bool dz_old;
        /// <summary>
        /// Taken only from aktien and only when it is non-null; otherwise it stays false and is
        /// never read.
        /// </summary>
        private readonly bool kapital_old;
        /// <summary>
        /// The capital route passed in as aktien; null means the dialog runs without a capital
        /// group.
        /// </summary>
        private readonly VersorgungswegKapital aktien;

        // welche Versorgungswege SOLLEN umgesetzt bzw. mit dem Neuantrag "ersetzt" werden
        private readonly bool basisUmgesetzt_Old;
        private readonly bool riesterUmgesetzt_Old;
        private readonly bool privateUmgesetzt_Old;
        private readonly bool bAVUmgesetzt_Old;
        private readonly bool pk_Umgesetzt_Old;
        private readonly bool pf_Umgesetzt_Old;
        private readonly bool uk_Umgesetzt_Old;
        private readonly bool dz_Umgesetzt_Old;
        /// <summary>
        /// The four capital Umsetzung snapshots are set only when aktien is non-null.
        /// </summary>
        private readonly bool aktienUmgesetzt_Old;
        private readonly bool rentenUmgesetzt_Old;
        private readonly bool immoUmgesetzt_Old;
        private readonly bool lebenUmgesetzt_Old;

        /// <summary>
        /// bAV-Modell aus dem viele im Dialog ausgewählt werden können
        /// </summary>
        private readonly bool bAVIstAusgewaehlt_Old;
        private readonly bool pk_IstAusgewaehlt_Old;
        private readonly bool pf_IstAusgewaehlt_Old;
        private readonly bool uk_IstAusgewaehlt_Old;
        private readonly bool dz_IstAusgewaehlt_Old;

        #region Windows Form Designer generated code

        private System.ComponentModel.IContainer components;
        private UltraLabel label1;
        private UltraCheckEditor chkBasisrente;
        private UltraCheckEditor chkBAV_DVPKPF;
        private UltraCheckEditor chkRiester;
        private UltraCheckEditor chkKlassisch;
        private UltraCheckEditor chkKapital;
        /// <summary>
        /// Bound to bindingBAV_I with ValueMember Key, so Value holds the Rententyp that
        /// cbBAVWege_SelectedIndexChanged casts. The DropDownList style allows no free text.
        /// </summary>
        private UltraComboEditor cbBAVWege_DVPKPF;
        private UltraPanel flowLayoutPanel1;
        private UltraPanel pnlBasis;
        private UltraPanel pnlBAV_DVPKPF;
        private UltraPanel pnlRiester;
        private UltraPanel pnlPrivat;
        private UltraPanel pnlKapital;
        private UltraPanel pnlBAV_UKDZ;
        private UltraCheckEditor chkBAV_UKDZ;
        private UltraComboEditor cbBAV_UKDZ;
        /// <summary>
        /// The item type is declared in InitializeComponent; the constructor clears and refills the
        /// items from configuration.
        /// </summary>
        private BindingSource bindingBAV_I;
        private BindingSource bindingBAV_II;
        /// <summary>
        /// Arranges the six route panels inside the client area of flowLayoutPanel1.
        /// </summary>
        private UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// Disposing the designer container also disposes the two binding sources and the layout
        /// manager registered with it.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. Header, title and buttons come from UIDetailmasken; this method adds
        /// the six route panels and wires each CheckedChanged, both combos' ValueChanged, the two
        /// button clicks and FormClosing to the handlers above.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.label1 = new UltraLabel();
            this.chkBasisrente = new UltraCheckEditor();
            this.chkBAV_DVPKPF = new UltraCheckEditor();
            this.chkRiester = new UltraCheckEditor();
            this.chkKlassisch = new UltraCheckEditor();
            this.chkKapital = new UltraCheckEditor();
            this.cbBAVWege_DVPKPF = new UltraComboEditor();
            this.bindingBAV_I = new BindingSource(this.components);
            this.flowLayoutPanel1 = new UltraPanel();
            this.pnlBasis = new UltraPanel();
            this.pnlBAV_DVPKPF = new UltraPanel();
            this.pnlBAV_UKDZ = new UltraPanel();
            this.chkBAV_UKDZ = new UltraCheckEditor();
            this.cbBAV_UKDZ = new UltraComboEditor();
            this.bindingBAV_II = new BindingSource(this.components);
            this.pnlRiester = new UltraPanel();
            this.pnlPrivat = new UltraPanel();
            this.pnlKapital = new UltraPanel();
            this.ultraFlowLayoutManager1 = new UltraFlowLayoutManager(this.components);
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKlassisch)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKapital)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBAV_I)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlBasis.ClientArea.SuspendLayout();
            this.pnlBasis.SuspendLayout();
            this.pnlBAV_DVPKPF.ClientArea.SuspendLayout();
            this.pnlBAV_DVPKPF.SuspendLayout();
            this.pnlBAV_UKDZ.ClientArea.SuspendLayout();
            this.pnlBAV_UKDZ.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBAV_II)).BeginInit();
            this.pnlRiester.ClientArea.SuspendLayout();
            this.pnlRiester.SuspendLayout();
            this.pnlPrivat.ClientArea.SuspendLayout();
            this.pnlPrivat.SuspendLayout();
            this.pnlKapital.ClientArea.SuspendLayout();
            this.pnlKapital.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new Size(472, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new Size(83, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Produktauswahl";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new Point(252, 290);
            this.btnAbbrechen.TabIndex = 11;
            this.btnAbbrechen.Click += new EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new Point(126, 290);
            this.btnOk.TabIndex = 10;
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new Point(12, 70);
            this.label1.Name = "label1";
            this.label1.Size = new Size(388, 13);
            this.label1.TabIndex = 12;
            this.label1.Text = "Welche Produkte möchten Sie für Ihre Altersvorsorge-Beratung berücksichtigen?";
            // 
            // chkBasisrente
            // 
            this.chkBasisrente.Location = new Point(3, 0);
            this.chkBasisrente.Name = "chkBasisrente";
            this.chkBasisrente.Size = new Size(183, 23);
            this.chkBasisrente.TabIndex = 13;
            this.chkBasisrente.Text = "Basisrente";
            this.chkBasisrente.CheckedChanged += new EventHandler(this.chkBasisrente_CheckedChanged);
            // 
            // chkBAV_DVPKPF
            // 
            this.chkBAV_DVPKPF.Location = new Point(3, 0);
            this.chkBAV_DVPKPF.Name = "chkBAV_DVPKPF";
            this.chkBAV_DVPKPF.Size = new Size(107, 23);
            this.chkBAV_DVPKPF.TabIndex = 14;
            this.chkBAV_DVPKPF.Text = "bAV-Weg I";
            this.chkBAV_DVPKPF.CheckedChanged += new EventHandler(this.chkBAV_CheckedChanged);
            // 
            // chkRiester
            // 
            this.chkRiester.Location = new Point(3, 0);
            this.chkRiester.Name = "chkRiester";
            this.chkRiester.Size = new Size(183, 23);
            this.chkRiester.TabIndex = 15;
            this.chkRiester.Text = "Riester-Rente";
            this.chkRiester.CheckedChanged += new EventHandler(this.chkRiester_CheckedChanged);
            // 
            // chkKlassisch
            // 
            this.chkKlassisch.Location = new Point(3, 0);
            this.chkKlassisch.Name = "chkKlassisch";
            this.chkKlassisch.Size = new Size(183, 23);
            this.chkKlassisch.TabIndex = 16;
            this.chkKlassisch.Text = "private Rente";
            this.chkKlassisch.CheckedChanged += new EventHandler(this.chkKlassisch_CheckedChanged);
            // 
            // chkKapital
            // 
            this.chkKapital.Location = new Point(3, 0);
            this.chkKapital.Name = "chkKapital";
            this.chkKapital.Size = new Size(183, 23);
            this.chkKapital.TabIndex = 17;
            this.chkKapital.Text = "Produkte mit Kapitalleistung ";
            this.chkKapital.CheckedChanged += new EventHandler(this.chkKapital_CheckedChanged);
            // 
            // cbBAVWege_DVPKPF
            // 
            this.cbBAVWege_DVPKPF.DataSource = this.bindingBAV_I;
            this.cbBAVWege_DVPKPF.DisplayMember = "Value";
            this.cbBAVWege_DVPKPF.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBAVWege_DVPKPF.Location = new Point(155, 0);
            this.cbBAVWege_DVPKPF.Name = "cbBAVWege_DVPKPF";
            this.cbBAVWege_DVPKPF.Size = new Size(207, 21);
            this.cbBAVWege_DVPKPF.TabIndex = 18;
            this.cbBAVWege_DVPKPF.ValueMember = "Key";
            this.cbBAVWege_DVPKPF.ValueChanged += new EventHandler(this.cbBAVWege_SelectedIndexChanged);
            // 
            // bindingBAV_I
            // 
            this.bindingBAV_I.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasis);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_DVPKPF);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_UKDZ);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRiester);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPrivat);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKapital);
            this.flowLayoutPanel1.Location = new Point(15, 97);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new Size(433, 183);
            this.flowLayoutPanel1.TabIndex = 19;
            // 
            // pnlBasis
            // 
            this.pnlBasis.ClientArea.Controls.Add(this.chkBasisrente);
            this.pnlBasis.Location = new Point(5, 5);
            this.pnlBasis.Name = "pnlBasis";
            this.pnlBasis.Size = new Size(422, 23);
            this.pnlBasis.TabIndex = 1;
            // 
            // pnlBAV_DVPKPF
            // 
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.chkBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.cbBAVWege_DVPKPF);
            this.pnlBAV_DVPKPF.Location = new Point(5, 33);
            this.pnlBAV_DVPKPF.Name = "pnlBAV_DVPKPF";
            this.pnlBAV_DVPKPF.Size = new Size(422, 23);
            this.pnlBAV_DVPKPF.TabIndex = 0;
            // 
            // pnlBAV_UKDZ
            // 
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.chkBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.cbBAV_UKDZ);
            this.pnlBAV_UKDZ.Location = new Point(5, 61);
            this.pnlBAV_UKDZ.Name = "pnlBAV_UKDZ";
            this.pnlBAV_UKDZ.Size = new Size(422, 23);
            this.pnlBAV_UKDZ.TabIndex = 19;
            // 
            // chkBAV_UKDZ
            // 
            this.chkBAV_UKDZ.Location = new Point(3, 0);
            this.chkBAV_UKDZ.Name = "chkBAV_UKDZ";
            this.chkBAV_UKDZ.Size = new Size(107, 23);
            this.chkBAV_UKDZ.TabIndex = 14;
            this.chkBAV_UKDZ.Text = "bAV-Weg II";
            this.chkBAV_UKDZ.CheckedChanged += new EventHandler(this.chkBAV_UKDZ_CheckedChanged);
            // 
            // cbBAV_UKDZ
            // 
            this.cbBAV_UKDZ.DataSource = this.bindingBAV_II;
            this.cbBAV_UKDZ.DisplayMember = "Value";
            this.cbBAV_UKDZ.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBAV_UKDZ.Location = new Point(155, 0);
            this.cbBAV_UKDZ.Name = "cbBAV_UKDZ";
            this.cbBAV_UKDZ.Size = new Size(207, 21);
            this.cbBAV_UKDZ.TabIndex = 18;
            this.cbBAV_UKDZ.ValueMember = "Key";
            this.cbBAV_UKDZ.ValueChanged += new EventHandler(this.cbBAV_UKDZ_SelectedIndexChanged);
            // 
            // bindingBAV_II
            // 
            this.bindingBAV_II.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // pnlRiester
            // 
            this.pnlRiester.ClientArea.Controls.Add(this.chkRiester);
            this.pnlRiester.Location = new Point(5, 89);
            this.pnlRiester.Name = "pnlRiester";
            this.pnlRiester.Size = new Size(422, 23);
            this.pnlRiester.TabIndex = 2;
            // 
            // pnlPrivat
            // 
            this.pnlPrivat.ClientArea.Controls.Add(this.chkKlassisch);
            this.pnlPrivat.Location = new Point(5, 117);
            this.pnlPrivat.Name = "pnlPrivat";
            this.pnlPrivat.Size = new Size(422, 23);
            this.pnlPrivat.TabIndex = 19;
            // 
            // pnlKapital
            // 
            this.pnlKapital.ClientArea.Controls.Add(this.chkKapital);
            this.pnlKapital.Location = new Point(5, 145);
            this.pnlKapital.Name = "pnlKapital";
            this.pnlKapital.Size = new Size(422, 23);
            this.pnlKapital.TabIndex = 19;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            // 
            // ProduktAuswahl
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(472, 319);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Controls.Add(this.label1);
            this.Name = "ProduktAuswahl";
            this.Text = "Produktauswahl";
            this.Titel = "Produktauswahl";
            this.FormClosing += new FormClosingEventHandler(this.ProduktAuswahl_FormClosing);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.flowLayoutPanel1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKlassisch)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKapital)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBAV_I)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlBasis.ClientArea.ResumeLayout(false);
            this.pnlBasis.ResumeLayout(false);
            this.pnlBAV_DVPKPF.ClientArea.ResumeLayout(false);
            this.pnlBAV_DVPKPF.ResumeLayout(false);
            this.pnlBAV_UKDZ.ClientArea.ResumeLayout(false);
            this.pnlBAV_UKDZ.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBAV_II)).EndInit();
            this.pnlRiester.ClientArea.ResumeLayout(false);
            this.pnlRiester.ResumeLayout(false);
            this.pnlPrivat.ClientArea.ResumeLayout(false);
            this.pnlPrivat.ResumeLayout(false);
            this.pnlKapital.ClientArea.ResumeLayout(false);
            this.pnlKapital.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
    }
}
