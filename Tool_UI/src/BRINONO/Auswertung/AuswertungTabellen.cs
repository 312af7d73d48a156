/*
 * Fills the evaluation-table options of the customer's scenario and pairs them with the check
 * editors created by InitializeComponent. customInitialization first writes product-specific
 * captions into the recommended-product entries. It then sets their Visible and Selected flags
 * from the recommendation state of each provision path, hides the STEUERERSPARNIS entry, and
 * decides whether the VERSORGUNGSLUECKE_NACHUMSETZUNG entry is shown. Only after all of that does
 * it pass each editor with its entry to setBindings, so every entry is already updated when it
 * gets there. Entries are fetched by string key from the scenario's table data, and the same keys
 * are used both for the updates and for the bindings.
 */
using System.Windows.Forms;
using Common_UI.Auswertung;
using Tool_Core.BRINONO.Model.SzenarioDaten;
using Common_Core.Model.SzenarioDaten;

namespace Tool_UI.BRINONO.Auswertung
{
    public partial class AuswertungTabellen : AuswertungTabellenBase
    {
        /// <summary>
        /// Creates the layout: two panels docked into their group boxes, each stacked vertically by
        /// its own flow layout manager with a 4-pixel gap. One panel holds the nine editors for the
        /// retirement-situation tables and the other holds the thirteen editors for the recommended
        /// products.
        /// </summary>
        public AuswertungTabellen()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs the base setup first and then the scenario-specific setup. It reads Kunde
        /// throughout, so a customer with a scenario must be available when this hook is called.
        /// </summary>
        protected override void customInitialization()
        {
            base.customInitialization();

            // The cast assumes the customer's scenario is an BRINONOSzenario. Any other scenario type
            // throws InvalidCastException here, before any table state is touched.
            BRINONOSzenario szenario = ((BRINONOSzenario)Kunde.getSzenario());

            Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getProdukt() + " - Ansparphase";
            Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getProdukt() + " - Leistungsphase";

            // The BAV II entries are built the same way from the UKDZ path, so the two BAV row
            // pairs can carry different product names.
            Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().getProdukt() + " - Ansparphase";
            Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().getProdukt() + " - Leistungsphase";

            // The Basisrente, KlassischeRente and Riester entries follow the same caption pattern.
            // Captions are written even for paths that the checks below then hide.
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getProdukt() + " - Ansparphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getProdukt() + " - Leistungsphase";

            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProdukt() + " - Ansparphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProdukt() + " - Leistungsphase";

            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().getProdukt() + " - Ansparphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().getProdukt() + " - Leistungsphase";

            // For each annuity path, its two entries are visible exactly when the path is not
            // ignored.
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore();

            // Ignored paths also clear Selected, so a hidden entry cannot remain selected. When
            // the path is not ignored, Selected keeps whatever value it already had.
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Selected = false;
            }

            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isIgnore();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isIgnore();
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isIgnore())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Selected = false;
            }

            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore();
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Selected = false;
            }

            // The capital entries use a different test from the annuity paths. They are shown only
            // when the AktienFonds path is selected (isSelektiert), not merely when it is not
            // ignored, and they are deselected otherwise.
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_ANSPARPHASE").Visible = szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_LEISTUNGSPHASE").Visible = szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert();
            if (!szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_ANSPARPHASE").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_LEISTUNGSPHASE").Selected = false;
            }

            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore() || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore() || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore() || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore() || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore();
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore() && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore() && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Selected = false;
            }

            // BAV II applies the same any-active rule to the Direktzusage and Unterstuetzungskasse
            // paths, and it is deselected only when both are ignored.
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore() || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore() || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore();
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore() && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Selected = false;
            }

            // The STEUERERSPARNIS entry is hidden regardless of the scenario. This line changes
            // only its visibility.
            Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("STEUERERSPARNIS").Visible = false;

            // The gap-after-implementation entry is hidden only when nothing at all is
            // recommended: all eight annuity and BAV paths are ignored and the AktienFonds path is
            // not selected. A single active path of any kind is enough to show it.
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore()
            && szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isIgnore()
            && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore()
            && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore()
            && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore()
            && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore()
            && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore()
            && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore()
            && !szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert())
            {
                // Both flags are cleared, so the entry is neither displayed nor left selected.
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG").Selected = false;
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG").Visible = false;

            }
            else
            {
                // Only visibility is set here. Selected keeps its current value, so this branch
                // never turns the entry back on.
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG").Visible = true;
            }

            // Binding starts only after all the Text, Visible and Selected updates above, so each
            // entry reaches setBindings in its final state for this scenario. These
            // retirement-situation entries, apart from VERSORGUNGSLUECKE_NACHUMSETZUNG, are not
            // modified by this method.
            this.setBindings(this.chkSchicht1, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_EINS"));
            this.setBindings(this.chkSchicht2, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_ZWEI"));
            this.setBindings(this.chkSchicht3, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_DREI"));
            this.setBindings(this.chkNettoversorgung, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("NETTOVERSORGUNG_ALTER"));
            this.setBindings(this.chkVersorgungsluecke, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_ALTER"));
            this.setBindings(this.chkKrankenPflegeversicherung, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("KRANKENPFLEGEVERSICHERUNG"));
            this.setBindings(this.chkVersteuerndesEinkommen, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("ZU_VERSTEUERNDES_EINKOMMEN"));
            this.setBindings(this.chkSteuerlastImAlter, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("STEUERLAST_ALTER"));
            AuswertungDataObjekt versLueckeNachUmsetzungData = Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG");
            this.setBindings(this.chkVersLueckeNachUmsetzung, versLueckeNachUmsetzungData);

            // Each recommended-product editor is paired with the entry whose key matches its
            // designer name.
            this.setBindings(chkBasisrenteAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE"));
            this.setBindings(chkBasisrenteLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE"));

            this.setBindings(chkBAVAnsparphase_DVPKPF, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I"));
            this.setBindings(chkBAVLeistungsphase_DVPKPF, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I"));

            this.setBindings(chkBAVAnsparphase_UKDZ, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II"));
            this.setBindings(chkBAVLeistungsphase_UKDZ, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II"));

            this.setBindings(chkRiesterAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE"));
            this.setBindings(chkRiesterLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE"));

            this.setBindings(chkPrivateAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE"));
            AuswertungDataObjekt privateRenteLeistung = Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE");
            this.setBindings(chkPrivateLeistungsphase, privateRenteLeistung);
            
            // The STEUERERSPARNIS editor is passed to setBindings like the others, even though its
            // entry was set invisible above.
            this.setBindings(chkSteuerErsparnisEffekt, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("STEUERERSPARNIS"));


            // The capital editors are bound last. Their entries' Visible and Selected values come
            // from the AktienFonds selection check earlier in this method.
            this.setBindings(chkKapitalAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_ANSPARPHASE"));
            this.setBindings(chkKapitalLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_LEISTUNGSPHASE"));
            
        }
    }
}
