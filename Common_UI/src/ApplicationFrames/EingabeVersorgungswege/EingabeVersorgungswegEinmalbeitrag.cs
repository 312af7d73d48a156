/*
 * Edits a VersorgungswegBestand in place. Each input's Validated or CheckedChanged handler writes
 * its value straight into the object and then calls fillGUI to redraw every control from it. The
 * constructor first snapshots the original values. A cancel, or any close without DialogResult.OK,
 * writes that snapshot back through setZusatzangaben and setValues. mUpdating stops handlers fired
 * by fillGUI's own control writes from changing the object again.
 */
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.Windows.Forms;
using Common_Core.Model.Kundendaten;


namespace Common_UI.ApplicationFrames.EingabeVersorgungswege
{
    public partial class EingabeVersorgungswegEinmalbeitrag : UIDetailmasken
    {
        #region Member

        /// <summary>
        /// The edited object is the caller's own instance; changes made here show through the
        /// Versorgungsweg property without any copy.
        /// </summary>
        private readonly VersorgungswegBestand mVersorgungsweg;

        /// <summary>
        /// True while fillGUI sets controls. Setting rbInteressent.Checked raises CheckedChanged,
        /// which would otherwise write VIPA back and call fillGUI again.
        /// </summary>
        private bool mUpdating;
        /// <summary>
        /// Rollback snapshot, filled once in the constructor and used only by the cancel and
        /// FormClosing paths.
        /// </summary>
        private readonly DateTimeJN ansparEndDatum_Old = new DateTimeJN();
        private readonly String mBezeichnung_Old;
        private readonly decimal mKapitalwertAnsparStartJahr_Old;
        private readonly VIPA? mVIPA_Old;
        private readonly decimal mRenditeSpareinlage_Old;
        private readonly String mZusatzangaben_Old;

        #endregion

        #region Konstruktor

        public EingabeVersorgungswegEinmalbeitrag(VersorgungswegBestand versorgungsweg, Kunde k)
        {
            // Controls must exist before fillGUI runs, and the snapshot below must be taken before
            // any handler can change the object.
            InitializeComponent();
            registerKeyEventHandler(this); // KeyDown-EventHandler von This zum KeyEventManager
            setVisualStyle();
            mKunde = k;
            mVersorgungsweg = versorgungsweg;
            mBezeichnung_Old = mVersorgungsweg.getBezeichnung();
            ansparEndDatum_Old = mVersorgungsweg.getAnsparEndDatum();
            mKapitalwertAnsparStartJahr_Old = mVersorgungsweg.getKapitalwertAnsparStartJahr();
            mVIPA_Old = mVersorgungsweg.getVipa();
            mRenditeSpareinlage_Old = mVersorgungsweg.getRenditeSpareinlagen();
            mZusatzangaben_Old = mVersorgungsweg.getZusatzangaben();
            fillGUI();
        }

        #endregion

        #region public Methods

        public VersorgungswegBestand Versorgungsweg
        {
            get { return mVersorgungsweg; }
        }

        #endregion

        #region GUI

