/*
 * Builds a panel of checkboxes for selecting evaluation table entries, in two groups: the
 * retirement-income situation and the recommended pension products. Each group is laid out as a
 * vertical list by its own flow layout manager. The designer code creates the controls and adds
 * them to group boxes inherited from the base class. customInitialization then reads the
 * scenario's product recommendations and writes text, visibility and selection onto table entries
 * looked up by string key. Only after that does it bind each checkbox to its entry through
 * setBindings. Product entries whose recommendation paths are all ignored, or not selected, are
 * hidden and deselected.
 */
using Common_Core.Model.SzenarioDaten;
using Tool_Core.DRAMEVAN.Model.Szenariodaten;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win.UltraWinEditors;

namespace Tool_UI.DRAMEVAN.Auswertung
{
	/// <summary>
	/// Specialises the shared evaluation-table panel: the base supplies the group boxes, the button
	/// and setBindings, and this class fills the groups and adapts the entries to this scenario
	/// type.
	/// </summary>
	public class AuswertungTabellen : Common_UI.Auswertung.AuswertungTabellenBase
	{
		/// <summary>
		/// Owns the two flow layout managers, which are created with this container, so disposing
		/// it in Dispose releases them.
		/// </summary>
		private System.ComponentModel.IContainer components;
        /// <summary>
        /// This field and the eight after it sit in flowLayoutPanel3 inside grpVersorgungsAlter;
        /// each is bound to a getAnalyseVersorgungssituationAlter entry.
        /// </summary>
        private UltraCheckEditor chkSteuerlastImAlter;
        private UltraCheckEditor chkVersteuerndesEinkommen;
        private UltraCheckEditor chkKrankenPflegeversicherung;
        private UltraCheckEditor chkVersorgungsluecke;
        private UltraCheckEditor chkNettoversorgung;
        private UltraCheckEditor chkSchicht3;
        private UltraCheckEditor chkSchicht2;
        private UltraCheckEditor chkSchicht1;
        /// <summary>
        /// Bound to "VERSORGUNGSLUECKE_NACHUMSETZUNG", the one situation entry whose visibility
        /// depends on the product recommendations.
        /// </summary>
        private UltraCheckEditor chkVersLueckeNachUmsetzung;
        /// <summary>
        /// This field, the eight after it and the two _UKDZ fields sit in flowLayoutPanel2 inside
        /// grpAnalysenVorsorgeprodukte; each is bound to a getAnalyseEmpfohleneVorsorgeProdukte
        /// entry.
        /// </summary>
        private UltraCheckEditor chkRiesterLeistungsphase;
        /// <summary>
        /// Bound to "BAV_ANSPARPHASE I", which is shown while any of the Pensionsfonds,
        /// Pensionskasse or BetrieblicheAltersVorsorge paths is not ignored.
        /// </summary>
        private UltraCheckEditor chkBAVAnsparphase_DVPKPF;
        private UltraCheckEditor chkRiesterAnsparphase;
        private UltraCheckEditor chkBAVLeistungsphase_DVPKPF;
        /// <summary>
        /// Bound to "STEUERERSPARNIS", which customInitialization always marks invisible.
        /// </summary>
        private UltraCheckEditor chkSteuerErsparnisEffekt;
        private UltraCheckEditor chkPrivateLeistungsphase;
        private UltraCheckEditor chkPrivateAnsparphase;
        private UltraCheckEditor chkBasisrenteLeistungsphase;
        private UltraCheckEditor chkBasisrenteAnsparphase;
        /// <summary>
        /// Docked to fill grpAnalysenVorsorgeprodukte and holds the eleven product checkboxes.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        /// <summary>
        /// Docked to fill grpVersorgungsAlter and holds the nine situation checkboxes.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel3;
        /// <summary>
        /// Bound to "BAV_ANSPARPHASE II", which is shown while the Direktzusage or
        /// Unterstuetzungskasse path is not ignored.
        /// </summary>
        private UltraCheckEditor chkBAVAnsparphase_UKDZ;
        private UltraCheckEditor chkBAVLeistungsphase_UKDZ;
        /// <summary>
        /// Stacks flowLayoutPanel3's checkboxes vertically with a 4-pixel gap and a 10-pixel left
        /// margin.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        /// <summary>
        /// Does the same vertical stacking for flowLayoutPanel2's product checkboxes.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;

