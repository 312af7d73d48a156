/*
 * Edits the preset values of one VersorgungswegRente in a dialog: monthly pension, yearly increase
 * and capital at pension start, each gated by a shared ja/nein radio, for VI and, only for the six
 * BEST* types with a married customer, also for PA. The constructor loads the fields from the
 * model, hides groups and rows, snapshots the starting values and calls DataUpdated. Validated
 * handlers write fields into the model, mostly through setValues, and read computed figures back,
 * while radio handlers reload fields from the model. Both end in DataUpdated, which enables rows
 * set to ja and fills rows set to nein. On closing, Cancel writes the snapshot back through
 * setOldValues, and any other result writes the current fields.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core;
using Common_Core.Model.SzenarioDaten;

namespace Common_UI.ApplicationFrames
{
    public partial class ErfassungVorgabewerte : UIDetailmasken
    {
        /// <summary>
        /// Re-entry guard for DataUpdated: while it is true, a call that arrives during a running
        /// update returns at once and changes nothing.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Model read by every handler and written by setValues, setOldValues and the two increase
        /// handlers; it is passed in by the caller and kept for the dialog's life.
        /// </summary>
        private readonly VersorgungswegRente mRente;

        /// <summary>
        /// Snapshot filled by saveOldValues at the end of the constructor and written back by
        /// setOldValues when the dialog closes with Cancel. The PA fields are filled only for the
        /// six BEST* types with a married customer, which is the same case in which setOldValues
        /// uses them; otherwise they keep 0.
        /// </summary>
        private decimal oldRenteVI;
        private decimal oldKapitalVI;
        private bool oldRenteAnpassen;
        private bool oldKapitalAnpassen;
        private decimal oldRenteSteigerungVI;
        private decimal oldRentePA;
        private decimal oldKapitalPA;
        private decimal oldRenteSteigerungPA;

        public ErfassungVorgabewerte(VersorgungswegRente rente, bool showRente, bool showKapital)
        {
            InitializeComponent();
            registerKeyEventHandler(this);

            mRente = rente;

            // Prüfen und Werte setzen
            neRente.Value = mRente.getBruttorenteEingegebenEdit();
            neRentensteigerungVI.Value = mRente.getRentensteigerung();
            // Assigning Checked raises rdbRenteAnpassenJa_CheckedChanged when it turns the radio
            // on, so that handler and DataUpdated can already run here. The nein radio has no
            // handler of its own.
            rdbRenteAnpassenJa.Checked = mRente.isRenteAnpassen();
            rdbRenteAnpassenNein.Checked = !mRente.isRenteAnpassen();
            neKapital.Value = mRente.getKapitalwertRentenBeginnjahrBekanntEdit();
            // Turning this radio on raises rdbKapitalJa_CheckedChanged, which reloads neKapital
            // and calls DataUpdated.
            rdbKapitalJa.Checked = mRente.isKapitalAnpassen();
            rdbKapitalNein.Checked = !mRente.isKapitalAnpassen();

            lblTitel.Text = rente.getProduktDefaultName();

            // The designer texts hold a {0} placeholder for the pension start age, so an age of 67
            // gives "Rente pro Monat zum 67.Lebensjahr". Format consumes the placeholder, so
            // formatting a label a second time would not change it.
            lblRente.Text = string.Format(lblRente.Text, Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI));
            lblKapital.Text = string.Format(lblKapital.Text, Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI));

            // Hiding a whole group box leaves its fields loaded, and setValues still writes them
            // to the model.
            if (!showRente)
            {
                groupBox1.Visible = false;
            }
            if (!showKapital)
            {
                groupBox2.Visible = false;
            }

            // The three PA rows start hidden and are shown below only for the six BEST* types with
            // a married customer.
            pnlPARente.Visible = false;
            pnlRentensteigerungPA.Visible = false;
            pnlAngepartesKapitalPA.Visible = false;
            // The six BEST* types. The same list is tested in nearly every method and decides
            // whether PA values and the per-person getters such as getRenteBruttoErstesJahr are
            // used.
            if (
                mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
            )
            {

                // Prüfen und Werte setzen
                neRente.Value = mRente.getBruttorenteEingegebenEdit();
                neRentensteigerungVI.Value = mRente.getRentensteigerung();
                rdbRenteAnpassenJa.Checked = mRente.isRenteAnpassen();
                rdbRenteAnpassenNein.Checked = !mRente.isRenteAnpassen();
                neKapital.Value = mRente.getKapitalwertRentenBeginnjahrBekanntEdit();
                rdbKapitalJa.Checked = mRente.isKapitalAnpassen();
                rdbKapitalNein.Checked = !mRente.isKapitalAnpassen();

                if (Kunde.isVerheiratet())
                {
                    pnlPARente.Visible = true;
                    pnlRentensteigerungPA.Visible = true;
                    neRentePA.Value = mRente.getBruttorenteEingegebenEditPA();
                    neRentensteigerungPA.Value = mRente.getRentensteigerungPA();
                    // The PA label is formatted with the PA pension start age instead of the VI
                    // one.
                    lblRentePA.Text = string.Format(lblRentePA.Text, Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PA));

                    pnlAngepartesKapitalPA.Visible = true;
                    neKapitalPA.Value = mRente.getKapitalwertRentenBeginnjahrBekanntEditPA();
                    lblKapitalPA.Text = string.Format(lblKapitalPA.Text, Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PA));
                }
            }


            // This list omits BESTRENTE. For the other five types with a married customer, the
            // value rows of each person for whom isBAVFoerderfaehig returns false are hidden,
            // including PA rows just shown above. The ja/nein rows stay visible, and the hidden
            // fields are still written by setValues.
            if (
                    mRente.getRententyp() == Rententyp.BESTMRENTE
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
               )
            {

                if (Kunde.isVerheiratet())
                {
                    if (Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI) == false)
                    {
                        pnlAngepartesKapital.Visible = false;
                        pnlRente.Visible = false;
                        pnlRentensteigerungVI.Visible = false;

                    }
                    if (Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA) == false)
                    {
                        pnlAngepartesKapitalPA.Visible = false;
                        pnlPARente.Visible = false;
                        pnlRentensteigerungPA.Visible = false;
                    }
                }
            }

            // The snapshot is taken before the closing DataUpdated call, which can replace the
            // fields of rows set to nein with computed values.
            saveOldValues();
            DataUpdated();
        }

        /// <summary>
        /// Copies the current field values, not model values, into the old* fields. The increase
        /// inputs are cast to decimal from their Value.
        /// </summary>
        private void saveOldValues()
        {
            oldRenteVI = neRente.Value;
            oldKapitalVI = neKapital.Value;
            oldRenteAnpassen = rdbRenteAnpassenJa.Checked;
            oldKapitalAnpassen = rdbKapitalJa.Checked;
            oldRenteSteigerungVI = (decimal)neRentensteigerungVI.Value;
            if (
                mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
            )
            {
                if (Kunde.isVerheiratet())
                {
                    oldRentePA = neRentePA.Value;
                    oldKapitalPA = neKapitalPA.Value;
                    oldRenteSteigerungPA = (decimal)neRentensteigerungPA.Value;
                }
            }
        }

        /// <summary>
        /// Brings the fields in line with the two radios. A row set to ja gets enabled inputs and
        /// keeps what was typed, while a row set to nein gets disabled inputs filled from the
        /// model. It only reads the model, so callers run setValues first whenever the model must
        /// take new input.
        /// </summary>
        private void DataUpdated()
        {
            if (updating)
            {
                return;
            }
            updating = true;

            // The Rente radio also governs the PA pension rows further down, since there is no
            // separate PA radio.
            if (rdbRenteAnpassenJa.Checked)
            {
                neRente.Enabled = true;
                neRentensteigerungVI.Enabled = true;
            }
            else
            {
                // With nein, the pension field shows the model's getBruttorente and the increase
                // falls back to the default rate from the calculation parameters.
                neRente.Value = mRente.getBruttorente();
                neRente.Enabled = false;
                neRentensteigerungVI.Enabled = false;

                neRentensteigerungVI.Value = Kunde.getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
            }
            if ( // Varianten ohne LV
                mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
            )
            {
                // For the BEST* types, the value just set from getBruttorente is replaced by the
                // first-year gross pension divided by 12. For example, 24000 a year shows as 2000
                // a month.
                if (rdbRenteAnpassenJa.Checked == false)
                {
                    neRente.Value = mRente.getRenteBruttoErstesJahr(VIPA.VI) / 12;
                }

                if (Kunde.isVerheiratet())
                {
                    if (rdbRenteAnpassenJa.Checked)
                    {
                        neRentePA.Enabled = true;
                        neRentensteigerungPA.Enabled = true;
                    }
                    else
                    {
                        neRentePA.Value = mRente.getRenteBruttoErstesJahr(VIPA.PA) / 12;
                        neRentePA.Enabled = false;
                        neRentensteigerungPA.Enabled = false;
                        neRentensteigerungPA.Value = Kunde.getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
                    }
                }
            }
            // The Kapital radio likewise covers both neKapital and, further down, neKapitalPA.
            if (rdbKapitalJa.Checked)
            {
                neKapital.Enabled = true;
            }
            else
            {
                // With nein, UNISEX shows the capital before the final tax deduction at pension
                // start, and every other type shows the plain capital at pension start.
                if (mRente.getRententyp() == Rententyp.UNISEX)
                {
                    neKapital.Value = mRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
                }
                else
                {
                    neKapital.Value = mRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();
                }
                neKapital.Enabled = false;
            }

            if ( // Varianten ohne LV
                mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
            )
            {
                // For the BEST* types, a nein row is filled from the same getter as the non-UNISEX
                // branch above.
                if (rdbKapitalJa.Checked == false)
                {
                    neKapital.Value = mRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();
                    neKapital.Enabled = false;
                }

                // The PA capital follows the shared radio and is only touched for married
                // customers, which matches when its row can be visible.
                if (Kunde.isVerheiratet())
                {
                    if (rdbKapitalJa.Checked)
                    {
                        neKapitalPA.Enabled = true;
                    }
                    else
                    {
                        neKapitalPA.Value = mRente.getVersorgungsweg().getVersorgungPA().getKapitalwerte().getKapitalwertRentenBeginnJahr();
                        neKapitalPA.Enabled = false;
                    }
                }
            }
            updating = false;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // DialogResult is set before Close so that ErfassungVorgabewerte_FormClosing sees OK
            // and commits the fields through setValues.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Cancel makes FormClosing restore the constructor snapshot through setOldValues.
            DialogResult = DialogResult.Cancel;
            Close();
        }


        /// <summary>
        /// Runs both when the ja radio is turned on and when choosing nein turns it off. On ja the
        /// fields are reloaded from the stored edit values, and on nein from the computed pension;
        /// DataUpdated then sets the enabled states. For the BEST* types, the PA field follows too
        /// when the customer is married.
        /// </summary>
        private void rdbRenteAnpassenJa_CheckedChanged(object sender, EventArgs e)
        {
            if (rdbRenteAnpassenJa.Checked)
            {
                if (
                 mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
                )
                {
                    neRente.Value = mRente.getBruttorenteEingegebenEdit();
                    if (Kunde.isVerheiratet())
                    {
                        neRentePA.Value = mRente.getBruttorenteEingegebenEditPA();
                    }
                }
                else
                {
                    neRente.Value = mRente.getBruttorenteEingegebenEdit();
                }
            }
            else
            {
                if (
                     mRente.getRententyp() == Rententyp.BESTRENTE
                    || mRente.getRententyp() == Rententyp.BESTMRENTE
                    || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                    || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                    || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                    || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
                )
                {
                    // Same monthly conversion as in DataUpdated: the first-year gross pension
                    // divided by 12.
                    neRente.Value = mRente.getRenteBruttoErstesJahr(VIPA.VI) / 12;

                    if (Kunde.isVerheiratet())
                    {
                        neRentePA.Value = mRente.getRenteBruttoErstesJahr(VIPA.PA) / 12;
                    }
                }
                else
                {
                    neRente.Value = mRente.getBruttorente();
                }
            }
            DataUpdated();
        }

        /// <summary>
        /// Works like the pension radio handler, but for capital. Ja reloads the stored edit
        /// capital, and nein loads the capital at pension start, where UNISEX takes the value
        /// before the final tax deduction.
        /// </summary>
        private void rdbKapitalJa_CheckedChanged(object sender, EventArgs e)
        {
            if (rdbKapitalJa.Checked)
            {
                if (
                     mRente.getRententyp() == Rententyp.BESTRENTE
                    || mRente.getRententyp() == Rententyp.BESTMRENTE
                    || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                    || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                    || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                    || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
                )
                {
                    neKapital.Value = mRente.getKapitalwertRentenBeginnjahrBekanntEdit();

                    if (Kunde.isVerheiratet())
                    {
                        neKapitalPA.Value = mRente.getKapitalwertRentenBeginnjahrBekanntEditPA();
                    }
                }
                else
                {
                    neKapital.Value = mRente.getKapitalwertRentenBeginnjahrBekanntEdit();
                }
            }
            else
            {
                if (
                     mRente.getRententyp() == Rententyp.BESTRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
               )
                {
                    neKapital.Value = mRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();
                    if (Kunde.isVerheiratet())
                    {
                        neKapitalPA.Value = mRente.getVersorgungsweg().getVersorgungPA().getKapitalwerte().getKapitalwertRentenBeginnJahr();
                    }
                }
                else if (mRente.getRententyp() == Rententyp.UNISEX)
                {
                    neKapital.Value = mRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
                }
                else
                {
                    neKapital.Value = mRente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();
                }
            }
            DataUpdated();
        }

        #region Kapital
        /// <summary>
        /// Clamps the entered capital between the savings sum and 50 times that sum, writes it to
        /// the model, then rewrites the pension field from the model and writes again. For example,
        /// a savings sum of 20000 allows 20000 to 1000000, so 5000 becomes 20000 and 1200000
        /// becomes 1000000.
        /// </summary>
        private void neKapital_Validated(object sender, EventArgs e)
        {
            decimal sum = 0, curr = neKapital.Value;
            if (
                 mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
            )
            {
                // For BEST* types the savings sum is that of the VI Versorgung; otherwise it is
                // the model's overall total.
                sum = mRente.getVersorgungsweg().getVersorgungVI().getAnsparphasesummen().getSummeSparleistung();
            }
            else
            {
                sum = mRente.getSparleistungGesamt();
            }
            decimal max = sum * 50;
            neKapital.Value = checkKapital(curr, sum, max);

            // The clamped capital reaches the model before the pension is read back from it.
            setValues();
            if (mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT)
            {
                curr = mRente.getRenteBruttoErstesJahr(VIPA.VI) / 12;
            }
            else
            {
                curr = mRente.getBruttorente();
            }
            // The pension field is overwritten with the model's figure, and the model is then
            // written once more with it.
            neRente.Value = curr;
            setValues();
            DataUpdated();
        }
        /// <summary>
        /// Same as neKapital_Validated, but for the PA inputs, using the PA savings sum and the
        /// first-year PA pension. The else branch also covers non-BEST types, whose PA row is never
        /// shown.
        /// </summary>
        private void neKapitalPA_Validated(object sender, EventArgs e)
        {
            decimal sum = 0, curr = neKapitalPA.Value;
            if (
                 mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
            )
            {
                sum = mRente.getVersorgungsweg().getVersorgungPA().getAnsparphasesummen().getSummeSparleistung();
            }
            else
            {
                sum = mRente.getSparleistungGesamt();
            }
            decimal max = sum * 50;
            neKapitalPA.Value = checkKapital(curr, sum, max);

            setValues();
            if (mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT)
            {
                curr = mRente.getRenteBruttoErstesJahr(VIPA.PA) / 12;
            }
            else
            {
                curr = mRente.getBruttorente();
            }
            neRentePA.Value = curr;
            setValues();
            DataUpdated();
        }
        #endregion

        #region Rente
        /// <summary>
        /// The VI and PA pension entries share validateRente, which receives the matching pension
        /// and capital inputs.
        /// </summary>
        private void neRente_Validated(object sender, EventArgs e)
        {
            validateRente(VIPA.VI, neRente, neKapital);
        }
        private void neRentePA_Validated(object sender, EventArgs e)
        {
            validateRente(VIPA.PA, neRentePA, neKapitalPA);
        }

        /// <summary>
        /// Writes the fields to the model, clamps the paired capital field to 0 through 50 times
        /// the savings sum, and writes again. It then replaces the pension field with the model's
        /// monthly figure and writes a third time, so the field ends up showing the model's value
        /// rather than the raw input. For example, with a sum of 20000, a capital of 1500000
        /// becomes 1000000 and -5 becomes 0.
        /// </summary>
        private void validateRente(VIPA vipa, Components.Input.CurrencyInput renteInput, Components.Input.CurrencyInput kapitalInput)
        {
            setValues();
            decimal sum = 0, curr = kapitalInput.Value;
            if (
                 mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
            )
            {
                // getVersorgung(vipa) picks the savings sum of the person being edited.
                sum = mRente.getVersorgungsweg().getVersorgung(vipa).getAnsparphasesummen().getSummeSparleistung();
            }
            else
            {
                sum = mRente.getSparleistungGesamt();
            }
            decimal max = sum * 50;
            kapitalInput.Value = checkKapital(curr, 0, max);

            setValues();

            if (
                 mRente.getRententyp() == Rententyp.BESTRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
            )
            {
                curr = mRente.getRenteBruttoErstesJahr(vipa) / 12;
            }
            else
            {
                curr = mRente.getBruttorente();
            }
            renteInput.Value = curr;
            setValues();
            DataUpdated();
        }
        #endregion

        /// <summary>
        /// Clamps kapital into the range minval to maxval. Both comparisons test the original
        /// kapital, and the max check runs last, so if minval exceeds maxval the result is maxval.
        /// </summary>
        private decimal checkKapital(decimal kapital, decimal minval, decimal maxval)
        {
            decimal val = kapital;
            if (kapital < minval)
            {
                val = minval;
            }

            if (kapital > maxval)
            {
                val = maxval;
            }
            return val;
        }

        /// <summary>
        /// Pushes the current fields into the model with one setValuesVorgabeWerte call for VI and,
        /// for BEST* types with a married customer, a second call for PA. Both calls pass the same
        /// two radio states, since the ja/nein choice is shared.
        /// </summary>
        private void setValues()
        {
            if (
                    mRente.getRententyp() == Rententyp.BESTRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
               )
            {
                mRente.setValuesVorgabeWerte(
                    neRente.Value,
                    neKapital.Value,
                    rdbRenteAnpassenJa.Checked,
                    rdbKapitalJa.Checked,
                    (decimal)neRentensteigerungVI.Value,
                    VIPA.VI);
                if (Kunde.isVerheiratet())
                {

                    mRente.setValuesVorgabeWerte(
                        neRentePA.Value,
                        neKapitalPA.Value,
                        rdbRenteAnpassenJa.Checked,
                        rdbKapitalJa.Checked,
                        (decimal)neRentensteigerungPA.Value,
                        VIPA.PA);

                }
            }
            else
            {
                mRente.setValuesVorgabeWerte(
                    neRente.Value,
                    neKapital.Value,
                    rdbRenteAnpassenJa.Checked,
                    rdbKapitalJa.Checked,
                    (decimal)neRentensteigerungVI.Value,
                    VIPA.VI);
            }
        }

        /// <summary>
        /// Writes the snapshot back using the same call pattern as setValues, so each PA value is
        /// used only in the case where saveOldValues filled it.
        /// </summary>
        private void setOldValues()
        {
            if (
                    mRente.getRententyp() == Rententyp.BESTRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT
               )
            {
                mRente.setValuesVorgabeWerte(
                    oldRenteVI,
                    oldKapitalVI,
                    oldRenteAnpassen,
                    oldKapitalAnpassen,
                    oldRenteSteigerungVI,
                    VIPA.VI);
                if (Kunde.isVerheiratet())
                {
                    mRente.setValuesVorgabeWerte(
                        oldRentePA,
                        oldKapitalPA,
                        oldRenteAnpassen,
                        oldKapitalAnpassen,
                        oldRenteSteigerungPA,
                        VIPA.PA);
                }
            }
            else
            {
                mRente.setValuesVorgabeWerte(
                    oldRenteVI,
                    oldKapitalVI,
                    oldRenteAnpassen,
                    oldKapitalAnpassen,
                    oldRenteSteigerungVI,
                    VIPA.VI);
            }
        }

        /// <summary>
        /// Writes the increase straight to the model without going through setValues, then
        /// refreshes the field states.
        /// </summary>
        private void neRentensteigerungVI_Validated(object sender, EventArgs e)
        {
            if (
                    mRente.getRententyp() == Rententyp.BESTRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTENMRENTE
                 || mRente.getRententyp() == Rententyp.BESTMRENTE_JOINT
                 || mRente.getRententyp() == Rententyp.BESTSCHICHTEN_JOINT)
            {
                mRente.setRentensteigerung((decimal)neRentensteigerungVI.Value);
            }
            else
            {
                mRente.setRentensteigerung((decimal)neRentensteigerungVI.Value);
            }
            DataUpdated();
        }

        /// <summary>
        /// The PA increase goes to its own setter. Its row is only shown for the BEST* types with a
        /// married customer.
        /// </summary>
        private void neRentensteigerungPA_Validated(object sender, EventArgs e)
        {
            mRente.setRentensteigerungPA((decimal)neRentensteigerungPA.Value);
            DataUpdated();
        }

        /// <summary>
        /// Runs on every close. Cancel restores the snapshot taken in the constructor, and any
        /// other DialogResult writes the current fields, so closing after OK keeps the edits.
        /// </summary>
        private void ErfassungVorgabewerte_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (DialogResult == DialogResult.Cancel)
            {
                setOldValues();
            }
            else
            {
                setValues();
            }
        }
    }
}
