/*
 * Lets the user edit per-customer copies of a Berechnungsparameter's Renditen, asset allocation
 * and WohnRiester settings on five tabs, and writes them back only when OK is pressed. The
 * parameter constructor reads UI settings from ConfigManager to decide which tabs and whether the
 * hint label are shown. OnLoad and the Berechnungsparameter setter both call fillGUI, which hands
 * cloned sub-objects of the parameter to the tab controls. btnOk_Click merges the results: it
 * takes the Renditen from the insurance tab as the base, overwrites the BAV variant fields and the
 * investment fund fields from the other two Renditen tabs, and stores asset allocation and
 * WohnRiester only when config enables their tabs. Cancel closes without writing anything back.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Basisdaten.AssetAllocations;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Dialog, der den Benutzer im Rahmen der der Altersvorsorgeberechnung die Möglichkeit gibt,
    /// individuelle kundenspezifische Einstellungen für die Renditen eines Rentenproduktes,
    /// eines Kapitalproduktes und Sparkonten vorzunehmen. 
    /// </summary>
    public class KundenSpezifischeEinstellungen : UIDetailmasken
    {
        /// <summary>
        /// Readonly flag read once from the UI settings in the parameter constructor and passed to
        /// the investment fund control on every fillGUI call. It stays false when only the default
        /// constructor runs, or when the parameter constructor returns early because no application
        /// context exists.
        /// </summary>
        private readonly bool showAllKapital;
        /// <summary>
        /// The parameter object this dialog edits. fillGUI only reads from it and clones the parts
        /// it hands to the controls. btnOk_Click is the only place that writes into it. It is null
        /// after the default constructor until the Berechnungsparameter property is set.
        /// </summary>
        private Berechnungsparameter berechnungsparameter;
        /// <summary>
        /// Container for designer components, disposed in Dispose. InitializeComponent never
        /// assigns it, so it can be null when Dispose runs, and the null check there is needed.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Hint label above the tab control. Its visibility comes from isKuSpezEinst_ShowHinweis in
        /// the parameter constructor, and it otherwise keeps the designer's default.
        /// </summary>
        private UltraLabel label1;
        /// <summary>
        /// Tab page hosting wohnRiester1. The tab itself is shown or hidden through the key
        /// "utabWohnRiester" according to isVorEinst_ShowWohnRiester.
        /// </summary>
        private UltraTabPageControl utabWohnRiester;
        /// <summary>
        /// Edits a clone of the parameter's WohnRiester settings. Its WohnRiesterParameter is
        /// written back in btnOk_Click only when isVorEinst_ShowWohnRiester is true at click time.
        /// </summary>
        private Common_UI.Einstellungen.WohnRiester.WohnRiester wohnRiester1;
        /// <summary>
        /// Tab page hosting assetAllocation1. It is shown or hidden through the key
        /// "utabAssetAllocation" according to isKuSpezEinst_ShowAsset.
        /// </summary>
        private UltraTabPageControl utabAssetAllocation;
        /// <summary>
        /// Holds the asset allocation being edited in AssetAllocationItem. The designer sets that
        /// property to null, so the default constructor replaces it with a new AssetAllocation
        /// before fillGUI swaps in a clone of the parameter's allocation.
        /// </summary>
        private Common_UI.Einstellungen.AssetAllocations.AssetAllocation assetAllocation1;

        /// <summary>
        /// Tab page hosting the investment fund control. Its tab key "utabRenditenKapital" is
        /// toggled by isKuSpezEinst_ShowRenditenKapital.
        /// </summary>
        private UltraTabPageControl utabRenditenKapital;
        /// <summary>
        /// Receives only the Kapitalprodukte part of the shared Renditen clone. On OK, btnOk_Click
        /// copies back four fields of each of its three funds and the two Entnahmeplan values,
        /// regardless of whether the tab was visible.
        /// </summary>
        private Common_UI.Einstellungen.Renditen.RenditenInvestmentfonds renditenInvestmentfonds1;
        /// <summary>
        /// Tab page hosting the BAV returns control. Its tab key "utabRenditenBAV" is toggled by
        /// isKuSpezEinst_ShowBAVDetails.
        /// </summary>
        private UltraTabPageControl utabRenditenBAV;
        /// <summary>
        /// Receives the same Renditen clone as renditenVersorgungswege1. btnOk_Click takes only
        /// four fields for each of the six variants of five BAV channels from it.
        /// </summary>
        private Common_UI.Einstellungen.Renditen.RenditenVersorgungswegeBAV renditenVersorgungswegeBAV1;
        /// <summary>
        /// Tab page hosting the insurance returns control. Its tab key
        /// "utabRenditenVersorgungswege" is toggled by isVorEinst_ShowRenditen.
        /// </summary>
        private UltraTabPageControl utabRenditenVersorgungswege;
        /// <summary>
        /// Its getRenditen result becomes the base Renditen when OK is pressed. Every field that
        /// the BAV and fund tabs do not overwrite comes from here.
        /// </summary>
        private Common_UI.Einstellungen.Renditen.RenditenVersorgungswege renditenVersorgungswege1;
        /// <summary>
        /// Shared controls page of the tab control. InitializeComponent places no controls on it.
        /// </summary>
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        /// <summary>
        /// Protected, so derived dialogs can reach the tab control. Tabs are looked up by the Key
        /// strings set in InitializeComponent, and the parameter constructor depends on those keys
        /// matching exactly.
        /// </summary>
        protected UltraTabControl utabCtrlVoreinstellungen;

        /// <summary>      
        /// Standardkonstruktor für den Dialog.
        /// </summary>
        public KundenSpezifischeEinstellungen()
        {
            // Creates all child controls first. Every later statement in both constructors relies
            // on them existing.
            this.InitializeComponent();

            // In design mode the data setup and key registration below are skipped, so the
            // designer only shows the layout.
            if (this.DesignMode)
            {
                return;
            }

            // InitializeComponent leaves AssetAllocationItem null. Giving the control an empty
            // AssetAllocation here means it holds an item from construction on, even before
            // fillGUI replaces it with the parameter's cloned allocation.
            this.assetAllocation1.AssetAllocationItem = new AssetAllocation();

            // Hooks up key handling from the base class for this form, at a point where all child
            // controls already exist.
            this.registerKeyEventHandler(this);
        }

        /// <summary>      
        /// Konstruktor, der alle übergebenen Parameter setzt.
        /// </summary>
        /// <param name="parameter">Der zu überarbeitende Berechnungsparameter.</param>
        public KundenSpezifischeEinstellungen(Berechnungsparameter parameter)
            : this()
        {
            // Without an application context, the dialog keeps its designer defaults.
            // berechnungsparameter remains null, showAllKapital stays false, and the hint label
            // and all five tabs keep their designer visibility, because the config is never read.
            if (AppContextProvider.getApplicationContext() == null)
            {
                // Wenn die Config noch nicht geladen wurde
                return;
            }

            // Stored without a null check. OnLoad later passes control to fillGUI, which reads
            // from this object immediately, so a usable parameter is expected here.
            this.berechnungsparameter = parameter;

            // Read once into the readonly field. From here the value reaches the fund tab on each
            // fillGUI call, so config changes after construction do not affect it.
            this.showAllKapital = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKuSpezEinst_ShowAllKapital();
            // Hides or shows the hint label. No other code in the dialog changes its visibility.
            this.label1.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKuSpezEinst_ShowHinweis();
            // Each tab is addressed by the Key set in InitializeComponent. btnOk_Click rereads
            // this asset flag to decide whether the allocation is written back. As an example, if
            // the flag is false, the tab is hidden, setAssetAllocation is skipped, and the
            // parameter keeps its previous allocation.
            utabCtrlVoreinstellungen.Tabs["utabAssetAllocation"].Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKuSpezEinst_ShowAsset();
            // Only hides the fund tab. btnOk_Click has no matching check, so the fund values
            // loaded by fillGUI are still copied back on OK.
            utabCtrlVoreinstellungen.Tabs["utabRenditenKapital"].Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKuSpezEinst_ShowRenditenKapital();
            // Only hides the BAV tab. Its variant values are still copied back unconditionally in
            // btnOk_Click.
            utabCtrlVoreinstellungen.Tabs["utabRenditenBAV"].Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKuSpezEinst_ShowBAVDetails();
            // This and the next flag come from the VorEinst group of settings, unlike the
            // KuSpezEinst flags above. btnOk_Click rereads this one before writing the WohnRiester
            // parameter back.
            utabCtrlVoreinstellungen.Tabs["utabWohnRiester"].Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowWohnRiester();
            // Hiding this tab does not stop btnOk_Click from using the control's getRenditen
            // result as the base Renditen.
            utabCtrlVoreinstellungen.Tabs["utabRenditenVersorgungswege"].Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowRenditen();
        }

        /// <summary>
        /// Fills the controls before base.OnLoad, so the base load handling runs against populated
        /// tabs. If the Berechnungsparameter setter was also used before the form loads, fillGUI
        /// runs twice, and this second call reloads every tab from the same parameter.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            // Must come before base.OnLoad so the tab controls hold data when the base class
            // finishes loading.
            this.fillGUI();
            base.OnLoad(e);
        }

        /// <summary>
        /// Benutzen Sie diese Eigenschaft, um die kundenspezifische Einstellungen anzuzeigen
        /// </summary>
        /// <returns>Berechnungsparameter.</returns>
        public Berechnungsparameter Berechnungsparameter
        {
            // Returns the same object the dialog edits. After OK it contains the merged values;
            // after Cancel it is unchanged.
            get { return this.berechnungsparameter; }
            // Setting a new parameter refreshes every tab immediately through fillGUI and discards
            // any unsaved edits in the controls. The value must not be null, because fillGUI reads
            // from it at once.
            set
            {
                this.berechnungsparameter = value;
                // Reloads all tabs from the new parameter, using the config values current at this
                // moment for number of returns, product variant and read-only state.
                this.fillGUI();
            }
        }

        /// <summary>
        /// Die kundenspezifischen Einstellungen aus dem aktuellen Berechnungsparameter werden angezeigt
        /// </summary>
        private void fillGUI()
        {
            // One clone of the Renditen feeds all three Renditen tabs, so they start from
            // identical values. Because of the clone, edits stay away from berechnungsparameter
            // until btnOk_Click, as far as Clone separates the nested objects.
            Renditen renditen = (Renditen)berechnungsparameter.getRenditen().Clone();
            // Clones the asset allocation as well, replacing the empty item the default
            // constructor set. A cancelled dialog therefore leaves the parameter's allocation as
            // it was.
            this.assetAllocation1.AssetAllocationItem = (AssetAllocation)this.berechnungsparameter.getAssetAllocation().Clone();
            // The insurance tab gets the whole Renditen clone, plus the configured number of
            // returns, the product variant and the read-only flag from the UI settings.
            this.renditenVersorgungswege1.setValues(renditen, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getAnzahlRenditen(), ConfigManager.getInstance().getApplicationSettings().getUiSettings().getProduktvariante(), ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowEinstellungReadOnly());
            // The fund tab gets only the Kapitalprodukte part of the same clone, together with
            // showAllKapital and the read-only flag.
            this.renditenInvestmentfonds1.setValues(renditen.getKapitalprodukteParameter(), this.showAllKapital, ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowEinstellungReadOnly());
            // The BAV tab gets the same clone and number of returns as the insurance tab, but no
            // product variant.
            this.renditenVersorgungswegeBAV1.setValues(renditen, ConfigManager.getInstance().getApplicationSettings().getUiSettings().getAnzahlRenditen(), ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowEinstellungReadOnly());

            // WohnRiester is cloned separately and does not share anything with the Renditen clone
            // handed out above.
            this.wohnRiester1.WohnRiesterParameter = (WohnRiesterParameter)this.berechnungsparameter.getWohnRiester().Clone();
        }

        /// <summary>
        /// Merges the edited values into berechnungsparameter and closes the form. Order matters
        /// here. The insurance tab's Renditen is stored first and used as the base, then BAV and
        /// fund fields are overwritten on top of it, so those two tabs win for the fields they own.
        /// For example, if the insurance tab returns BAV_PK variant 3 with a Bruttorendite of 4 and
        /// the BAV tab holds 5, the stored value is 5.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Set before the writes so the caller sees OK once the form closes. On a form shown
            // with ShowDialog, setting DialogResult also ends the dialog after this handler
            // returns.
            this.DialogResult = DialogResult.OK;
            // Reads the asset flag from config again rather than from tab visibility. When it is
            // false, the hidden tab's allocation is discarded.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKuSpezEinst_ShowAsset())
            {
                // Stores the control's current item, which is the clone made in fillGUI with any
                // user edits applied.
                this.berechnungsparameter.setAssetAllocation(this.assetAllocation1.AssetAllocationItem);
            }

            // Same pattern as the asset flag: the WohnRiester clone is only kept when the flag is
            // set at click time.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowWohnRiester())
            {
                this.berechnungsparameter.setWohnRiester(this.wohnRiester1.WohnRiesterParameter);
            }

            // The insurance tab's Renditen replaces the parameter's Renditen as a whole. Any field
            // not overwritten below keeps the value from this tab, including the other fields of
            // the BAV variants.
            this.berechnungsparameter.setRenditen(this.renditenVersorgungswege1.getRenditen());
            // Reads the just-stored object back, so the following writes go onto the Renditen the
            // parameter now holds.
            Renditen renditen = this.berechnungsparameter.getRenditen();

                // DV block. For each of the six variants, Bruttorendite, Verwaltungskosten,
                // Abschlusskosten and Verteilung are taken from the BAV tab. The same pattern
                // repeats for PK, PF, UK and DZ, giving 5 × 4 × 6 = 120 assignments. Each line
                // calls renditenVersorgungswegeBAV1.getRenditen() again, so it must return the
                // same values on every call.
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante6().getBruttorendite());

                // Verwaltungskosten for DV variants 1 to 6, read from and written to the same
                // variant numbers as the Bruttorendite lines.
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante6().getVerwaltungskosten());

                // Abschlusskosten for DV variants 1 to 6. Variant numbers map one to one between
                // the BAV tab and the target.
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante6().getAbschlusskosten());

                // Verteilung for DV variants 1 to 6, the last of the four fields copied per
                // variant.
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante6().getVerteilung());

                // PK channel, with the same four fields and six variants as DV. Each variant
                // number maps to the same variant number in the target.
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante6().getBruttorendite());

                // PK Verwaltungskosten, variants 1 to 6.
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante6().getVerwaltungskosten());

                // PK Abschlusskosten, variants 1 to 6.
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante6().getAbschlusskosten());

                // PK Verteilung, variants 1 to 6.
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante6().getVerteilung());

                // PF channel, with the same four fields and six variants, overriding what the
                // insurance tab returned for PF.
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante6().getBruttorendite());

                renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante6().getVerwaltungskosten());

                // PF Abschlusskosten, variants 1 to 6.
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante6().getAbschlusskosten());

                renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante6().getVerteilung());

                // UK channel, with the same four fields and six variants.
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante6().getBruttorendite());

                renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante6().getVerwaltungskosten());

                // UK Abschlusskosten, variants 1 to 6.
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante6().getAbschlusskosten());

                renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante6().getVerteilung());

                // DZ channel, the fifth and last BAV channel copied, with the same four fields and
                // six variants.
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getBruttorendite());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().setBruttorendite(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante6().getBruttorendite());

                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getVerwaltungskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().setVerwaltungskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante6().getVerwaltungskosten());

                // DZ Abschlusskosten, variants 1 to 6.
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getAbschlusskosten());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().setAbschlusskosten(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante6().getAbschlusskosten());

                // DZ Verteilung. After this line all 120 BAV values reflect the BAV tab.
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getVerteilung());
                renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().setVerteilung(this.renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante6().getVerteilung());

            // Fund 1: Ausgabeaufschlag, Bruttorendite, SteuerpflichtigAnteil and the ThesErtrag
            // flag come from the fund tab's KapitalprodukteParameter and override the insurance
            // tab's values. There is no config check, so this also happens when
            // isKuSpezEinst_ShowRenditenKapital hid the tab; the values are then the ones fillGUI
            // loaded.
            renditen.getKapitalprodukteParameter().getInvestmentfonds1().setAusgabeaufschlag(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds1().getAusgabeaufschlag());
            renditen.getKapitalprodukteParameter().getInvestmentfonds1().setBruttorendite(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds1().getBruttorendite());
            renditen.getKapitalprodukteParameter().getInvestmentfonds1().setSteuerpflichtigAnteil(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds1().getSteuerpflichtigAnteil());
            renditen.getKapitalprodukteParameter().getInvestmentfonds1().setThesErtrag(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds1().isThesErtrag());
            
            // Fund 2, with the same four fields as fund 1 and the same source and target.
            renditen.getKapitalprodukteParameter().getInvestmentfonds2().setAusgabeaufschlag(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds2().getAusgabeaufschlag());
            renditen.getKapitalprodukteParameter().getInvestmentfonds2().setBruttorendite(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds2().getBruttorendite());
            renditen.getKapitalprodukteParameter().getInvestmentfonds2().setSteuerpflichtigAnteil(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds2().getSteuerpflichtigAnteil());
            renditen.getKapitalprodukteParameter().getInvestmentfonds2().setThesErtrag(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds2().isThesErtrag());
            
            // Fund 3, the last of the three funds. Fund fields beyond these four keep the
            // insurance tab's values.
            renditen.getKapitalprodukteParameter().getInvestmentfonds3().setAusgabeaufschlag(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds3().getAusgabeaufschlag());
            renditen.getKapitalprodukteParameter().getInvestmentfonds3().setBruttorendite(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds3().getBruttorendite());
            renditen.getKapitalprodukteParameter().getInvestmentfonds3().setSteuerpflichtigAnteil(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds3().getSteuerpflichtigAnteil());
            renditen.getKapitalprodukteParameter().getInvestmentfonds3().setThesErtrag(this.renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds3().isThesErtrag());
            
            // The two Entnahmeplan values sit on KapitalprodukteParameter itself rather than on a
            // single fund. They are copied from the fund tab as well.
            renditen.getKapitalprodukteParameter().setAusgabeaufschlagSatzEntnahmeplan(this.renditenInvestmentfonds1.KapitalprodukteParameter.getAusgabeaufschlagSatzEntnahmeplan());
            renditen.getKapitalprodukteParameter().setBruttorenditeEntnahmeplan(this.renditenInvestmentfonds1.KapitalprodukteParameter.getBruttorenditeEntnahmeplan());
            
            
            // Stores the merged object back explicitly, so the edits are kept even if getRenditen
            // hands out an object other than the stored one.
            this.berechnungsparameter.setRenditen(renditen);
            // Closes only after every write above has run.
            this.Close();
        }

        /// <summary>
        /// Discards all edits. Only the clones held by the controls were changed, so
        /// berechnungsparameter stays as it was.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Lets the caller tell a cancelled dialog from a confirmed one after the form closes.
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Releases the designer component container before the base class disposes the form and
        /// its child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Components are only disposed on explicit disposal, not when Dispose is reached with
            // false.
            if (disposing)
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }

            // Always runs, so the base form releases its own resources and child controls in both
            // disposal modes.
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        ///  Required method for Designer support - do not modify 
        ///  the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab utabWohnRiester = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab utabRenditenBAV = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab utabRenditenKapital = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab utabAssetAllocation = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab utabRenditenVersorgungswege = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.utabWohnRiester = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.wohnRiester1 = new Common_UI.Einstellungen.WohnRiester.WohnRiester();
            this.utabAssetAllocation = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.assetAllocation1 = new Common_UI.Einstellungen.AssetAllocations.AssetAllocation();
            this.utabRenditenKapital = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.renditenInvestmentfonds1 = new Common_UI.Einstellungen.Renditen.RenditenInvestmentfonds();
            this.utabRenditenBAV = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.renditenVersorgungswegeBAV1 = new Common_UI.Einstellungen.Renditen.RenditenVersorgungswegeBAV();
            this.utabRenditenVersorgungswege = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.renditenVersorgungswege1 = new Common_UI.Einstellungen.Renditen.RenditenVersorgungswege();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.utabCtrlVoreinstellungen = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.pnlHeader.SuspendLayout();
            this.utabWohnRiester.SuspendLayout();
            this.utabAssetAllocation.SuspendLayout();
            this.utabRenditenKapital.SuspendLayout();
            this.utabRenditenBAV.SuspendLayout();
            this.utabRenditenVersorgungswege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlVoreinstellungen)).BeginInit();
            this.utabCtrlVoreinstellungen.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(958, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(162, 13);
            this.lblTitel.Text = "Kundenspezifische Einstellungen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(495, 587);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(369, 587);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(10, 42);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(682, 13);
            this.label1.TabIndex = 7;
            this.label1.Text = "Info: Hier können Sie kundenspezifische Einstellungen vorgeben, die sich nur auf " +
    "die Berechnungen des vorliegenden Kundenfalles auswirken.";
            // 
            // utabWohnRiester
            // 
            this.utabWohnRiester.Controls.Add(this.wohnRiester1);
            this.utabWohnRiester.Location = new System.Drawing.Point(-10000, -10000);
            this.utabWohnRiester.Name = "utabWohnRiester";
            this.utabWohnRiester.Size = new System.Drawing.Size(943, 491);
            // 
            // wohnRiester1
            // 
            this.wohnRiester1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.wohnRiester1.Location = new System.Drawing.Point(3, 3);
            this.wohnRiester1.Name = "wohnRiester1";
            this.wohnRiester1.Size = new System.Drawing.Size(461, 283);
            this.wohnRiester1.Style = null;
            this.wohnRiester1.TabIndex = 0;
            // 
            // utabAssetAllocation
            // 
            this.utabAssetAllocation.Controls.Add(this.assetAllocation1);
            this.utabAssetAllocation.Location = new System.Drawing.Point(-10000, -10000);
            this.utabAssetAllocation.Name = "utabAssetAllocation";
            this.utabAssetAllocation.Size = new System.Drawing.Size(943, 491);
            // 
            // assetAllocation1
            // 
            this.assetAllocation1.AssetAllocationItem = null;
            this.assetAllocation1.Location = new System.Drawing.Point(3, 3);
            this.assetAllocation1.Name = "assetAllocation1";
            this.assetAllocation1.Size = new System.Drawing.Size(785, 302);
            this.assetAllocation1.Style = null;
            this.assetAllocation1.TabIndex = 0;
            // 
            // utabRenditenKapital
            // 
            this.utabRenditenKapital.Controls.Add(this.renditenInvestmentfonds1);
            this.utabRenditenKapital.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRenditenKapital.Name = "utabRenditenKapital";
            this.utabRenditenKapital.Size = new System.Drawing.Size(943, 491);
            // 
            // renditenInvestmentfonds1
            // 
            this.renditenInvestmentfonds1.Location = new System.Drawing.Point(3, 3);
            this.renditenInvestmentfonds1.Name = "renditenInvestmentfonds1";
            this.renditenInvestmentfonds1.Size = new System.Drawing.Size(926, 429);
            this.renditenInvestmentfonds1.Style = null;
            this.renditenInvestmentfonds1.TabIndex = 0;
            // 
            // utabRenditenBAV
            // 
            this.utabRenditenBAV.Controls.Add(this.renditenVersorgungswegeBAV1);
            this.utabRenditenBAV.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRenditenBAV.Name = "utabRenditenBAV";
            this.utabRenditenBAV.Size = new System.Drawing.Size(943, 491);
            // 
            // renditenVersorgungswegeBAV1
            // 
            this.renditenVersorgungswegeBAV1.Location = new System.Drawing.Point(3, 2);
            this.renditenVersorgungswegeBAV1.Name = "renditenVersorgungswegeBAV1";
            this.renditenVersorgungswegeBAV1.Size = new System.Drawing.Size(937, 483);
            this.renditenVersorgungswegeBAV1.Style = null;
            this.renditenVersorgungswegeBAV1.TabIndex = 0;
            // 
            // utabRenditenVersorgungswege
            // 
            this.utabRenditenVersorgungswege.Controls.Add(this.renditenVersorgungswege1);
            this.utabRenditenVersorgungswege.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRenditenVersorgungswege.Name = "utabRenditenVersorgungswege";
            this.utabRenditenVersorgungswege.Size = new System.Drawing.Size(943, 491);
            // 
            // renditenVersorgungswege1
            // 
            this.renditenVersorgungswege1.Location = new System.Drawing.Point(3, 3);
            this.renditenVersorgungswege1.Name = "renditenVersorgungswege1";
            this.renditenVersorgungswege1.Size = new System.Drawing.Size(935, 483);
            this.renditenVersorgungswege1.Style = null;
            this.renditenVersorgungswege1.TabIndex = 0;
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(943, 491);
            // 
            // utabCtrlVoreinstellungen
            // 
            this.utabCtrlVoreinstellungen.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabRenditenVersorgungswege);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabRenditenBAV);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabRenditenKapital);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabAssetAllocation);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabWohnRiester);
            this.utabCtrlVoreinstellungen.Location = new System.Drawing.Point(10, 65);
            this.utabCtrlVoreinstellungen.Name = "utabCtrlVoreinstellungen";
            this.utabCtrlVoreinstellungen.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.utabCtrlVoreinstellungen.Size = new System.Drawing.Size(947, 517);
            this.utabCtrlVoreinstellungen.TabIndex = 32;
            utabRenditenVersorgungswege.Key = "utabRenditenVersorgungswege";
            utabRenditenVersorgungswege.TabPage = this.utabRenditenVersorgungswege;
            utabRenditenVersorgungswege.Text = "Renditen Versicherungen";
            utabRenditenBAV.Key = "utabRenditenBAV";
            utabRenditenBAV.TabPage = this.utabRenditenBAV;
            utabRenditenBAV.Text = "Renditen betr. Altersversorgung";
            utabRenditenKapital.Key = "utabRenditenKapital";
            utabRenditenKapital.TabPage = this.utabRenditenKapital;
            utabRenditenKapital.Text = "Renditen Investmentfonds";
            utabAssetAllocation.Key = "utabAssetAllocation";
            utabAssetAllocation.TabPage = this.utabAssetAllocation;
            utabAssetAllocation.Text = "Asset Allocation";
            utabWohnRiester.Key = "utabWohnRiester";
            utabWohnRiester.TabPage = this.utabWohnRiester;
            utabWohnRiester.Text = "Bausparfinanzierung";
            this.utabCtrlVoreinstellungen.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            utabRenditenVersorgungswege,
            utabRenditenBAV,
            utabRenditenKapital,
            utabAssetAllocation,
            utabWohnRiester});
            // 
            // KundenSpezifischeEinstellungen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(958, 616);
            this.Controls.Add(this.utabCtrlVoreinstellungen);
            this.Controls.Add(this.label1);
            this.Name = "KundenSpezifischeEinstellungen";
            this.Text = "AltersvorsorgePLANER";
            this.Titel = "Kundenspezifische Einstellungen";
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.utabCtrlVoreinstellungen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.utabWohnRiester.ResumeLayout(false);
            this.utabAssetAllocation.ResumeLayout(false);
            this.utabRenditenKapital.ResumeLayout(false);
            this.utabRenditenBAV.ResumeLayout(false);
            this.utabRenditenVersorgungswege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlVoreinstellungen)).EndInit();
            this.utabCtrlVoreinstellungen.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