        /// <summary>
        /// The base constructor runs before InitializeComponent, which adds controls to group boxes
        /// inherited from the base; those groups must already exist at that point.
        /// </summary>
        public AuswertungTabellen()
			: base()
		{
			InitializeComponent();
		}
        /// <summary>
        /// Adapts the table entries to the current recommendation and then binds the checkboxes.
        /// The cast below throws for any scenario that is not a DRAMEVANSzenario.
        /// </summary>
        protected override void customInitialization()
        {
            // Runs first, so every Text, Visible and Selected value written below takes precedence
            // over whatever the base sets for the same entries.
            base.customInitialization();

            // The scenario is cast to DRAMEVANSzenario because the product recommendations are only
            // reached through it; this form assumes an DRAMEVAN scenario and the cast throws otherwise.
            DRAMEVANSzenario szenario = (DRAMEVANSzenario)(this.Kunde.getSzenario());

            this.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getProdukt() + " - Ansparphase";
            this.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegDVPKPF().getProdukt() + " - Leistungsphase";

            // BAV II takes its product name from the separately selected UKDZ path, so the two BAV
            // groups can show different products.
            this.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().getProdukt() + " - Ansparphase";
            this.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Text = szenario.getEmpfehlungRentenProdukte().getAusgewaehltenBAVVersorgungsWegUKDZ().getProdukt() + " - Leistungsphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getProdukt() + " - Ansparphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getProdukt() + " - Leistungsphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProdukt() + " - Ansparphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().getProdukt() + " - Leistungsphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().getProdukt() + " - Ansparphase";
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Text = szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().getProdukt() + " - Leistungsphase";
                                    
            // Both phase entries of a path share one visibility rule. If the Basisrente path is
            // ignored, isIgnore() returns true and both entries become invisible; otherwise both
            // are shown.
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore();
            // A hidden entry is also deselected. Selected is never set back to true here, so a
            // path that is no longer ignored shows its entries with whatever selection they
            // already held.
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
                        
            // The capital entries use the opposite test: they are shown only while the equity-fund
            // path is selected, not while it is not ignored. No checkbox in this panel is bound to
            // them.
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_ANSPARPHASE").Visible = szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_LEISTUNGSPHASE").Visible = szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert();
            if (!szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_ANSPARPHASE").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("KAPITAL_LEISTUNGSPHASE").Selected = false;
            }

            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore()
                                                                                    || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore()
                                                                                    || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore();

            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore()
                                                                                    || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore()
                                                                                    || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore();

            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Selected = false;
            }

