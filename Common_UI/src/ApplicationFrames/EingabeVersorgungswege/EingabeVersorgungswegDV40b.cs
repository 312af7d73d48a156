/*
 * Dialog that edits a VersorgungswegBestand in place. The constructor snapshots its editable
 * values, then fillGUI copies the model into the controls. Each Validated or CheckedChanged
 * handler writes one control's value straight into the model and calls fillGUI again to redraw
 * from it. The mUpdating flag stops the control changes made inside fillGUI from being written
 * back. When the form closes with any result other than OK, the snapshot is written back to the
 * model.
 */
using System;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Common_Base.Enums;
using System.Windows.Forms;

namespace Common_UI.ApplicationFrames.EingabeVersorgungswege {
    public partial class EingabeVersorgungswegDV40b : Common_UI.ApplicationImplementation.Base.UIDetailmasken {

        readonly private VersorgungswegBestand mVersorgungsweg;
        /// <summary>
        /// Set only while fillGUI runs. Handlers that check it skip the write-back, so fillGUI
        /// cannot re-enter itself.
        /// </summary>
        private bool mUpdating = false;

        #region Attribute für Iszustand zurückschreiben

        /// <summary>
        /// These values are read in the constructor before any edit. FormClosing restores them when
        /// the dialog is not confirmed.
        /// </summary>
        readonly private string mBezeichnung_Old;
        readonly private DateTimeJN ansparEndDatum_Old = new DateTimeJN();
        readonly private decimal mKapitalwertAnsparEnjahr_old;
        readonly private VIPA? mVIPA_old;
        readonly private string mZusatzangaben_Old;

        #endregion Attribute für Iszustand zurückschreiben

        public EingabeVersorgungswegDV40b(VersorgungswegBestand versorgungsweg, Common_Core.Model.Kundendaten.Kunde k) : this(versorgungsweg,true,k) { }

        public EingabeVersorgungswegDV40b(VersorgungswegBestand versorgungsweg, bool showRechnerButton, Common_Core.Model.Kundendaten.Kunde k) {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            mKunde = k;
            ///
            /// Rechnerbutton anzeigen?
            /// 
            if (!showRechnerButton) {
                this.btnRechner.Visible = false;
            }

            mVersorgungsweg = versorgungsweg;

            mBezeichnung_Old = mVersorgungsweg.getBezeichnung();
            ansparEndDatum_Old = mVersorgungsweg.getAnsparEndDatum();
            mKapitalwertAnsparEnjahr_old = mVersorgungsweg.getKapitalwert_AnsparEndJahr();
            mVIPA_old = mVersorgungsweg.getVipa();
            mZusatzangaben_Old = mVersorgungsweg.getZusatzangaben();

            // The earliest selectable year is the calculation date's year minus 74, taken from the
            // application context.
            neRentenStartJahr.MinValue = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(-74).getYear();

            fillGUI();
        }

        #region Properties

        public VersorgungswegBestand Versorgungsweg {
            get { return mVersorgungsweg; }
        }
        #endregion Properties


        private void fillGUI() {
            // Returns at once if a redraw is already in progress.
            if (mUpdating) return;
            mUpdating = true;

            setBezeichnungenAnhandVersorgungsweg(mVersorgungsweg.getVersorgungswegType());


            // The Interessent/Partner choice appears only for married customers. Otherwise the
            // model's VIPA value is left as it is.
            pnlZuordnung.Visible = Kunde.isVerheiratet();

            if (Kunde.isVerheiratet()) {
                if (mVersorgungsweg.getVipa() == VIPA.VP) {
                    rbInteressent.Checked = true;
                    rbPartner.Checked = false;
                } else {
                    rbInteressent.Checked = false;
                    rbPartner.Checked = true;
                }
            }

            // The three amount and year fields become read-only once the model reports itself as
            // calculated.
            disableGUI();

            Bezeichnung.Text = mVersorgungsweg.getBezeichnung();
            // The field shows the year after the saving end date. For example, an end date in 2030
            // displays as 2031.
            neRentenStartJahr.Value = mVersorgungsweg.getAnsparEndDatum().getYear() + 1;
            neKapital.Value = mVersorgungsweg.getKapitalwert_AnsparEndJahr();
            // The model stores a yearly amount, and the form shows a monthly one. For example,
            // 1200 displays as 100.
            neBeitragProMonat.Value = mVersorgungsweg.getSparleistung() / 12;
            Zusatzangaben.Text = mVersorgungsweg.getZusatzangaben();

            mUpdating = false;
        }

