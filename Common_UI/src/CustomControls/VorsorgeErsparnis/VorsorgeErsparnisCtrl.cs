/*
 * Shows the tax savings from pension contributions. fillGUI builds an input from Kunde, runs
 * SteuerersparnisService and fills the read-only currency fields in two columns: a per-month value
 * for the current year and a total up to retirement. It also sets the checkboxes from the scenario
 * and draws a bar chart. Every checkbox, combo and dialog handler first writes to the customer
 * model or opens a modal window, then calls fillGUI, which recomputes the whole screen. The
 * updating flag keeps those handlers from starting a nested refresh while fillGUI is itself
 * setting control values.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using ZaldeNor.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Base;
using Common_Base.Charting.ChartUtil;
using ZaldeNor.Steuerersparnis.Output;
using Common_UI.ApplicationFrames;
using Common_Core.Zusatzinfos;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_UI.Vorsorgeaufwendungen;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Util;

namespace Common_UI.CustomControls.VorsorgeErsparnis {
    public partial class VorsorgeErsparnisCtrl : UIBasisControl {
        /// <summary>
        /// Re-entry guard for fillGUI. Setting cbRentenbeginn.Value and the Checked properties
        /// inside fillGUI raises ValueChanged and CheckedChanged. Those handlers call fillGUI
        /// again, and the nested call returns at once while this flag is true.
        /// </summary>
        private bool updating;

        /// <summary>
        /// When no application context exists, the constructor returns early. The static chart
        /// events are then not subscribed and no data is loaded.
        /// </summary>
        public VorsorgeErsparnisCtrl() {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

            // Bei Start aus dem Designer heraus sind ApplicationContext und InterviewManager nicht verfuegbar
            if (AppContextProvider.getApplicationContext() == null) {
                return;
            }
            // ChartFactory events are static, so this control hears them from any chart the
            // factory raises them for. Both handlers only hide this control's tooltip.
            ChartFactory.RaiseMouseEnter += new EventHandler(ChartFactory_RaiseMouseEnter);
            ChartFactory.RaiseMouseLeave += new EventHandler(ChartFactory_RaiseMouseLeave);
            fillGUI();
        }

        /// <summary>
        /// Rebuilds every value on the screen from the current state of Kunde. Nothing is cached
        /// between calls.
        /// </summary>
        public override void fillGUI() {
            if (updating) {
                return;
            }
            updating = true;

            // Service output is recomputed on each call, so changes a handler made to the model
            // just before are included.
            IInputSteuerersparnis input = new InputSteuerersparnis(Kunde);
            SteuerersparnisService service = new SteuerersparnisService(input);
            IOutputSteuerersparnis output = service.getOutputSteuerersparnis();

            // Rentenbeginn

            int minRentenbeginnalter = Math.Max(
                Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);

            // The minimum age is the larger of the program minimum and the customer's age by year
            // difference plus one. For example, with a year difference of 54 and a program minimum
            // of 60, the list starts at 60.
            int maxRentenbeginnalter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

            // The list is refilled on each call and the range is inclusive. If the minimum exceeds
            // the maximum, the list stays empty.
            cbRentenbeginn.Items.Clear();
            for (int i = minRentenbeginnalter; i <= maxRentenbeginnalter; i++) {
                this.cbRentenbeginn.Items.Add(i);
            }
            cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIP);
            // evtl. Aufruf vor Erfassung oder weil VIP-Laufzeit und Beiträge auf 0 gesetzt wurden bzw. Produkt invisibel
            if (cbRentenbeginn.Value == null) {
                // Falls back to the program maximum. That age is the last item of the list just
                // filled, so the second read can select it.
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIP);
            }

            //Alterssicherung
            String alterssicherungType = "gesetzl. Alterssicherung";
            // "gesetzl. Rentenversicherung" is chosen only when a single customer, or both
            // spouses, have Pflichtversorgung.PRV. Otherwise the generic wording stays.
            if (Kunde.isVerheiratet()) {
                if (Kunde.getInteressent().getPflichtversorgung() == Pflichtversorgung.PRV &&
                    Kunde.getEhegatte().getPflichtversorgung() == Pflichtversorgung.PRV)
                    alterssicherungType = "gesetzl. Rentenversicherung";
            }
            else if (Kunde.getInteressent().getPflichtversorgung() == Pflichtversorgung.PRV) {
                alterssicherungType = "gesetzl. Rentenversicherung";
            }


            // Steuerersparnis 
            chkSteuerersparnisAltEinkG.Text = string.Format("Steuerersparnis aus Beiträgen zur {0} (AltEinkG)", alterssicherungType);
            // These assignments fire the CheckedChanged handlers. They write the same value back,
            // and their fillGUI call is stopped by the updating guard.
            chkSteuerersparnisAltEinkG.Checked = Kunde.getSzenario().getSteuerErsparnis().isBeruecksichtigungSteuerersparnisAltEinkG();
            chkSteuerersparnisBEntlG.Checked = Kunde.getSzenario().getSteuerErsparnis().isBeruecksichtigungSteuerersparnisKVPVBeitraege();
            chkBelastung.Checked = Kunde.getSzenario().getSteuerErsparnis().isBeruecksichtigungBelastungErhoehungGKV();

            // Each pair of amount fields is enabled only while its checkbox is ticked. The values
            // are still filled either way.
            naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.Enabled = chkSteuerersparnisAltEinkG.Checked;
            naSteuerersparnisAlterseinkuenftegesetzGesamt.Enabled = chkSteuerersparnisAltEinkG.Checked;
            naSteuerersparnisKVPVBeitraegeAktuellesJahr.Enabled = chkSteuerersparnisBEntlG.Checked;
            naSteuerersparnisKVPVBeitraegeGesamt.Enabled = chkSteuerersparnisBEntlG.Checked;
            naBelastungErhoehungGKVAktuellesJahr.Enabled = chkBelastung.Checked;
            naBelastungErhoehungGKVGesamt.Enabled = chkBelastung.Checked;

            // Current-year column: the yearly amount at the calculation date divided by 12. For
            // example, 1200 per year shows as 100.
            naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.Value = ListHelper.getJahresWertBetragDatum(output.getSteuerersparnisAlterseinkuenftegesetzRelevant(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum()) / 12;
            naSteuerersparnisAlterseinkuenftegesetzGesamt.Value = output.getSteuerersparnisAlterseinkuenftegesetzGesamtRelevant();


            naSteuerersparnisKVPVBeitraegeAktuellesJahr.Value = ListHelper.getJahresWertBetragDatum(output.getSteuerersparnisKVPVBeitraege(), AppContextProvider.getApplicationContext().getBerechnungsdatum()) / 12;
            naSteuerersparnisKVPVBeitraegeGesamt.Value = output.getSteuerersparnisKVPVBeitraegeGesamt();

            naBelastungErhoehungGKVAktuellesJahr.Value = ListHelper.getJahresWertBetragDatum(output.getBelastungErhoehungGKV(), AppContextProvider.getApplicationContext().getBerechnungsdatum()) / 12;
            naBelastungErhoehungGKVGesamt.Value = output.getBelastungErhoehungGKVGesamt();

            naGesamtersparnisAktuellesJahr.Value = ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(), AppContextProvider.getApplicationContext().getBerechnungsdatum()) / 12;
            naGesamtersparnisGesamt.Value = output.getGesamtersparnisGesamt();
            // Chart

            bool belastungGroessereErsparnis = true; ;
            // The flag stays true only when KV/PV savings are considered and the GKV burden does
            // not exceed the KV/PV saving. For example, a burden of 30 against a saving of 40
            // keeps it true.
            if (!Kunde.getSzenario().getSteuerErsparnis().isBeruecksichtigungSteuerersparnisKVPVBeitraege() ||
                naBelastungErhoehungGKVAktuellesJahr.Value > naSteuerersparnisKVPVBeitraegeAktuellesJahr.Value)
                belastungGroessereErsparnis = false;


            // The chart uses the series after the GKV burden is taken off. The overall maximum
            // from SteuerersparnisUtil is passed as the last argument.
            tChart1.Chart = ChartFactory.createBarChartErsparnisVER(output.getSteuerersparnisAlterseinkuenftegesetzNachBelastungGKV(), output.getSteuerersparnisKVPVBeitraegeNachBelastungGKV(), output.getBelastungErhoehungGKVRelevant(), belastungGroessereErsparnis, SteuerersparnisUtil.getMaxGesamtErsparnis(Kunde));
            tChart1.Refresh();

            updating = false;
        }

        /// <summary>
        /// After the modal dialog closes, the screen is refilled so that anything the dialog
        /// changed in the model is shown.
        /// </summary>
        private void btnLebenserwartung_Click(object sender, EventArgs e) {
            ErfassungLebenserwartung erfassung_LS = new ErfassungLebenserwartung(true);
            erfassung_LS.ShowDialog();
            fillGUI();
        }

        /// <summary>
        /// Null occurs while the list is being refilled, so nothing is written then.
        /// </summary>
        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e) {
            if (cbRentenbeginn.Value == null) {
                return;
            }
            Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);
            // A married spouse's retirement age follows the customer's VIP age, unless it was
            // changed separately.
            if (Kunde.isVerheiratet() && !Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert()) {
                Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VIP));
            }

            fillGUI();
        }

        /// <summary>
        /// Opens the contribution screen for ALTEINKG with the calculation year. It differs from
        /// detailBEntlG_Click only in the second constructor flag and the title.
        /// </summary>
        private void detailAltEinkG_Click(object sender, EventArgs e) {
            VorsorgeaufwendungenScreenNeu vvsn = new VorsorgeaufwendungenScreenNeu(new InputVorsorgeaufwendungen(Kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.ALTEINKG, VorsorgeaufwendungenVarianten.BesondereVorsorgeaufwendungen, null, null), false, true, null);
            vvsn.Titel = VorsorgeaufwendungenTexte.varTitelSER();
            vvsn.ShowDialog(this);
            fillGUI();
        }

        /// <summary>
        /// While the dialog is open, the static chart events are unsubscribed, so they do not reach
        /// this control. Removal works with a new delegate because delegates with the same target
        /// and method compare equal.
        /// </summary>
        private void btnGesetzlicheRente_Click(object sender, EventArgs e) {
            ChartFactory.RaiseMouseEnter -= new EventHandler(ChartFactory_RaiseMouseEnter);
            ChartFactory.RaiseMouseLeave -= new EventHandler(ChartFactory_RaiseMouseLeave);
            InfoGesetzlicheRente ig = new InfoGesetzlicheRente();
            ig.ShowDialog();
            ChartFactory.RaiseMouseEnter += new EventHandler(ChartFactory_RaiseMouseEnter);
            ChartFactory.RaiseMouseLeave += new EventHandler(ChartFactory_RaiseMouseLeave);
        
            fillGUI();
        }

        private void detailBEntlG_Click(object sender, EventArgs e) {
            VorsorgeaufwendungenScreenNeu vvsn = new VorsorgeaufwendungenScreenNeu(new InputVorsorgeaufwendungen(Kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.ALTEINKG, VorsorgeaufwendungenVarianten.BesondereVorsorgeaufwendungen, null, null), true, true, null);
            vvsn.Titel = VorsorgeaufwendungenTexte.varTitel();
            vvsn.ShowDialog(this);
            fillGUI();
        }

        /// <summary>
        /// Shows the GKV rate values in an info window, then refills the screen.
        /// </summary>
        private void btnKVPVBeitrag_Click(object sender, EventArgs e) {
            DatenDetailInfoBeitragssaetzeGKV ddigkv = new DatenDetailInfoBeitragssaetzeGKV();
            InfoEntwicklungGKV infoEntwicklungGKV = new InfoEntwicklungGKV(ddigkv.getListGKVValues());
            infoEntwicklungGKV.ShowDialog();
            fillGUI();
        }

        /// <summary>
        /// Opens the info box identified by this key, with its title and caption.
        /// </summary>
        private void infoErhoehungGKV_Click(object sender, EventArgs e) {
            openInfoBox("InfoErhoehungAllgemeinerBeitragssatz", "Erhöhung Allgemeiner Beitragssatz", "Informationen");
        }

        /// <summary>
        /// Each checkbox handler stores its choice in the scenario's SteuerErsparnis and then
        /// recomputes the screen.
        /// </summary>
        private void chkSteuerersparnisAltEinkG_CheckedChanged(object sender, EventArgs e) {
            Kunde.getSzenario().getSteuerErsparnis().setBeruecksichtigungSteuerersparnisAltEinkG(chkSteuerersparnisAltEinkG.Checked);
            fillGUI();
        }

        private void chkSteuerersparnisBEntlG_CheckedChanged(object sender, EventArgs e) {
            Kunde.getSzenario().getSteuerErsparnis().setBeruecksichtigungSteuerersparnisKVPVBeitraege(chkSteuerersparnisBEntlG.Checked);
            fillGUI();
        }

        private void chkBelastung_CheckedChanged(object sender, EventArgs e) {
            Kunde.getSzenario().getSteuerErsparnis().setBeruecksichtigungBelastungErhoehungGKV(chkBelastung.Checked);
            fillGUI();
        }


        #region ChartFactory_RaiseMouseEvent
        /// <summary>
        /// The chart may already be disposed when a static ChartFactory event arrives, so it is
        /// checked first.
        /// </summary>
        private void ChartFactory_RaiseMouseLeave(object sender, EventArgs e) {
            if (tChart1.IsDisposed == false)
                this.toolTip1.Hide(tChart1);
        }

        /// <summary>
        /// Entering the chart also hides the tooltip, the same as leaving it.
        /// </summary>
        private void ChartFactory_RaiseMouseEnter(object sender, EventArgs e) {
            if (tChart1.IsDisposed == false)
                this.toolTip1.Hide(tChart1);
        }
        #endregion

        /// <summary>
        /// Public entry point that refreshes the screen through fillGUI.
        /// </summary>
        public void setData() {
            fillGUI();
        }

    }
}