            // BAV II follows the same rule over its two paths: it is shown if either is not
            // ignored, and deselected only when both are ignored.
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore()
                                                                                        || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore();
            szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Visible = !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore()
                                                                                        || !szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore();
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore() && szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore())
            {
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Selected = false;
                szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Selected = false;
            }

            // The tax-saving entry is hidden unconditionally. Its Selected value is left
            // untouched, and its checkbox is still bound further down.
            this.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("STEUERERSPARNIS").Visible = false;

            // The gap-after-implementation entry needs at least one recommendation. It is hidden
            // and deselected only when all eight pension paths are ignored and the equity fund is
            // not selected. A single active path, such as Riester alone, makes it visible.
            if (szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().isIgnore() &&
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().isIgnore() &&
                !szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert()) 
            {
                this.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG").Selected = false;
                this.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG").Visible = false;
            }
            else
                this.Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG").Visible = true;

            // Binding comes after all Text, Visible and Selected values have been written. Each
            // checkbox is paired with the entry of the matching key.
            setBindings(chkSchicht1, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_EINS"));
            setBindings(chkSchicht2, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_ZWEI"));
            setBindings(chkSchicht3, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("SCHICHT_DREI"));
            setBindings(chkNettoversorgung, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("NETTOVERSORGUNG_ALTER"));
            setBindings(chkVersorgungsluecke, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_ALTER"));
            setBindings(chkKrankenPflegeversicherung, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("KRANKENPFLEGEVERSICHERUNG"));
            setBindings(chkVersteuerndesEinkommen, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("ZU_VERSTEUERNDES_EINKOMMEN"));
            setBindings(chkSteuerlastImAlter, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("STEUERLAST_ALTER"));
            // The entry is held in a local only to pass it on to setBindings.
            AuswertungDataObjekt analyseVersorgungssituationAlter = Kunde.getSzenario().getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_NACHUMSETZUNG");
            setBindings(chkVersLueckeNachUmsetzung, analyseVersorgungssituationAlter);
            setBindings(chkBasisrenteAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE"));
            // This local is reassigned later to the private-pension entry. It only carries an
            // entry into the following call.
            AuswertungDataObjekt analyseEmpfohleneVorsorgeProdukte = Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE");
            setBindings(chkBasisrenteLeistungsphase, analyseEmpfohleneVorsorgeProdukte);
            setBindings(chkBAVAnsparphase_DVPKPF, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I"));
            setBindings(chkBAVLeistungsphase_DVPKPF, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I"));

            // The BAV II pair is bound right after BAV I, matching their order in the product
            // panel.
            setBindings(chkBAVAnsparphase_UKDZ, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II"));
            setBindings(chkBAVLeistungsphase_UKDZ, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II"));


            setBindings(chkRiesterAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE"));
            setBindings(chkRiesterLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE"));
            setBindings(chkPrivateAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE"));
            analyseEmpfohleneVorsorgeProdukte = Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE");
            setBindings(chkPrivateLeistungsphase, analyseEmpfohleneVorsorgeProdukte);
            // The tax-saving checkbox is bound like the others even though its entry was marked
            // invisible above.
            setBindings(chkSteuerErsparnisEffekt, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("STEUERERSPARNIS"));            
        }
		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Managed components are released only on an explicit dispose; during finalization,
			// only the base cleanup runs.
			if( disposing )
			{
				// components is assigned in InitializeComponent, so the null check matters only if
				// disposal happens before that ran.
				if(components != null)
				{
					components.Dispose();
				}
			}
			// Called last in both paths, so the base releases its own controls after this class's
			// components are gone.
			base.Dispose( disposing );
		}

		#region Vom Komponenten-Designer generierter Code
		/// <summary> 
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode kann nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.chkSteuerlastImAlter = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVersteuerndesEinkommen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkKrankenPflegeversicherung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVersorgungsluecke = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkNettoversorgung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkSchicht3 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkSchicht2 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkSchicht1 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVersLueckeNachUmsetzung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRiesterLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVAnsparphase_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRiesterAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVLeistungsphase_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkSteuerErsparnisEffekt = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPrivateLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPrivateAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrenteLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrenteAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.flowLayoutPanel3 = new Infragistics.Win.Misc.UltraPanel();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.chkBAVAnsparphase_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVLeistungsphase_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).BeginInit();
            this.grpAnalysenVorsorgeprodukte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).BeginInit();
            this.grpVersorgungsAlter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerlastImAlter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersteuerndesEinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKrankenPflegeversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersorgungsluecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkNettoversorgung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersLueckeNachUmsetzung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerErsparnisEffekt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).BeginInit();
            this.flowLayoutPanel3.ClientArea.SuspendLayout();
            this.flowLayoutPanel3.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            this.SuspendLayout();
            // 
            // btnTabellenAnzeigen
            // 
            this.btnTabellenAnzeigen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // grpAnalysenVorsorgeprodukte
            // 
            this.grpAnalysenVorsorgeprodukte.Controls.Add(this.flowLayoutPanel2);
            // 
            // grpVersorgungsAlter
            // 
            this.grpVersorgungsAlter.Controls.Add(this.flowLayoutPanel3);
            // 
            // chkSteuerlastImAlter
            // 
            this.chkSteuerlastImAlter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSteuerlastImAlter.Location = new System.Drawing.Point(10, 165);
            this.chkSteuerlastImAlter.Name = "chkSteuerlastImAlter";
            this.chkSteuerlastImAlter.Size = new System.Drawing.Size(286, 19);
            this.chkSteuerlastImAlter.TabIndex = 15;
            this.chkSteuerlastImAlter.Text = "chkSteuerlastImAlter";
            // 
            // chkVersteuerndesEinkommen
            // 
            this.chkVersteuerndesEinkommen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVersteuerndesEinkommen.Location = new System.Drawing.Point(10, 142);
            this.chkVersteuerndesEinkommen.Name = "chkVersteuerndesEinkommen";
            this.chkVersteuerndesEinkommen.Size = new System.Drawing.Size(286, 19);
            this.chkVersteuerndesEinkommen.TabIndex = 14;
            this.chkVersteuerndesEinkommen.Text = "chkVersteuerndesEinkommen";
            // 
            // chkKrankenPflegeversicherung
            // 
            this.chkKrankenPflegeversicherung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkKrankenPflegeversicherung.Location = new System.Drawing.Point(10, 119);
            this.chkKrankenPflegeversicherung.Name = "chkKrankenPflegeversicherung";
            this.chkKrankenPflegeversicherung.Size = new System.Drawing.Size(286, 19);
            this.chkKrankenPflegeversicherung.TabIndex = 13;
            this.chkKrankenPflegeversicherung.Text = "chkKrankenPflegeversicherung";
            // 
            // chkVersorgungsluecke
            // 
            this.chkVersorgungsluecke.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVersorgungsluecke.Location = new System.Drawing.Point(10, 96);
            this.chkVersorgungsluecke.Name = "chkVersorgungsluecke";
            this.chkVersorgungsluecke.Size = new System.Drawing.Size(286, 19);
            this.chkVersorgungsluecke.TabIndex = 12;
            this.chkVersorgungsluecke.Text = "chkVersorgungsluecke";
            // 
            // chkNettoversorgung
            // 
            this.chkNettoversorgung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkNettoversorgung.Location = new System.Drawing.Point(10, 73);
            this.chkNettoversorgung.Name = "chkNettoversorgung";
            this.chkNettoversorgung.Size = new System.Drawing.Size(286, 19);
            this.chkNettoversorgung.TabIndex = 11;
            this.chkNettoversorgung.Text = "chkNettoversorgung";
            // 
            // chkSchicht3
            // 
            this.chkSchicht3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSchicht3.Location = new System.Drawing.Point(10, 50);
            this.chkSchicht3.Name = "chkSchicht3";
            this.chkSchicht3.Size = new System.Drawing.Size(286, 19);
            this.chkSchicht3.TabIndex = 10;
            this.chkSchicht3.Text = "chkSchicht3";
            // 
            // chkSchicht2
            // 
            this.chkSchicht2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSchicht2.Location = new System.Drawing.Point(10, 27);
            this.chkSchicht2.Name = "chkSchicht2";
            this.chkSchicht2.Size = new System.Drawing.Size(286, 19);
            this.chkSchicht2.TabIndex = 9;
            this.chkSchicht2.Text = "chkSchicht2";
            // 
            // chkSchicht1
            // 
            this.chkSchicht1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSchicht1.Location = new System.Drawing.Point(10, 4);
            this.chkSchicht1.Name = "chkSchicht1";
            this.chkSchicht1.Size = new System.Drawing.Size(286, 19);
            this.chkSchicht1.TabIndex = 8;
            this.chkSchicht1.Text = "chkSchicht1";
            // 
            // chkVersLueckeNachUmsetzung
            // 
            this.chkVersLueckeNachUmsetzung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVersLueckeNachUmsetzung.Location = new System.Drawing.Point(10, 188);
            this.chkVersLueckeNachUmsetzung.Name = "chkVersLueckeNachUmsetzung";
            this.chkVersLueckeNachUmsetzung.Size = new System.Drawing.Size(286, 19);
            this.chkVersLueckeNachUmsetzung.TabIndex = 16;
            this.chkVersLueckeNachUmsetzung.Text = "chkVersLueckeNachUmsetzung";
            // 
            // chkRiesterLeistungsphase
            // 
            this.chkRiesterLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRiesterLeistungsphase.Location = new System.Drawing.Point(10, 165);
            this.chkRiesterLeistungsphase.Name = "chkRiesterLeistungsphase";
            this.chkRiesterLeistungsphase.Size = new System.Drawing.Size(325, 19);
            this.chkRiesterLeistungsphase.TabIndex = 21;
            this.chkRiesterLeistungsphase.Text = "chkRiesterLeistungsphase";
            // 
            // chkBAVAnsparphase_DVPKPF
            // 
            this.chkBAVAnsparphase_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVAnsparphase_DVPKPF.Location = new System.Drawing.Point(10, 50);
            this.chkBAVAnsparphase_DVPKPF.Name = "chkBAVAnsparphase_DVPKPF";
            this.chkBAVAnsparphase_DVPKPF.Size = new System.Drawing.Size(325, 19);
            this.chkBAVAnsparphase_DVPKPF.TabIndex = 18;
            this.chkBAVAnsparphase_DVPKPF.Text = "chkBAVAnsparphase I";
            // 
            // chkRiesterAnsparphase
            // 
            this.chkRiesterAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRiesterAnsparphase.Location = new System.Drawing.Point(10, 142);
            this.chkRiesterAnsparphase.Name = "chkRiesterAnsparphase";
            this.chkRiesterAnsparphase.Size = new System.Drawing.Size(325, 19);
            this.chkRiesterAnsparphase.TabIndex = 20;
            this.chkRiesterAnsparphase.Text = "chkRiesterAnsparphase";
            // 
            // chkBAVLeistungsphase_DVPKPF
            // 
            this.chkBAVLeistungsphase_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVLeistungsphase_DVPKPF.Location = new System.Drawing.Point(10, 73);
            this.chkBAVLeistungsphase_DVPKPF.Name = "chkBAVLeistungsphase_DVPKPF";
            this.chkBAVLeistungsphase_DVPKPF.Size = new System.Drawing.Size(325, 19);
            this.chkBAVLeistungsphase_DVPKPF.TabIndex = 19;
            this.chkBAVLeistungsphase_DVPKPF.Text = "chkBAVLeistungsphase I";
            // 
            // chkSteuerErsparnisEffekt
            // 
            this.chkSteuerErsparnisEffekt.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSteuerErsparnisEffekt.Location = new System.Drawing.Point(10, 234);
            this.chkSteuerErsparnisEffekt.Name = "chkSteuerErsparnisEffekt";
            this.chkSteuerErsparnisEffekt.Size = new System.Drawing.Size(325, 19);
            this.chkSteuerErsparnisEffekt.TabIndex = 24;
            this.chkSteuerErsparnisEffekt.Text = "chkSteuerErsparnisEffekt";
            // 
            // chkPrivateLeistungsphase
            // 
            this.chkPrivateLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateLeistungsphase.Location = new System.Drawing.Point(10, 211);
            this.chkPrivateLeistungsphase.Name = "chkPrivateLeistungsphase";
            this.chkPrivateLeistungsphase.Size = new System.Drawing.Size(325, 19);
            this.chkPrivateLeistungsphase.TabIndex = 23;
            this.chkPrivateLeistungsphase.Text = "chkPrivateLeistungsphase";
            // 
            // chkPrivateAnsparphase
            // 
            this.chkPrivateAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateAnsparphase.Location = new System.Drawing.Point(10, 188);
            this.chkPrivateAnsparphase.Name = "chkPrivateAnsparphase";
            this.chkPrivateAnsparphase.Size = new System.Drawing.Size(325, 19);
            this.chkPrivateAnsparphase.TabIndex = 22;
            this.chkPrivateAnsparphase.Text = "chkPrivateAnsparphase";
            // 
            // chkBasisrenteLeistungsphase
            // 
            this.chkBasisrenteLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBasisrenteLeistungsphase.Location = new System.Drawing.Point(10, 27);
            this.chkBasisrenteLeistungsphase.Name = "chkBasisrenteLeistungsphase";
            this.chkBasisrenteLeistungsphase.Size = new System.Drawing.Size(325, 19);
            this.chkBasisrenteLeistungsphase.TabIndex = 17;
            this.chkBasisrenteLeistungsphase.Text = "chkBasisrenteLeistungsphase";
            // 
            // chkBasisrenteAnsparphase
            // 
            this.chkBasisrenteAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBasisrenteAnsparphase.Location = new System.Drawing.Point(10, 4);
            this.chkBasisrenteAnsparphase.Name = "chkBasisrenteAnsparphase";
            this.chkBasisrenteAnsparphase.Size = new System.Drawing.Size(325, 19);
            this.chkBasisrenteAnsparphase.TabIndex = 16;
            this.chkBasisrenteAnsparphase.Text = "chkBasisrenteAnsparphase";
            // 
            // flowLayoutPanel3
            // 
            // 
            // flowLayoutPanel3.ClientArea
            // 
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkSchicht1);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkSchicht2);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkSchicht3);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkNettoversorgung);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkVersorgungsluecke);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkKrankenPflegeversicherung);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkVersteuerndesEinkommen);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkSteuerlastImAlter);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkVersLueckeNachUmsetzung);
            this.flowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel3.Location = new System.Drawing.Point(3, 16);
            this.flowLayoutPanel3.Name = "flowLayoutPanel3";
            this.flowLayoutPanel3.Padding = new System.Windows.Forms.Padding(20, 20, 0, 0);
            this.flowLayoutPanel3.Size = new System.Drawing.Size(350, 368);
            this.flowLayoutPanel3.TabIndex = 0;
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVAnsparphase_DVPKPF);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVLeistungsphase_DVPKPF);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVAnsparphase_UKDZ);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVLeistungsphase_UKDZ);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRiesterAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRiesterLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkSteuerErsparnisEffekt);
            this.flowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel2.Location = new System.Drawing.Point(3, 16);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Padding = new System.Windows.Forms.Padding(5, 20, 0, 0);
            this.flowLayoutPanel2.Size = new System.Drawing.Size(350, 368);
            this.flowLayoutPanel2.TabIndex = 1;
            // 
            // chkBAVAnsparphase_UKDZ
            // 
            this.chkBAVAnsparphase_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVAnsparphase_UKDZ.Location = new System.Drawing.Point(10, 96);
            this.chkBAVAnsparphase_UKDZ.Name = "chkBAVAnsparphase_UKDZ";
            this.chkBAVAnsparphase_UKDZ.Size = new System.Drawing.Size(325, 19);
            this.chkBAVAnsparphase_UKDZ.TabIndex = 25;
            this.chkBAVAnsparphase_UKDZ.Text = "chkBAVAnsparphase II";
            // 
            // chkBAVLeistungsphase_UKDZ
            // 
            this.chkBAVLeistungsphase_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVLeistungsphase_UKDZ.Location = new System.Drawing.Point(10, 119);
            this.chkBAVLeistungsphase_UKDZ.Name = "chkBAVLeistungsphase_UKDZ";
            this.chkBAVLeistungsphase_UKDZ.Size = new System.Drawing.Size(325, 19);
            this.chkBAVLeistungsphase_UKDZ.TabIndex = 26;
            this.chkBAVLeistungsphase_UKDZ.Text = "chkBAVLeistungsphase II";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel3.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Margins.Left = 10;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.Margins.Left = 10;
            this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            // 
            // AuswertungTabellen
            // 
            this.Name = "AuswertungTabellen";
            this.Size = new System.Drawing.Size(723, 504);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).EndInit();
            this.grpAnalysenVorsorgeprodukte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).EndInit();
            this.grpVersorgungsAlter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerlastImAlter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersteuerndesEinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKrankenPflegeversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersorgungsluecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkNettoversorgung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersLueckeNachUmsetzung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerErsparnisEffekt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).EndInit();
            this.flowLayoutPanel3.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel3.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion
    }
}
