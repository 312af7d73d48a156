/*
 * Shows and edits the current annual gross income of the Interessent and, for married customers,
 * of the Ehegatte, along with their social insurance and the current net income sub-masks.
 * DataUpdated is the entry point. On its first run it decides from the stored amounts whether each
 * person's income counts as detailed, then fills the fields and sets which calculator button
 * shows. In simple mode the gross box is editable and is written back on Validated. In detailed
 * mode it is a read-only sum edited through DetailEinkommenErfassung. Income changes can lead to
 * the GGF info box and VorsorgeaufwendungenRechner until that dialog is confirmed with OK.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Module;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Layout;
using Infragistics.Win.UltraWinEditors;
using System;
using System.Windows.Forms;

namespace Common_UI.ApplicationControls
{
    public partial class Einkommen : UIBasis
    {
        /// <summary>
        /// Guards DataUpdated against re-entry. A call that arrives while a refresh is running
        /// returns at once and refreshes nothing.
        /// </summary>
        protected bool mUpdating = false;
        /// <summary>
        /// Gross value of the Interessent, captured only during the first fill.
        /// jahresbruttoeinkommenVI_Validated compares the new value with it to decide whether the
        /// GGF step is offered.
        /// </summary>
        protected decimal mEinkommenVI = 0;
        protected decimal mEinkommenPA = 0;
        /// <summary>
        /// True until the first DataUpdated finishes. While true, the detailed flags are derived
        /// from the stored amounts and the baseline incomes are captured. It also stops the Ja
        /// radio handlers from opening the detail dialog when the fill sets Checked.
        /// </summary>
        protected bool mFirstStart = true;

        /// <summary>
        /// InitializeComponent has to run first, because setVisualStyle and registerKeyEventHandler
        /// work on the child controls it creates.
        /// </summary>
        public Einkommen()
        {
            // This call is required by the Windows Form Designer.
            InitializeComponent();

            // Dem Control den vorhandenen Style aus der XML-Datei zuteilen 
            // (bitte die Control-Namen nicht verÃ¤ndern, da sonst Ã¼ber den Style keine Design Anpassungen mehr vorgenommen werden kÃ¶nnen)
            setVisualStyle();

            // Attach event handler for KeyDown event for this control and all sub-controls
            // Attach event handler for KeyPress event for this control and all sub-controls
            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Aktualisiert die einzelnen Controls mit den Werten der Kunden
        /// </summary>
        override public void DataUpdated()
        {
            // A nested call during a running refresh is dropped, not queued.
            if (mUpdating)
            {
                return;
            }

            mUpdating = true;

            // On the first run the stored flag is replaced by one derived from the amounts. For
            // example, Bruttogehalt 30000 and Zinseinnahmen 500 give two positive sources, so the
            // flag becomes true even if it was stored as false.
            if (mFirstStart)
            {
                Kunde.getInteressent().getEinnahmen().setEinkommenDetailliert(isEinkommenDetailliert(VIPA.VI));
            }

            // Fills the Interessent fields first. setBerechnenButtonKunde then reads the same
            // detailed flag to set the calculator button's visibility.
            fillKundenDaten(0);
            setBerechnenButtonKunde();

            // Partner data is derived, filled and given a button state only for married customers.
            // Otherwise the panel is hidden and the Ehegatte is not touched.
            if (Kunde.isVerheiratet())
            {
                pnlPartner.Visible = true;

                if (mFirstStart)
                {
                    Kunde.getEhegatte().getEinnahmen().setEinkommenDetailliert(isEinkommenDetailliert(VIPA.PA));
                }
                fillPartnerDaten();

                setBerechnenButtonEhepartner();
            }
            else
            {
                pnlPartner.Visible = false;
            }

            checkValidation();

            // Cleared before mUpdating is reset. From here on, checking a Ja radio button opens
            // the detail dialog.
            mFirstStart = false;
            mUpdating = false;
        }

        /// <summary>
        /// Setting Checked raises rdbEinkommenDetailVIJa_CheckedChanged only when the state
        /// actually changes. That handler writes the same flag back and, after the first start,
        /// opens the detail dialog.
        /// </summary>
        protected virtual void fillKundenDaten(decimal gesamtersparnis)
        {
            rdbEinkommenDetailVIJa.Checked = Kunde.getInteressent().getEinnahmen().isEinkommenDetailliert();
            rdbEinkommenDetailVINein.Checked = !Kunde.getInteressent().getEinnahmen().isEinkommenDetailliert();

            // Defaults taken from the work income for the person's Berufsgruppe. The detailed
            // branch below overwrites both the label and the value.
            lblJahresBruttoVI.Text = ModulEinkommen.getTextArbeitseinkommen(Kunde.getInteressent().getBerufsgruppe()) + " p.a.";
            jahresbruttoeinkommenVI.Value = ModulEinkommen.getArbeitseinkommenAktuellesJahr(Kunde, VIPA.VI, false);

            // In detailed mode the box shows the sum of all incomes and is locked. The signed mask
            // lets a negative sum display, while manual entry uses the unsigned mask.
            if (Kunde.getInteressent().getEinnahmen().isEinkommenDetailliert())
            {
                lblJahresBruttoVI.Text = "Jahresbruttoeinkommen";
                jahresbruttoeinkommenVI.Value = ModulEinkommen.getSummeEinnahmenAktuellesJahr(Kunde.getInteressent());
                // --> Textboxen sperren, damit man aktuelles Nettoeinkommen folgern aus den einzelnen Einkommen	
                jahresbruttoeinkommenVI.ReadOnly = true;
                jahresbruttoeinkommenVI.TabStop = false;

                jahresbruttoeinkommenVI.MaskInput = "{currency:-9.2}";

                // The detail button and the info button are toggled as opposites: the detail
                // button is enabled only in detailed mode, and the info button is visible only in
                // simple mode.
                btnEinkommenDetailVI.Enabled = true;
                btnEinkommenInfoVI.Visible = false;
            }
            else
            {
                jahresbruttoeinkommenVI.ReadOnly = false;
                jahresbruttoeinkommenVI.TabStop = true;

                jahresbruttoeinkommenVI.MaskInput = "{currency:9.2}";

                btnEinkommenDetailVI.Enabled = false;
                btnEinkommenInfoVI.Visible = true;
            }

            // The net income mask is refreshed here only; fillPartnerDaten does not refresh it.
            detailmaskeSozialversicherung1.setData(VIPA.VI);
            detailmaskeNettoEinkommen1.setData();

            // Baseline taken after the value is set, so it holds the displayed figure: the sum in
            // detailed mode, the work income otherwise.
            if (mFirstStart)
            {
                mEinkommenVI = jahresbruttoeinkommenVI.Value;
            }
        }

        /// <summary>
        /// Counts how many of the six income sources have a positive amount. The result is true if
        /// the stored flag is already set or more than one source is positive. For example, only
        /// Bruttogehalt 40000 gives c = 1, which is false unless the flag was already true. Zero or
        /// negative amounts are never counted.
        /// </summary>
        private bool isEinkommenDetailliert(VIPA vipa)
        {
            int c = 0;
            if (Kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert() > 0)
            {
                c++;
            }
            if (Kunde.getPerson(vipa).getEinnahmen().getMiniJobGehalt().getBetragswert() > 0)
            {
                c++;
            }
            if (Kunde.getPerson(vipa).getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getBetragswert() > 0)
            {
                c++;
            }
            if (Kunde.getPerson(vipa).getEinnahmen().getWeitereEinnahmen().getBetragswert() > 0)
            {
                c++;
            }
            if (Kunde.getPerson(vipa).getEinnahmen().getHeutigeMieteinnahmen().getBetragswert() > 0)
            {
                c++;
            }
            if (Kunde.getPerson(vipa).getEinnahmen().getZinseinnahmen().getBetragswert() > 0)
            {
                c++;
            }

            return (Kunde.getPerson(vipa).getEinnahmen().isEinkommenDetailliert() || (c > 1));

        }

        /// <summary>
        /// The calculator button is hidden in detailed mode and for SELBSTAENDIGER, which has no
        /// calculator. It is shown for every other Berufsgruppe, MINIJOBGEHALT included.
        /// </summary>
        protected void setBerechnenButtonKunde()
        {
            // Einkommenspauschale deaktivieren oder nicht
            if (!Kunde.getInteressent().getEinnahmen().isEinkommenDetailliert())
            {
                if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGER)
                {   // kein expliziter Einkommensrechner
                    this.btnViBruttoAktJahr.Visible = false;
                }
                else if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.MINIJOBGEHALT)
                {
                    this.btnViBruttoAktJahr.Visible = true;
                }
                else
                    btnViBruttoAktJahr.Visible = true;
            }
            else
            {
                this.btnViBruttoAktJahr.Visible = false;
            }
        }

        /// <summary>
        /// Same visibility rule as setBerechnenButtonKunde, applied to the Ehegatte and
        /// btnPABruttoAktJahr.
        /// </summary>
        protected void setBerechnenButtonEhepartner()
        {
            if (!Kunde.getEhegatte().getEinnahmen().isEinkommenDetailliert())
            {
                if (Kunde.getEhegatte().getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGER)
                {
                    this.btnPABruttoAktJahr.Visible = false;
                }
                else if (Kunde.getEhegatte().getBerufsgruppe() == Berufsgruppe.MINIJOBGEHALT)
                {
                    this.btnPABruttoAktJahr.Visible = true;
                }
                else
                    btnPABruttoAktJahr.Visible = true;
            }
            else
            {
                this.btnPABruttoAktJahr.Visible = false;
            }
        }

        /// <summary>
        /// Mirrors fillKundenDaten for the Ehegatte, except that it does not refresh
        /// detailmaskeNettoEinkommen1.
        /// </summary>
        protected virtual void fillPartnerDaten()
        {
            rdbEinkommenDetailPAJa.Checked = Kunde.getEhegatte().getEinnahmen().isEinkommenDetailliert();
            rdbEinkommenDetailPANein.Checked = !Kunde.getEhegatte().getEinnahmen().isEinkommenDetailliert();

            lblJahresBruttoPA.Text = ModulEinkommen.getTextArbeitseinkommen(Kunde.getEhegatte().getBerufsgruppe()) + " p.a.";
            jahresbruttoeinkommenPA.Value = ModulEinkommen.getArbeitseinkommenAktuellesJahr(Kunde, VIPA.PA, false);

            if (Kunde.getEhegatte().getEinnahmen().isEinkommenDetailliert())
            {
                lblJahresBruttoPA.Text = "Jahresbruttoeinkommen";
                jahresbruttoeinkommenPA.Value = ModulEinkommen.getSummeEinnahmenAktuellesJahr(Kunde.getEhegatte());
                // --> Textboxen sperren, damit man aktuelles Nettoeinkommen folgern aus den einzelnen Einkommen	
                jahresbruttoeinkommenPA.TabStop = false;
                jahresbruttoeinkommenPA.ReadOnly = true;

                jahresbruttoeinkommenPA.MaskInput = "{currency:-9.2}";

                btnEinkommenDetailPA.Enabled = true;
                btnEinkommenInfoPA.Visible = false;
            }
            else
            {
                jahresbruttoeinkommenPA.TabStop = true;
                jahresbruttoeinkommenPA.ReadOnly = false;

                jahresbruttoeinkommenPA.MaskInput = "{currency:9.2}";

                btnEinkommenDetailPA.Enabled = false;
                btnEinkommenInfoPA.Visible = true;
            }

            detailmaskeSozialversicherung2.setData(VIPA.PA);

            if (mFirstStart)
            {
                mEinkommenPA = jahresbruttoeinkommenPA.Value;
            }
        }

        /// <summary>
        /// Returns a new ValidationErgebnis without adding anything, so this control reports no
        /// findings of its own.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            ValidationErgebnis result;

            result = new ValidationErgebnis();

            return result;
        }

        /// <summary>
        /// Ignored in detailed mode, where the box is a read-only sum. Otherwise
        /// ModulEinkommen.setEinkommen stores the entry, and its return value is put back into the
        /// box.
        /// </summary>
        protected virtual void jahresbruttoeinkommenVI_Validated(object sender, EventArgs e)
        {
            if (Kunde.getInteressent().getEinnahmen().isEinkommenDetailliert())
            {
                return;
            }

            jahresbruttoeinkommenVI.Value = ModulEinkommen.setEinkommen(Kunde.getInteressent(), jahresbruttoeinkommenVI.Value, false);
            // For example, a baseline of 50000 and an entry of 60000 differ, so the GGF check
            // runs. Re-entering 50000 skips it.
            if (mEinkommenVI != jahresbruttoeinkommenVI.Value)
            {
                showGGFSetting(VIPA.VI);
            }
        }

        protected virtual void jahresbruttoeinkommenPA_Validated(object sender, EventArgs e)
        {
            if (Kunde.getEhegatte().getEinnahmen().isEinkommenDetailliert())
            {
                return;
            }

            jahresbruttoeinkommenPA.Value = ModulEinkommen.setEinkommen(Kunde.getEhegatte(), jahresbruttoeinkommenPA.Value, false);
            if (mEinkommenPA != jahresbruttoeinkommenPA.Value)
            {
                showGGFSetting(VIPA.PA);
            }
        }

        /// <summary>
        /// Returns at once if GGF data has already been confirmed. Otherwise it continues only if
        /// the chosen person is GESELLSCHAFTERGESCHAEFTSFUEHRER. Any value other than VIPA.VI is
        /// treated as the partner.
        /// </summary>
        protected virtual void showGGFSetting(Enum vipa)
        {
            bool showGGF = false;

            if (Kunde.isHasSetGGF())
            {
                return;
            }

            if (vipa.Equals(VIPA.VI))
            {
                if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.GESELLSCHAFTERGESCHAEFTSFUEHRER)
                {
                    showGGF = true;
                }
            }
            else
            {
                if (Kunde.getEhegatte().getBerufsgruppe() == Berufsgruppe.GESELLSCHAFTERGESCHAEFTSFUEHRER)
                {
                    showGGF = true;
                }
            }

            if (!showGGF)
            {
                return;
            }

            // vor dausführen des Vorsorge-Rechners, Infobox anzeigen, 
            // da der Mandant in der Infobox erfährt, warum er den Rechner benutzen muss
            showGGFInfo();
        }

        /// <summary>
        /// The info box opens before the calculator. The customer is marked only when the
        /// calculator returns OK, so after a cancel the step repeats on the next qualifying change.
        /// </summary>
        protected virtual void showGGFInfo()
        {
            openInfoBox("InfoEinkommenGGFKuerzungen", "Kürzungen GGF", "Kürzungen GGF", "Weiter zu \"Steuern\"");


            VorsorgeaufwendungenRechner dlg = new VorsorgeaufwendungenRechner();
            DialogResult result = dlg.ShowDialog(this);
            if (result == System.Windows.Forms.DialogResult.OK)
            {
                Kunde.setHasSetGGF(true);
            }
        }

        /// <summary>
        /// Chooses the calculator by the Interessent's Berufsgruppe. The dialog is prefilled from
        /// the stored income, and values are written back only on OK. SELBSTAENDIGER returns with
        /// no dialog, and any Berufsgruppe not matched falls through to BruttogehaltRechner.
        /// </summary>
        protected void btnVIBruttoAktJahr_Click(object sender, EventArgs e)
        {
            DialogResult result;

            if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGER)
            {
                return;
            }
            else if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.MINIJOBGEHALT)
            {
                MinijobGehaltRechner dlg = new MinijobGehaltRechner();
                dlg.AnzahlMonatsGehaelter = Kunde.getInteressent().getEinnahmen().getMiniJobGehalt().getAnzahlMonatsGehaelter();
                dlg.MinijobGehaltProJahr = Kunde.getInteressent().getEinnahmen().getMiniJobGehalt().getBetragswert();
                result = dlg.ShowDialog(this);
                if (result == System.Windows.Forms.DialogResult.OK)
                {
                    Kunde.getInteressent().getEinnahmen().getMiniJobGehalt().setBetragswert(dlg.MinijobGehaltProJahr);
                    Kunde.getInteressent().getEinnahmen().getMiniJobGehalt().setAnzahlMonatsGehaelter(dlg.AnzahlMonatsGehaelter);
                }
            }
            else if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.WEITEREEINNAHMEN)
            {
                WeitereEinnahmenRechner dlg = new WeitereEinnahmenRechner();
                dlg.AnzahlMonatsGehaelter = Kunde.getInteressent().getEinnahmen().getWeitereEinnahmen().getAnzahlMonatsGehaelter();
                dlg.SteuerpflichtigerAnteil = Kunde.getInteressent().getEinnahmen().getWeitereEinnahmen().getSteuerpflichtigerAnteil();
                dlg.WeitereEinnahmenProJahr = Kunde.getInteressent().getEinnahmen().getWeitereEinnahmen().getBetragswert();
                result = dlg.ShowDialog(this);
                if (result == System.Windows.Forms.DialogResult.OK)
                {
                    Kunde.getInteressent().getEinnahmen().getWeitereEinnahmen().setSteuerpflichtigerAnteil(dlg.SteuerpflichtigerAnteil);
                    Kunde.getInteressent().getEinnahmen().getWeitereEinnahmen().setBetragswert(dlg.WeitereEinnahmenProJahr);
                    Kunde.getInteressent().getEinnahmen().getWeitereEinnahmen().setAnzahlMonatsGehaelter(dlg.AnzahlMonatsGehaelter);
                }
            }
            else
            {
                BruttogehaltRechner dlg = new BruttogehaltRechner();

                dlg.AnzahlMonatsGehaelter = Kunde.getInteressent().getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter();
                dlg.BruttoGehaltProJahr = Kunde.getInteressent().getEinnahmen().getBruttogehalt().getBetragswert();
                dlg.Gehaltssteigerung = Kunde.getInteressent().getEinnahmen().getBruttogehalt().getGehaltssteigerung();
                dlg.BeruflicheWerbungskosten = Kunde.getInteressent().getEinnahmen().getBruttogehalt().getWerbungskosten();

                result = dlg.ShowDialog(this);
                if (result == System.Windows.Forms.DialogResult.OK)
                {
                    Kunde.getInteressent().getEinnahmen().getBruttogehalt().setWerbungskosten(dlg.BeruflicheWerbungskosten);
                    Kunde.getInteressent().getEinnahmen().getBruttogehalt().setGehaltssteigerung(dlg.Gehaltssteigerung);
                    Kunde.getInteressent().getEinnahmen().getBruttogehalt().setBetragswert(dlg.BruttoGehaltProJahr);
                    Kunde.getInteressent().getEinnahmen().getBruttogehalt().setAnzahlMonatsGehaelter(dlg.AnzahlMonatsGehaelter);
                }
            }
        }

        /// <summary>
        /// Same dispatch as btnVIBruttoAktJahr_Click, run against the Ehegatte's stored income.
        /// </summary>
        protected void btnPABruttoAktJahr_Click(object sender, EventArgs e)
        {
            DialogResult result;

            if (Kunde.getEhegatte().getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGER)
            {
                return;
            }
            else if (Kunde.getEhegatte().getBerufsgruppe() == Berufsgruppe.MINIJOBGEHALT)
            {
                MinijobGehaltRechner dlg = new MinijobGehaltRechner();
                dlg.AnzahlMonatsGehaelter = Kunde.getEhegatte().getEinnahmen().getMiniJobGehalt().getAnzahlMonatsGehaelter();
                dlg.MinijobGehaltProJahr = Kunde.getEhegatte().getEinnahmen().getMiniJobGehalt().getBetragswert();
                result = dlg.ShowDialog(this);
                if (result == System.Windows.Forms.DialogResult.OK)
                {
                    Kunde.getEhegatte().getEinnahmen().getMiniJobGehalt().setBetragswert(dlg.MinijobGehaltProJahr);
                    Kunde.getEhegatte().getEinnahmen().getMiniJobGehalt().setAnzahlMonatsGehaelter(dlg.AnzahlMonatsGehaelter);
                }
            }
            else if (Kunde.getEhegatte().getBerufsgruppe() == Berufsgruppe.WEITEREEINNAHMEN)
            {

                WeitereEinnahmenRechner dlg = new WeitereEinnahmenRechner();
                dlg.AnzahlMonatsGehaelter = Kunde.getEhegatte().getEinnahmen().getWeitereEinnahmen().getAnzahlMonatsGehaelter();
                dlg.SteuerpflichtigerAnteil = Kunde.getEhegatte().getEinnahmen().getWeitereEinnahmen().getSteuerpflichtigerAnteil();
                dlg.WeitereEinnahmenProJahr = Kunde.getEhegatte().getEinnahmen().getWeitereEinnahmen().getBetragswert();
                result = dlg.ShowDialog(this);
                if (result == System.Windows.Forms.DialogResult.OK)
                {
                    Kunde.getEhegatte().getEinnahmen().getWeitereEinnahmen().setBetragswert(dlg.WeitereEinnahmenProJahr);
                    Kunde.getEhegatte().getEinnahmen().getWeitereEinnahmen().setSteuerpflichtigerAnteil(dlg.SteuerpflichtigerAnteil);
                    Kunde.getEhegatte().getEinnahmen().getWeitereEinnahmen().setAnzahlMonatsGehaelter(dlg.AnzahlMonatsGehaelter);
                }
            }
            else
            {

                BruttogehaltRechner dlg = new BruttogehaltRechner();
                dlg.AnzahlMonatsGehaelter = Kunde.getEhegatte().getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter();
                dlg.Gehaltssteigerung = Kunde.getEhegatte().getEinnahmen().getBruttogehalt().getGehaltssteigerung();
                dlg.BruttoGehaltProJahr = Kunde.getEhegatte().getEinnahmen().getBruttogehalt().getBetragswert();
                dlg.BeruflicheWerbungskosten = Kunde.getEhegatte().getEinnahmen().getBruttogehalt().getWerbungskosten();

                result = dlg.ShowDialog(this);
                if (result == System.Windows.Forms.DialogResult.OK)
                {
                    Kunde.getEhegatte().getEinnahmen().getBruttogehalt().setWerbungskosten(dlg.BeruflicheWerbungskosten);
                    Kunde.getEhegatte().getEinnahmen().getBruttogehalt().setGehaltssteigerung(dlg.Gehaltssteigerung);
                    Kunde.getEhegatte().getEinnahmen().getBruttogehalt().setBetragswert(dlg.BruttoGehaltProJahr);
                    Kunde.getEhegatte().getEinnahmen().getBruttogehalt().setAnzahlMonatsGehaelter(dlg.AnzahlMonatsGehaelter);
                }
            }
        }

        /// <summary>
        /// A null Berufsgruppe matches none of the comparisons, so it falls through to the
        /// Bruttogehalt info text.
        /// </summary>
        protected void showInfoBoxEinkommen(Berufsgruppe? berufsgruppe)
        {
            if (berufsgruppe == Berufsgruppe.SELBSTAENDIGER)
            {
                openInfoBox("InfoEinkommenSelbstaendigeEinkuenfte", "Selbständige Einkünfte", "Info Einkommen");
            }
            else if (berufsgruppe == Berufsgruppe.MINIJOBGEHALT)
            {
                openInfoBox("InfoEinkommenMinijobgehalt", "Minijobgehalt", "Info Einkommen");
            }
            else if (berufsgruppe == Berufsgruppe.WEITEREEINNAHMEN)
            {
                openInfoBox("InfoEinkommenEinnahmenProJahr", "Einnahmen pro Jahr", "Info Einkommen");
            }
            else
            {
                openInfoBox("InfoEinkommenBruttogehalt", "Bruttogehalt aktuell", "Info Einkommen");
            }
        }

        protected void btnEinkommenInfoVI_Click(object sender, EventArgs e)
        {
            showInfoBoxEinkommen(Kunde.getInteressent().getBerufsgruppe());
        }

        protected void btnEinkommenInfoPA_Click(object sender, EventArgs e)
        {
            showInfoBoxEinkommen(Kunde.getEhegatte().getBerufsgruppe());
        }

        /// <summary>
        /// Puts initial focus on the Interessent's gross income box.
        /// </summary>
        protected virtual void Einkommen_Load(object sender, EventArgs e)
        {
            ActiveControl = jahresbruttoeinkommenVI;
        }


        /// <summary>
        /// Repaints the whole control after every resize.
        /// </summary>
        private void Einkommen_SizeChanged(object sender, EventArgs e)
        {
            Refresh();
        }

        /// <summary>
        /// The dialog receives the Einnahmen object itself. The GGF check runs after the dialog
        /// closes, whatever result it returned.
        /// </summary>
        private void btnEinkommenDetailVI_Click(object sender, EventArgs e)
        {
            DetailEinkommenErfassung dlg = new DetailEinkommenErfassung(Kunde.getInteressent().getEinnahmen());
            dlg.lblTitel.Text = "Einkommen Interessent";
            dlg.ShowDialog(this);

            showGGFSetting(VIPA.VI);
        }

        private void btnEinkommenDetailPA_Click(object sender, EventArgs e)
        {
            DetailEinkommenErfassung dlg = new DetailEinkommenErfassung(Kunde.getEhegatte().getEinnahmen());
            dlg.lblTitel.Text = "Einkommen Partner";
            dlg.ShowDialog(this);

            showGGFSetting(VIPA.PA);
        }

        /// <summary>
        /// Writes the radio state straight into the detailed flag. Choosing nein unchecks Ja, which
        /// raises this handler and clears the flag, because the nein button has no handler of its
        /// own.
        /// </summary>
        private void rdbEinkommenDetailVIJa_CheckedChanged(object sender, EventArgs e)
        {
            Kunde.getInteressent().getEinnahmen().setEinkommenDetailliert(rdbEinkommenDetailVIJa.Checked);

            // The detail dialog opens only on a switch to ja after the first start. During the
            // initial fill only the flag is set.
            if (rdbEinkommenDetailVIJa.Checked && !mFirstStart)
            {
                // Called with a null sender, which the handler does not read.
                btnEinkommenDetailVI_Click(null, new EventArgs());
            }
        }

        private void rdbEinkommenDetailPAJa_CheckedChanged(object sender, EventArgs e)
        {
            Kunde.getEhegatte().getEinnahmen().setEinkommenDetailliert(rdbEinkommenDetailPAJa.Checked);

            if (rdbEinkommenDetailPAJa.Checked && !mFirstStart)
            {
                btnEinkommenDetailPA_Click(null, new EventArgs());
            }
        }

        /// <summary>Clean up any resources being used.</summary>
        protected override void Dispose(bool disposing)
        {
            // The container owns the two flow layout managers created in InitializeComponent, so
            // disposing it releases them as well.
            if (disposing && components != null)
            {
                components.Dispose();
            }

            if (disposing)
            {
                // Detaches the Validated handlers before base disposal, so no handler reads Kunde
                // while the control is being torn down.
                jahresbruttoeinkommenVI.Validated -= new System.EventHandler(jahresbruttoeinkommenVI_Validated);
                jahresbruttoeinkommenPA.Validated -= new System.EventHandler(jahresbruttoeinkommenPA_Validated);
            }
            base.Dispose(disposing);
        }
    }
}
