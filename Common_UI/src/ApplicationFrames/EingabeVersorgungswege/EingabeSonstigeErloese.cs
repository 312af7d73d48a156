/*
 * Edits a VersorgungswegBestand in place. The constructor keeps a snapshot of its original values.
 * Each Validated or CheckedChanged handler writes one field straight into the object and then
 * calls fillGUI to redisplay the whole object. FormClosing restores the snapshot unless the dialog
 * was closed with OK, so the caller's object only keeps the edits on OK.
 */
using System;
using System.Windows;
using System.Windows.Forms;
using Common_Base;
using Common_Base.Types;
using Common_Base.Enums;
using Common_Base.Application;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationFrames.EingabeVersorgungswege
{
    public partial class EingabeSonstigeErloese : UIDetailmasken
    {
        private readonly VersorgungswegBestand mVersorgungsweg;
        
        /// <summary>
        /// Set while fillGUI writes to the controls. Handlers fired by those writes, such as
        /// rbInteressent_CheckedChanged, then return early instead of writing back into the object
        /// and calling fillGUI again.
        /// </summary>
        private bool mUpdating = false;

        /// <summary>
        /// Values captured at open time, used only by FormClosing to roll back a cancelled edit.
        /// </summary>
        private readonly string mBezeichnung_Old;
        private readonly EvraRia.Util.DateTimeJN ansparEndDatum_Old = new EvraRia.Util.DateTimeJN();
        private readonly decimal mKapitalwertAnsparEnjahr_old;
        private readonly VIPA? mVIPA_old;
        private readonly string mZusatzangaben_Old;

        public EingabeSonstigeErloese(VersorgungswegBestand versorgungsweg, Kunde k)
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
            mKunde = k;
            mVersorgungsweg = versorgungsweg;

            mBezeichnung_Old = mVersorgungsweg.getBezeichnung();
            ansparEndDatum_Old = mVersorgungsweg.getAnsparEndDatum();
            mKapitalwertAnsparEnjahr_old = mVersorgungsweg.getKapitalwert_AnsparEndJahr();
            mVIPA_old = mVersorgungsweg.getVipa();
            mZusatzangaben_Old = mVersorgungsweg.getZusatzangaben();

            // The earliest payout year allowed is 74 years before the calculation date's year; a
            // calculation year Y gives MinValue Y - 74.
            neJahrAuszahlung.MinValue = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(-74).getYear();

            fillGUI();
        }

        public VersorgungswegBestand Versorgungsweg { get => mVersorgungsweg; }

        private void fillGUI()
        {
            if (mUpdating)
                return;
            mUpdating = true;

            setBezeichnungenAnhandVersorgungsweg(mVersorgungsweg.getVersorgungswegType());
            // The assignment radio buttons appear only for a married customer; otherwise the
            // stored VIPA is shown nowhere and left unchanged.
            pnlZuordnung.Visible = Kunde.isVerheiratet();
            if (Kunde.isVerheiratet())
            {
                // Any VIPA other than Interessent, including null, is shown as Partner.
                if (mVersorgungsweg.getVipa() == VIPA.Interessent)
                {
                    rbInteressent.Checked = true;
                    rbPartner.Checked = false;
                }
                else
                {
                    rbInteressent.Checked = false;
                    rbPartner.Checked = true;
                }
            }
            Bezeichnung.Text = mVersorgungsweg.getBezeichnung();
            // The payout year shown is the year after the saving end date.
            neJahrAuszahlung.Value = mVersorgungsweg.getAnsparEndDatum().getYear() + 1;
            neKapital.Value = mVersorgungsweg.getKapitalwert_AnsparEndJahr();
            Zusatzangaben.Text = mVersorgungsweg.getZusatzangaben();

            mUpdating = false;
        }

        private void setBezeichnungenAnhandVersorgungsweg(VersorgungswegType type)
        {
            lblTitel.Text = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(type).getText();
        }

        private void rbInteressent_CheckedChanged(object sender, EventArgs e)
        {
            if (mUpdating)
                return;
            // Only rbInteressent has a handler. Choosing Partner unchecks it, which fires this
            // handler with Checked false, so both choices arrive here.
            if (rbInteressent.Checked)
                mVersorgungsweg.setVipa(VIPA.Interessent);
            else
                mVersorgungsweg.setVipa(VIPA.Partner);
            fillGUI();
        } 

        private void setJahrAuszahlung(EvraRia.Util.DateTimeJN value)
        {
            if (mUpdating || mVersorgungsweg == null )
                return;
            mVersorgungsweg.setAnsparEndDatum(value);
            fillGUI();
        }

        private void neKapital_Validated(object sender, EventArgs e)
        {
            if (mUpdating || mVersorgungsweg == null)
                return;
            mVersorgungsweg.setKapitalwert_AnsparEndJahr(this.neKapital.Value);
            fillGUI();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void Bezeichnung_Validated(object sender, EventArgs e)
        {
            mVersorgungsweg.setBezeichnung(Bezeichnung.Text);
            fillGUI();
        }

        private void neJahrAuszahlung_Validated(object sender, EventArgs e)
        {
            // This is the inverse of the display in fillGUI: entering year N stores January 1 of N
            // - 1, which fillGUI shows again as N.
            this.setJahrAuszahlung(new EvraRia.Util.DateTimeJN((int)this.neJahrAuszahlung.Value - 1, 1, 1));
        }

        private void Zusatzangaben_Validated(object sender, EventArgs e)
        {
            mVersorgungsweg.setZusatzangaben(Zusatzangaben.Text);
            fillGUI();
        }

        private void EingabeSonstigeErloese_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Any close other than OK (Cancel or the window's close box) restores the snapshot.
            // Zusatzangaben is restored by its own call because setValues takes only the other
            // four values.
            if (DialogResult == DialogResult.OK)
                return;
            mVersorgungsweg.setZusatzangaben(mZusatzangaben_Old);
            mVersorgungsweg.setValues(mBezeichnung_Old,ansparEndDatum_Old,mKapitalwertAnsparEnjahr_old,mVIPA_old);
        }
    }
}