        private void disableGUI() {
            neRentenStartJahr.ReadOnly = mVersorgungsweg.isBerechnet();
            neKapital.ReadOnly = mVersorgungsweg.isBerechnet();
            neBeitragProMonat.ReadOnly = mVersorgungsweg.isBerechnet();
        }

        private void setBezeichnungenAnhandVersorgungsweg(VersorgungswegType type) {
            lblTitel.Text = EnumTextPairProvider.getEnumTextPair(type).getText();
        }

        private void Bezeichnung_Validated(object sender, EventArgs e) {
            mVersorgungsweg.setBezeichnung(Bezeichnung.Text);
            fillGUI();
        }

        private void rbInteressent_CheckedChanged(object sender, EventArgs e) {
            if (mUpdating) return;

            // Interessent maps to VP. Any other state, meaning Partner, maps to VPP.
            if (rbInteressent.Checked) {
                mVersorgungsweg.setVipa(VIPA.VP);
            } else {
                mVersorgungsweg.setVipa(VIPA.VPP);
            }
            fillGUI();
        }

        private void btnRechner_Click(object sender, EventArgs e) {
            // The calculator dialog edits the same model object. Its result is not inspected, and
            // the model is marked dirty however the calculator was closed.
            Rentenberechnung ber = new Rentenberechnung(mVersorgungsweg);
            ber.ShowDialog();
            mVersorgungsweg.setDirty(true);
            fillGUI();
        }

        private void btnOk_Click(object sender, EventArgs e) {
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e) {
            this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Close();
        }

        private void neRentenStartJahr_Validated(object sender, EventArgs e) {
            // This reverses the +1 shown in fillGUI. For example, entering 2031 stores an end date
            // of 1 January 2030.
            setRentenStartJahr(new DateTimeJN(((int)neRentenStartJahr.Value)-1 , 1, 1));
        }

        private void setRentenStartJahr(DateTimeJN value) {
            if (mUpdating || mVersorgungsweg == null) return;
            mVersorgungsweg.setAnsparEndDatum(value);
            fillGUI();
        }

        private void neKapital_Validated(object sender, EventArgs e) {
            if (mUpdating || mVersorgungsweg == null) return;
            mVersorgungsweg.setKapitalwert_AnsparEndJahr(neKapital.Value);
            fillGUI();
        }

        private void Zusatzangaben_Validated(object sender, EventArgs e) {
            mVersorgungsweg.setZusatzangaben(Zusatzangaben.Text);
            fillGUI();
        }

        private void EingabeVersorgungswegKLV_FormClosing(object sender, FormClosingEventArgs e) {
            // Only an explicit OK keeps the edits. Cancel and any other way of closing roll the
            // model back to the constructor snapshot.
            if (this.DialogResult == System.Windows.Forms.DialogResult.OK) return;
            mVersorgungsweg.setZusatzangaben(mZusatzangaben_Old);
            mVersorgungsweg.setValues(mBezeichnung_Old, ansparEndDatum_Old, mKapitalwertAnsparEnjahr_old, mVIPA_old);
        }

        private void neBeitragProMonat_Validated(object sender, EventArgs e) {
            if (mUpdating || mVersorgungsweg == null) return;
            // The monthly entry is converted back to a yearly amount before it is stored. For
            // example, 100 per month stores 1200.
            mVersorgungsweg.setSparleistung(neBeitragProMonat.Value * 12);
            mVersorgungsweg.setDirty(true);
            fillGUI();
        }

    }
}
