/*
 * Edits one VersorgungsWegRiester in a dialog with a column for the interessent (VI) and, for a
 * married customer, one for the partner (PA). The constructor copies the current settings into
 * readonly fields, and fillGUI then copies model values into the controls. Each user event writes
 * into riesterRente first and then calls fillGUI again, so the controls only mirror the model. The
 * updating flag stops the events raised by fillGUI's own control writes from acting as input.
 * Amounts are held yearly and divided by faktor for display. On Cancel, FormClosing writes the
 * saved settings back; on OK the changes stay in the model.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

using EvraRia.Collection;

using Common_Base_Calc.Types.Enums;

using Common_Base.Enums;

using Common_Core.Model.SzenarioDaten;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Kernparameter = ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;

namespace Common_UI.ApplicationFrames
{
    public partial class ErfassungRiester : ApplicationImplementation.Base.UIDetailmasken
    {
        /// <summary>
        /// The model instance is edited in place, so every setter call below changes the caller's
        /// object immediately, not only when OK is pressed.
        /// </summary>
        private readonly VersorgungsWegRiester riesterRente;       //the shown riesterRente

        /// <summary>
        /// The fields from here to oldRenteSteigerungPA are a snapshot taken in the constructor;
        /// FormClosing writes them back on Cancel, and the event handlers compare new choices
        /// against them to decide whether resetVorgabeWerte runs.
        /// </summary>
        private readonly Riesterauswahl riesterauswahlVI;            //the riesterauswahl for resetting (VI)
        private readonly ProduktVariante? produktVariante;          //the produktVariante for resetting (VI)
        private readonly bool hatKinderZulageVI;
        /// <summary>
        /// The PA snapshot fields are filled only for a married customer; otherwise they keep their
        /// default values and are never used.
        /// </summary>
        private readonly Riesterauswahl riesterauswahlPA;            //the riesterauswahl for resetting (PA)
        /// <summary>
        /// Restored into the model on Cancel, so a cancelled dialog leaves the user-changed flag
        /// exactly as it was found.
        /// </summary>
        private readonly bool geandert;                             //is in old version changed

        private readonly decimal hoeheKonstanterBeitragVI;           //the konstanter Beitrag for resetting                                                          
        private readonly decimal hoeheKonstanterBeitragPA;           //the konstanter Beitrag for resetting                                                          

        private readonly decimal oldRenteVI;
        private readonly decimal oldKapitalVI;
        private readonly bool oldRenteAnpassenVI;
        private readonly bool oldKapitalAnpassenVI;
        private readonly bool oldRenteAnpassenPA;
        private readonly bool oldKapitalAnpassenPA;
        private readonly decimal oldRenteSteigerungVI;

        private readonly decimal oldRentePA;
        private readonly decimal oldKapitalPA;
        private readonly decimal oldRenteSteigerungPA;
        /// <summary>
        /// Selects the monthly view; fillGUI pushes it into the two radio buttons so the checked
        /// state always matches faktor.
        /// </summary>
        private bool beitragProMonat;
        /// <summary>
        /// Divisor between the stored yearly amounts and the shown ones: 1 for the yearly view, 12
        /// for the monthly view. A stored 1200 is shown as 100 per month, and an entry of 50 in the
        /// monthly view is stored as 600.
        /// </summary>
        private decimal faktor = 1m;
        /// <summary>
        /// Set once any user-given rente or kapital values were cleared, so that closing with OK
        /// can tell the user.
        /// </summary>
        private bool vorgabeWerteReset = false;

        /// <summary>
        /// True while fillGUI writes into controls; handlers check it to ignore the change events
        /// these writes raise.
        /// </summary>
        private bool updating;                                      //update-flag for load-process

        /// <summary>
        /// CTOR
        /// </summary>
        public ErfassungRiester(VersorgungsWegRiester riester)
        {
            // The combos are filled before riesterRente is assigned; fillCombos only needs Kunde,
            // not the model.
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

            fillCombos();

            riesterRente = riester;
            geandert = riesterRente.isBeitragDurchUserGeaendert();
            riesterauswahlVI = riesterRente.getRiesterauswahl(VIPA.VERSICHERUNGSNEHMER);
            produktVariante = riesterRente.getProduktVariante();
            hatKinderZulageVI = riesterRente.isViHatKinderzulage();
            hoeheKonstanterBeitragVI = riesterRente.getEigenbeitrag(VIPA.VERSICHERUNGSNEHMER);
            oldRenteVI = riesterRente.getBruttorenteEingegebenEdit();
            oldKapitalVI = riesterRente.getKapitalwertRentenBeginnjahrBekanntEdit();
            oldRenteAnpassenVI = riesterRente.isRenteAnpassen();
            oldKapitalAnpassenVI = riesterRente.isKapitalAnpassen();
            oldRenteSteigerungVI = riesterRente.getRentensteigerung();

            // PA values are read only for a married customer, the same condition that decides
            // whether the partner column is shown.
            if(Kunde.isVerheiratet())
            {
                riesterauswahlPA = riesterRente.getRiesterauswahl(VIPA.PARTNER);
                hoeheKonstanterBeitragPA = riesterRente.getEigenbeitrag(VIPA.PARTNER);
                oldRentePA = riesterRente.getBruttorenteEingegebenEditPA();
                oldKapitalPA = riesterRente.getKapitalwertRentenBeginnjahrBekanntEditPA();
                oldRenteSteigerungPA = riesterRente.getRentensteigerungPA();
                oldRenteAnpassenPA = riesterRente.isRenteAnpassenPA();
                oldKapitalAnpassenPA = riesterRente.isKapitalAnpassenPA();
            }

            if (Kunde.isVerheiratet())
            {
                this.grpBeitragssituationPA.Visible = true;
                this.grpBerechnungsvorgabenPA.Visible = true;
            }
            else
            {
                this.grpBeitragssituationPA.Visible = false;
                this.grpBerechnungsvorgabenPA.Visible = false;
                // Removes the hidden partner column plus the 12-pixel gap from the form width, so
                // an unmarried customer sees a single column.
                this.Width = this.Width - this.grpBeitragssituationPA.Width - 12;
                this.grpBeitragssituationPA.Width = 0;
            }

            // Runs last, once every snapshot field is set, because the change events fillGUI
            // triggers may compare against those fields.
            fillGUI();
        }

        public ErfassungRiester(VersorgungsWegRiester riester, bool showProduktvariante) : this (riester)
        {
            // Chains to the main constructor first, so the controls already hold the model values
            // before their visibility is changed.
            this.cmbProduktVariante.Visible = showProduktvariante;
            this.lblProduktvariante.Visible = showProduktvariante;
        }

        /// <summary>
        /// the Riester-Rente which can be changed
        /// </summary>
        protected VersorgungsWegRiester VersorgungsWegRiester
        {
            get { return riesterRente; }
        }

        public ProduktVariante? getProduktVariante()
        {
            // Returns the snapshot taken when the dialog opened, not the current combo choice; the
            // product-variant handler relies on this to detect a change from the opening state.
            return this.produktVariante;
        }

        /// <summary>
        /// Public so outside code can suppress the change handlers while it writes into the
        /// dialog's controls.
        /// </summary>
        public void setUpdating(bool value)
        {
            updating = value;
        }

        public bool getUpdating()
        {
            return updating;
        }

        /// <summary>
        /// Fuellt Comboboxen 
        /// </summary>
        private void fillCombos()
        {

            // Each Riesterauswahl value with its display text goes into the VI binding source, and
            // for a married customer also into the PA one. The combos use Key as value and Value
            // as text, so cmbBeitragsVariante*.Value holds the enum itself.
            foreach (KeyValuePairJN<Enum, string> ueb in (IEnumerable<KeyValuePairJN<Enum, string>>)EnumTextPairProvider.getAvailableEnumsWithText(typeof(Riesterauswahl)))
            {
                bindingBeitragsVarianteVI.Add(ueb);

                if(Kunde.isVerheiratet())
                {
                    bindingBeitragsVariantePA.Add(ueb);
                }
            }
        }
        /// <summary>
        /// Fuellt GUI mit entsprechenden Daten
        /// </summary>
        private void fillGUI()
        {
            // Re-entry guard: writing control values below raises ValueChanged and CheckedChanged,
            // and the handlers call fillGUI again; those nested calls end here.
            if (getUpdating())
            {
                return;
            }

            setUpdating(true);

            lblTitel.Text = riesterRente.getProduktDefaultName();
            setRadioButtonTextZulage();
            // Setting Value raises cmbBeitragsVarianteVI_SelectedIndexChanged even while updating.
            // That handler still stores the selection and may call resetVorgabeWerte; only the
            // user-changed mark and its nested fillGUI are suppressed.
            this.cmbBeitragsVarianteVI.Value = riesterRente.getRiesterauswahl(VIPA.VERSICHERUNGSNEHMER);

            if(Kunde.isVerheiratet())
            {

                this.cmbBeitragsVariantePA.Value = riesterRente.getRiesterauswahl(VIPA.PARTNER);

                // The partner's own contribution can be edited and tabbed to only under the
                // constant-contribution variant; under every other variant the model computes it
                // and the field stays read-only.
                if (riesterRente.getRiesterauswahl(VIPA.PARTNER) == Riesterauswahl.ORIGINAL_HOEHE_KONSTANTER_BEITRAG)
                {
                    this.neEigenbeitragPA.ReadOnly = false;
                    this.neEigenbeitragPA.TabStop = true;
                }
                else
                {
                    this.neEigenbeitragPA.ReadOnly = true;
                    this.neEigenbeitragPA.TabStop = false;
                }

                // Each stored yearly amount is divided by faktor, so the monthly view shows one
                // twelfth.
                this.neBruttoBeitragPA.Value = riesterRente.getBruttoBeitrag(VIPA.PARTNER) / this.faktor;
                this.neZulagePA.Value = riesterRente.getZulage(VIPA.PARTNER) / this.faktor;
                this.neSteuerersparnisPA.Value = riesterRente.getSteuerErsparnis(VIPA.PARTNER) / this.faktor;
                this.neNettobeitragPA.Value = riesterRente.getNettoBeitrag(VIPA.PARTNER) / this.faktor;
                this.neEigenbeitragPA.Value = riesterRente.getEigenbeitrag(VIPA.PARTNER) / this.faktor;
            }

            // The product-variant data source is rebuilt on each fillGUI call and then set from
            // the model, so the combo always shows the current model value.
            InitializeComboboxProduktVariante();

            setRadioButtonZulage();

            // Both radio buttons are set from beitragProMonat; their CheckedChanged handlers
            // return early because updating is still true.
            this.rdbBeitragProJahr.Checked = !beitragProMonat;
            this.rdbBeitragProMonat.Checked = beitragProMonat;
            this.neBruttoBeitragVI.Value = riesterRente.getBruttoBeitrag(VIPA.VERSICHERUNGSNEHMER) / this.faktor;
            this.neEigenbeitragVI.Value = riesterRente.getEigenbeitrag(VIPA.VERSICHERUNGSNEHMER) / this.faktor;
            // Same rule as for the partner: only the constant-contribution variant lets the user
            // type the interessent's own contribution.
            if (riesterRente.getRiesterauswahl(VIPA.VERSICHERUNGSNEHMER) == Riesterauswahl.ORIGINAL_HOEHE_KONSTANTER_BEITRAG)
            {
                this.neEigenbeitragVI.ReadOnly = false;
                this.neEigenbeitragVI.TabStop = true;
            }
            else
            { 
                this.neEigenbeitragVI.ReadOnly = true;
                this.neEigenbeitragVI.TabStop = false;
            }
            this.neZulageVI.Value = riesterRente.getZulage(VIPA.VERSICHERUNGSNEHMER) / this.faktor;
            this.neSteuerersparnisVI.Value = riesterRente.getSteuerErsparnis(VIPA.VERSICHERUNGSNEHMER) / this.faktor;
            this.neNettobeitragVI.Value = riesterRente.getNettoBeitrag(VIPA.VERSICHERUNGSNEHMER) / this.faktor;


            // Must be reached for later user events to work; an exception in the block above would
            // leave updating true and make every handler do nothing.
            setUpdating(false);
        }


        /// <summary>
        /// Initialisiert Combobox zur Auswahl der Produktvariante
        /// </summary>
        private void InitializeComboboxProduktVariante()
        {
            cmbProduktVariante.DisplayMember = "Value";
            cmbProduktVariante.ValueMember = "Key";
            // Only RENTE and KAPITAL are offered, even if ProduktVariante has more members.
            cmbProduktVariante.DataSource = EnumTextPairProvider.getDisplayItems<ProduktVariante>(new[] { ProduktVariante.RENTE, ProduktVariante.KAPITAL });
            cmbProduktVariante.Value = riesterRente.getProduktVariante();
        }


        /// <summary>
        /// Setzt die Texte der Radio-Button der Zulage
        /// </summary>
        private void setRadioButtonTextZulage()
        {
            // Labels the allowance button by the person's gender, so with a male interessent the
            // VI button reads "Vater" and the PA button shows the spouse's role.
            if (Kunde.getInteressent().getGeschlecht() == Geschlecht.MAENNLICH)
            {   
                rdbZulageVI.Text = "Vater";
            }
            else
            {
                rdbZulageVI.Text = "Mutter";
            }

            if(Kunde.isVerheiratet())
            {
                if (Kunde.getEhegatte().getGeschlecht() == Geschlecht.MAENNLICH)
                {
                    rdbZulagePA.Text = "Vater";
                }
                else
                {
                    rdbZulagePA.Text = "Mutter";
                }
            }
        }

        /// <summary>
        /// Initialisiert Radio-Button zur Auswahl Kinderzulage-Berechtigung
        /// </summary>
        private void setRadioButtonZulage()
        {
            // The two buttons sit in different panels, so WinForms does not make them exclusive;
            // the married branch sets both explicitly from one model flag, which keeps exactly one
            // of them checked.
            if (!Kunde.isVerheiratet())
            {
                if (Kunde.isHatKinder())
                {
                    rdbZulageVI.Checked = riesterRente.isViHatKinderzulage();
                    rdbZulageVI.Enabled = true;
                }
                else
                {
                    // Only Enabled changes here; the Checked state keeps whatever it had before.
                    rdbZulageVI.Enabled = false; // has no kids so you cannot get a zulage
                }
            }
            else
            {
                if (Kunde.isHatKinder())
                {
                    rdbZulageVI.Checked = riesterRente.isViHatKinderzulage();
                    rdbZulagePA.Checked = !riesterRente.isViHatKinderzulage();
                    rdbZulageVI.Enabled = true;
                    rdbZulagePA.Enabled = true;
                }
                else
                {
                    rdbZulageVI.Enabled = false; // has no kids so you cannot get a zulage
                    rdbZulagePA.Enabled = false; // has no kids so you cannot get a zulage
                }
            }
        }

        #region events

        /// <summary>
        /// event handler for changing Beitragsvariante VI
        /// </summary>
        /// <param name="sender">sender of the event</param>
        /// <param name="e">eventargs</param>
        private void cmbBeitragsVarianteVI_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Returns early while the model is missing or the combo is cleared, because the cast
            // below needs a value.
            if (riesterRente == null || cmbBeitragsVarianteVI.Value == null)
            {
                return;
            }
            if (!getUpdating())
            {
                riesterRente.setBeitragDurchUserGeaendert(true);
            }

            // Compared with the variant held when the dialog opened, not the previous selection,
            // so switching back to the original variant does not clear the preset values again.
            if (riesterauswahlVI != (Riesterauswahl)cmbBeitragsVarianteVI.Value)
            {
                resetVorgabeWerte();
            }

            this.riesterRente.setRiesterauswahl(VIPA.VERSICHERUNGSNEHMER, (Riesterauswahl)cmbBeitragsVarianteVI.Value);
            fillGUI();
        }

        /// <summary>
        /// event handler for changing Beitragsvariante PA
        /// </summary>
        /// <param name="sender">sender of the event</param>
        /// <param name="e">eventargs</param>
        private void cmbBeitragsVariantePA_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (riesterRente == null || cmbBeitragsVariantePA.Value == null)
            {
                return;
            }

            if (!getUpdating())
            {
                riesterRente.setBeitragDurchUserGeaendert(true);
            }

            // Same rule as for VI: comparison is against the partner variant captured in the
            // constructor.
            if (riesterauswahlPA != (Riesterauswahl)cmbBeitragsVariantePA.Value)
            {
                resetVorgabeWerte();
            }

            this.riesterRente.setRiesterauswahl(VIPA.PARTNER, (Riesterauswahl)cmbBeitragsVariantePA.Value);
            fillGUI();
        }

        /// <summary>
        /// event handler for changing Kindergeldbezug IP by Radiobutton
        /// </summary>
        /// <param name="sender">sender of the event</param>
        /// <param name="e">eventargs</param>
        private void rdbZulageVI_CheckedChanged(object sender, EventArgs e)
        {
            if (getUpdating())
            {
                return;
            }

            riesterRente.setBeitragDurchUserGeaendert(true);
            resetVorgabeWerte();
            // The model keeps a single flag for whether the interessent gets the child allowance;
            // the PA button writes the negated value into the same flag.
            this.riesterRente.setViHatKinderzulage(rdbZulageVI.Checked);
            fillGUI();
        }

        /// <summary>
        /// event handler for changing Kindergeldbezug PA by Radiobutton
        /// </summary>
        /// <param name="sender">sender of the event</param>
        /// <param name="e">eventargs</param>
        private void rdbZulagePA_CheckedChanged(object sender, EventArgs e)
        {
            if(getUpdating())
            {
                return;
            }

            riesterRente.setBeitragDurchUserGeaendert(true);
            resetVorgabeWerte();
            // Checking the partner button gives the allowance to the partner, so the interessent's
            // flag is set false; fillGUI then unchecks the VI button.
            this.riesterRente.setViHatKinderzulage(!rdbZulagePA.Checked);
            fillGUI();
        }

        /// <summary>
        /// event handler for changing Beitragssituation to month by Radiobutton
        /// </summary>
        /// <param name="sender">sender of the event</param>
        /// <param name="e">eventargs</param>
        private void rdbBeitragProMonat_CheckedChanged(object sender, EventArgs e)
        {
            if (getUpdating())
            {
                return;
            }
            // Switching views raises CheckedChanged on both buttons; only the button that became
            // checked acts, so fillGUI runs once per switch.
            if (!rdbBeitragProMonat.Checked)
            {
                return;
            }
            this.faktor = 12m;
            this.beitragProMonat = true;
            fillGUI();
        }

        /// <summary>
        /// event handler for changing Beitragssituation to year by Radiobutton
        /// </summary>
        /// <param name="sender">sender of the event</param>
        /// <param name="e">eventargs</param>
        private void rdbBeitragProJahr_CheckedChanged(object sender, EventArgs e)
        {
            // Same pattern as the monthly handler: ignored while updating and on the unchecking
            // event.
            if (!getUpdating() && rdbBeitragProJahr.Checked)
            {
                this.faktor = 1m;
                this.beitragProMonat = false;
                fillGUI();
            }
        }

        /// <summary> 
        /// event handler for OK-Button 
        /// </summary>
        /// <param name="sender">sender of event</param>
        /// <param name="e">eventargs</param>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // The return value is set before Close so FormClosing can tell OK from Cancel.
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary> 
        /// event handler for Cancel-Button 
        /// </summary>
        /// <param name="sender">sender of event</param>
        /// <param name="e">eventargs</param>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Event-Handler fuer Auswahl der Produktvariante
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cmbProduktVariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (getUpdating())
            {
                return;
            }

            riesterRente.setBeitragDurchUserGeaendert(true);

            ProduktVariante produktVariante = (ProduktVariante)this.cmbProduktVariante.Value;

            // Compared with the variant captured at construction; returning to the original
            // variant does not trigger a reset.
            if (getProduktVariante() != produktVariante)
            {
                resetVorgabeWerte();
            }

            riesterRente.setProduktVariante(produktVariante);
            fillGUI();

        }

        /// <summary>
        /// Event-Handler für Eingabe des Eigenbeitrags
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void neEigenbeitragVI_Validated(object sender, EventArgs e)
        {
            if(getUpdating())
            {
                return;
            }

            // Input is ignored unless the constant-contribution variant is active, matching the
            // ReadOnly rule in fillGUI.
            if (riesterRente.getRiesterauswahl(VIPA.VERSICHERUNGSNEHMER) != Riesterauswahl.ORIGINAL_HOEHE_KONSTANTER_BEITRAG)
            {
                return;
            }

            riesterRente.setBeitragDurchUserGeaendert(true);

            // The shown amount is multiplied back by faktor before comparing with the stored
            // yearly snapshot. In the monthly view an entry of 100 compares as 1200.
            if (hoeheKonstanterBeitragVI != this.neEigenbeitragVI.Value * faktor)
            {
                resetVorgabeWerte();
            }

            // The entered value is stored first; after the minimum check it is stored again,
            // possibly raised.
            this.riesterRente.setHoeheKonstanterBeitrag(VIPA.VERSICHERUNGSNEHMER, this.neEigenbeitragVI.Value * this.faktor);

            // Called only for its effect on the model; the returned amount is discarded.
            riesterRente.getBruttoBeitrag(VIPA.VERSICHERUNGSNEHMER); // um die Eigenleistung platt zu machen ...

            // The minimum applies only when the interessent is eligible for the allowance or has
            // the SOLL_AUSSCHLUSS eligibility status.
            if (Kunde.getInteressent().isFoerderfaehig() || this.Kunde.getStatusFoerderfaehig_VI() == StatusFoerderfaehig.SOLL_AUSSCHLUSS)
            {
                // The minimum is compared in yearly terms and shown in the current unit. With
                // faktor 12 and a hypothetical Sockelbetrag of 60, an entry of 4 (48 a year) is
                // raised to 5.
                if (this.neEigenbeitragVI.Value * this.faktor < Kernparameter.GesetzlicheVorgaben.getSockelbetrag())
                {
                    new CustomMessageBox(string.Format("Es muss ein Mindesteigenbeitrag in Höhe von {0:C2} eingegeben werden.", Kernparameter.GesetzlicheVorgaben.getSockelbetrag() / this.faktor), "Hinweis").ShowDialog(this);
                    this.neEigenbeitragVI.Value = Kernparameter.GesetzlicheVorgaben.getSockelbetrag() / this.faktor;
                }
            }

            // Stores the amount again after any raise to the minimum, then refreshes all derived
            // fields.
            this.riesterRente.setHoeheKonstanterBeitrag(VIPA.VERSICHERUNGSNEHMER, this.neEigenbeitragVI.Value * this.faktor);
            this.fillGUI();
        }

        /// <summary>
        /// Event-Handler für Eingabe des Eigenbeitrags PA
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void neEigenbeitragPA_Validated(object sender, EventArgs e)
        {
            if (getUpdating())
            {
                return;
            }

            if (riesterRente.getRiesterauswahl(VIPA.PARTNER) != Riesterauswahl.ORIGINAL_HOEHE_KONSTANTER_BEITRAG)
            {
                return;
            }

            riesterRente.setBeitragDurchUserGeaendert(true);

            // Yearly comparison as for VI: the shown value times faktor against the partner amount
            // captured in the constructor.
            if (hoeheKonstanterBeitragPA != this.neEigenbeitragPA.Value * faktor)
            {
                resetVorgabeWerte();
            }

            this.riesterRente.setHoeheKonstanterBeitrag(VIPA.PARTNER, this.neEigenbeitragPA.Value * this.faktor);

            riesterRente.getBruttoBeitrag(VIPA.PARTNER); // um die Eigenleistung platt zu machen ...

            // The partner rule mirrors the VI one but uses the spouse's eligibility and the PA
            // eligibility status.
            if (Kunde.getEhegatte().isFoerderfaehig() || this.Kunde.getStatusFoerderfaehig_PA() == StatusFoerderfaehig.SOLL_AUSSCHLUSS)
            {
                if (this.neEigenbeitragPA.Value * this.faktor < Kernparameter.GesetzlicheVorgaben.getSockelbetrag())
                {
                    new CustomMessageBox(string.Format("Es muss ein Mindesteigenbeitrag in Höhe von {0:C2} eingegeben werden.", Kernparameter.GesetzlicheVorgaben.getSockelbetrag() / this.faktor), "Hinweis").ShowDialog(this);
                    this.neEigenbeitragPA.Value = Kernparameter.GesetzlicheVorgaben.getSockelbetrag() / this.faktor;
                }
            }

            this.riesterRente.setHoeheKonstanterBeitrag(VIPA.PARTNER, this.neEigenbeitragPA.Value * this.faktor);
            this.fillGUI();
        }

        #endregion

        /// <summary>
        /// Clears user-given rente and kapital presets for each person whose presets had an adjust
        /// flag set when the dialog opened. It checks the saved flags, not the model's current
        /// ones, so it may run again after a clear and simply writes zeros again.
        /// </summary>
        private void resetVorgabeWerte()
        {
            //rente oder kapital anpassen wurde vom user vorgegeben?
            if (oldKapitalAnpassenVI || oldRenteAnpassenVI)
            {
                vorgabeWerteReset = true;
                riesterRente.setValuesVorgabeWerte(0, 0, false, false, 0, VIPA.VERSICHERUNGSNEHMER);
            }

            // The partner part runs only when a PA adjust flag was saved; for an unmarried
            // customer both stay false.
            if (!oldKapitalAnpassenPA && !oldRenteAnpassenPA)
            {
                return;
            }
            vorgabeWerteReset = true;
            riesterRente.setValuesVorgabeWerte(0, 0, false, false, 0, VIPA.PARTNER);
        }

        private void ErfassungRiester_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Cancel restores every snapshot value through the model setters. The married branch
            // uses the overload that also takes the partner variant and amount.
            if (DialogResult == DialogResult.Cancel)
            {
                riesterRente.setValuesVorgabeWerte(oldRenteVI, oldKapitalVI, oldRenteAnpassenVI, oldKapitalAnpassenVI, oldRenteSteigerungVI, VIPA.VERSICHERUNGSNEHMER);
                if (Kunde.isVerheiratet())
                {
                    riesterRente.setValuesVorgabeWerte(oldRentePA, oldKapitalPA, oldRenteAnpassenPA, oldKapitalAnpassenPA, oldRenteSteigerungPA, VIPA.PARTNER);
                    riesterRente.setValues(this.riesterauswahlVI, this.hoeheKonstanterBeitragVI, riesterauswahlPA, hoeheKonstanterBeitragPA, this.getProduktVariante(), this.hatKinderZulageVI);
                }
                else
                {
                    riesterRente.setValues(this.riesterauswahlVI, this.hoeheKonstanterBeitragVI, this.getProduktVariante(), this.hatKinderZulageVI);
                }
                riesterRente.setBeitragDurchUserGeaendert(geandert);
                return;
            }
            // On any other result the user is told once if presets were cleared during the
            // session.
            if (vorgabeWerteReset)
            {
                new CustomMessageBox("Ihre erfasste Ablaufleistung bzw. Rente wurde zurückgesetzt.", "Hinweis").ShowDialog();
            }

            // Closing without Cancel always marks the contribution as user-changed, even when
            // nothing was edited.
            riesterRente.setBeitragDurchUserGeaendert(true);
        }
    }
}