        private void fillGUI()
        {
            // Reentrancy guard: a nested call made while controls are being set does nothing.
            if (mUpdating)
            {
                return;
            }

            mUpdating = true;

            //LabelText für VersorgungswegType
            setBezeichnungenAnhandVersorgungsweg(mVersorgungsweg.getVersorgungswegType());
            
            //Zuordnung
            pnlZuordnung.Visible = Kunde.isVerheiratet();
            // The Zuordnung choice is shown and set only for married customers; otherwise the
            // radio buttons are hidden and left as they are.
            if(Kunde.isVerheiratet())
            {
                VIPA? value = mVersorgungsweg.getVipa();
                // A null VIPA shows Partner, but only in the display: mUpdating blocks the
                // handler, so the object keeps null until the user changes the choice.
                if (value != null && value == VIPA.INTERESSENT)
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
            
            //Bezeichnung
            Bezeichnung.Text = mVersorgungsweg.getBezeichnung();

            //Kapital
            neKapital.Value = mVersorgungsweg.getKapitalwertAnsparStartJahr();

            //ZinsSpareinlage nach Steuer
            if (mVersorgungsweg.getVersorgungswegType()==VersorgungswegType.IMMOBILIE_UND_WERTPAPIERE)
            {
                // The rendite panel is shown only for IMMOBILIE_UND_WERTPAPIERE. For other types
                // the stored rendite is neither shown nor changed.
                pnlZinsSpareinlageWertpapiere.Visible = true;
                neRenditeNachSteuer.Value = mVersorgungsweg.getRenditeSpareinlagen();
            }
            else
            {
                pnlZinsSpareinlageWertpapiere.Visible = false;
            }

            Zusatzangaben.Text = mVersorgungsweg.getZusatzangaben();

            mUpdating = false;
        }

        private void setBezeichnungenAnhandVersorgungsweg(VersorgungswegType type)
        {
            // The window title comes from the enum's text pair, so it follows the Versorgungsweg
            // type.
            lblTitel.Text = EnumTextPairProvider.getEnumTextPair(type).getText();
        }

        #endregion

        #region Controls

        private void rbInteressent_CheckedChanged(object sender, EventArgs e)
        {
            if (mUpdating)
            {
                return;
            }

            // Only rbInteressent has a handler. Both buttons share pnlZuordnung, so clicking
            // Partner unchecks Interessent and lands here with Checked false, which sets PARTNER.
            if (rbInteressent.Checked) mVersorgungsweg.setVipa(VIPA.INTERESSENT);
            else mVersorgungsweg.setVipa(VIPA.PARTNER);

            fillGUI();
        }

        private void neKapital_Validated(object sender, EventArgs e)
        {
            if (mUpdating || mVersorgungsweg == null)
            {
                return;
            }
            mVersorgungsweg.setKapitalwertAnsparStartJahr(neKapital.Value);
            fillGUI();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // OK makes FormClosing skip the rollback, so the edits already written stay in the
            // object.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            // Close then raises FormClosing with DialogResult Cancel, which writes the same
            // snapshot a second time.
            mVersorgungsweg.setZusatzangaben(mZusatzangaben_Old);
            mVersorgungsweg.setValues(mBezeichnung_Old, ansparEndDatum_Old, mKapitalwertAnsparStartJahr_Old, mVIPA_Old, mRenditeSpareinlage_Old);
            Close();
        }

        private void Bezeichnung_Validated(object sender, EventArgs e)
        {
            mVersorgungsweg.setBezeichnung(Bezeichnung.Text);
            fillGUI();
        }

        private void neRenditeNachSteuer_Validated(object sender, EventArgs e)
        {
            // The value goes through the public setter, so the same write-and-refresh path serves
            // both user input and outside callers.
            setRenditeNachSteuer((decimal)neRenditeNachSteuer.Value);
        }

        public void setRenditeNachSteuer(decimal value)
        {
            if (mVersorgungsweg == null)
            {
                return;
            }
            mVersorgungsweg.setRenditeSpareinlagen(value);
            fillGUI();
        }

        private void Zusatzangaben_Validated(object sender, EventArgs e)
        {
            mVersorgungsweg.setZusatzangaben(Zusatzangaben.Text);
            fillGUI();
        }

        private void EingabeVersorgungswegEinmalbeitrag_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Every close without OK, such as the window's close button, rolls the object back to
            // the constructor snapshot.
            if (DialogResult == DialogResult.OK)
            {
                return;
            }

            mVersorgungsweg.setZusatzangaben(mZusatzangaben_Old);
            mVersorgungsweg.setValues(mBezeichnung_Old, ansparEndDatum_Old, mKapitalwertAnsparStartJahr_Old, mVIPA_Old, mRenditeSpareinlage_Old);
        }

        #endregion
    }
}
