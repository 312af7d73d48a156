/*
 * A window for editing the defaults that apply to new customers, split across six tabs, each
 * holding one child editor control. The constructor reads the UI settings once to decide which
 * tabs, which general-settings panels and which info label are shown, and it caches the
 * showAllKapital flag. OnLoad calls CustomInitialization, which fetches the stored defaults from
 * UserConfigManager into the voreinstellungenNeuKunden field and hands pieces of it to the six
 * editors. The OK handler reads the edited values back from the editors into that same field, puts
 * it into UserConfigManager, stamps the application version on it and saves it. The cancel handler
 * only closes the window.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Einstellungen;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Util;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;


namespace Common_UI.ApplicationFrames
{
    public partial class VoreinstellungenNeuKunden : UIDetailmasken
    {
        /// <summary>
        /// The model being edited. It is assigned only in CustomInitialization, and btnOk_Click
        /// dereferences it without a null check. OK therefore relies on OnLoad having run
        /// CustomInitialization before the user can click.
        /// </summary>
        private Common_Core.Model.Einstellungen.VoreinstellungenNeuKunden voreinstellungenNeuKunden;
        /// <summary>
        /// Cached in the constructor and passed to the fund editor in CustomInitialization. If the
        /// constructor returns early because there is no application context, the field keeps its
        /// default of false.
        /// </summary>
        private readonly bool showAllKapital;

        /// <summary>
        /// Every UI settings lookup in the constructor goes through the ConfigManager singleton.
        /// The tab lookups depend on the Key strings that InitializeComponent assigns, not on the
        /// field names.
        /// </summary>
        public VoreinstellungenNeuKunden()
        {
            // Must come first, because every later statement touches controls that
            // InitializeComponent creates, such as label1, the tab control and
            // allgemeineEinstellungen1.
            InitializeComponent();

            // Without an application context the constructor stops here. The label, the tabs and
            // the panels then keep the visibility set in InitializeComponent, showAllKapital stays
            // false and registerKeyEventHandler is not called.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // The info text about customer-specific overrides is shown or hidden by a single UI
            // setting.
            label1.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowHinweis();

            // Read once here and reused in CustomInitialization. A change to the setting while the
            // window is open has no effect until a new instance is created.
            showAllKapital = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowAllKapital();

            //sichtbarkeit und view
            utabCtrlVoreinstellungen.Tabs["utabAllgemein"].Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowAllgemein();

            // The lookup uses the Key "utabAssetAllocation" from InitializeComponent. The page
            // control field is spelled uTabAssetAllocation, but only the Key matters for
            // Tabs[...]. Renaming a Key in the designer without updating these strings would make
            // the indexer find no tab.
            utabCtrlVoreinstellungen.Tabs["utabAssetAllocation"].Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowAsset();

            // This Key belongs to the tab captioned "Renditen Versicherungen". It is controlled by
            // the ShowRenditen flag, not a flag named after the key.
            utabCtrlVoreinstellungen.Tabs["utabRenditenVersorgungswege"].Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowRenditen();

            // The fund tab is controlled by the ShowRenditenKapital flag.
            utabCtrlVoreinstellungen.Tabs["utabRenditenInvestmentfonds"].Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowRenditenKapital();

            // The BAV returns tab is controlled by the ShowBAVDetails flag.
            utabCtrlVoreinstellungen.Tabs["utabRenditenVersorgungswegeBAV"].Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowBAVDetails();

            // This Key belongs to the tab captioned "Bausparfinanzierung".
            utabCtrlVoreinstellungen.Tabs["utabWohnRiester"].Visible =
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().isVorEinst_ShowWohnRiester();



            //Rentensteigerung, inflation und Gehaltssteigerung
            allgemeineEinstellungen1.pnlRentensteigerung.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowAllgemeinRentensteigerung();
            // These panels are fields of the general-settings control and are toggled directly
            // from here. Each UI flag hides its own panel, independently of the others and of
            // whether the Allgemein tab itself is visible.
            allgemeineEinstellungen1.pnlInflation.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowAllgemeinInflation();
            allgemeineEinstellungen1.pnlSteigerungPrivateKV.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowAllgemeinSteigerungPrivateKV();
            allgemeineEinstellungen1.pnlGehaltssteigerung.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowAllgemeinGehaltssteigerung();

            

            // Reached only when an application context exists, because of the early return above.
            registerKeyEventHandler(this);
        }

        /// <summary>
        /// CustomInitialization runs before base.OnLoad, so the editors already hold the loaded
        /// values when the form's Load event is raised to any subscribers.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            CustomInitialization();
            // Repaints the form after the editors have received their values.
            this.Refresh();
            base.OnLoad(e);
        }


        /// <summary>
        /// Each call fetches the model from UserConfigManager again and replaces the field. Any
        /// edits the editors hold that were not yet written back through btnOk_Click are
        /// overwritten by the stored values.
        /// </summary>
        public void CustomInitialization()
        {
            // This object is the one that btnOk_Click later fills and saves. Its Renditen is
            // handed to both return editors below.
            voreinstellungenNeuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            
            // The general editor uses isShowEinstellungAllgemeineDatenReadOnly, while the three
            // return editors below share isShowEinstellungReadOnly. The two read-only states can
            // differ.
            allgemeineEinstellungen1.setValues(voreinstellungenNeuKunden.getAllgemeineDaten(),
                                               ConfigManager.getInstance().getApplicationSettings().getUiSettings().
                                                   isShowEinstellungAllgemeineDatenReadOnly());
            // The insurance-returns editor gets the whole Renditen object, together with the
            // configured number of returns, the product variant and the read-only flag. On OK its
            // getRenditen() result replaces the model's Renditen as a whole.
            renditenVersorgungswege1.setValues(voreinstellungenNeuKunden.getRenditen(),
                                               ConfigManager.getInstance().getApplicationSettings().getUiSettings().
                                                   getAnzahlRenditen(),
                                               ConfigManager.getInstance().getApplicationSettings().getUiSettings().
                                                   getProduktvariante(),
                                               ConfigManager.getInstance().getApplicationSettings().getUiSettings().
                                                   isShowEinstellungReadOnly());
            // The BAV editor receives the same Renditen object as the insurance editor, but
            // without a product variant. On OK only selected BAV fields are taken from it, one by
            // one.
            renditenVersorgungswegeBAV1.setValues(voreinstellungenNeuKunden.getRenditen(),
                                                  ConfigManager.getInstance().getApplicationSettings().getUiSettings().
                                                      getAnzahlRenditen(),
                                                  ConfigManager.getInstance().getApplicationSettings().getUiSettings().
                                                      isShowEinstellungReadOnly());
            // The fund editor sees only the capital-product part of Renditen, plus the cached
            // showAllKapital flag. On OK its values are read back through its
            // KapitalprodukteParameter property.
            renditenInvestmentfonds1.setValues(
                voreinstellungenNeuKunden.getRenditen().getKapitalprodukteParameter(),
                showAllKapital,
                ConfigManager.getInstance().getApplicationSettings().getUiSettings().
                    isShowEinstellungReadOnly());
            // Asset allocation and WohnRiester are passed through properties. btnOk_Click reads
            // them back through the same properties and stores whatever objects those return.
            assetAllocation1.AssetAllocationItem = voreinstellungenNeuKunden.getAssetAllocation();
            wohnRiester1.WohnRiesterParameter = voreinstellungenNeuKunden.getWohnRiester();
        }

        /// <summary>
        /// Writes back every tab, including tabs hidden by the UI settings. A hidden editor still
        /// holds the values CustomInitialization gave it, and those values are saved as well. The
        /// order matters: the insurance editor's Renditen is set first, and the BAV and fund fields
        /// are then written onto that object.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // The window is closed before any value is read. All copy and save steps below still
            // run afterwards in this same handler, reading from the child editors.
            Close();

            // The general data comes from the editor's AllgemeineDaten property as a whole.
            voreinstellungenNeuKunden.setAllgemeineDaten(allgemeineEinstellungen1.AllgemeineDaten);
            // The insurance editor's result becomes the model's Renditen. Anything it carries for
            // BAV channels or funds is the base that the field-by-field copies below overwrite.
            voreinstellungenNeuKunden.setRenditen(renditenVersorgungswege1.getRenditen());
            // Reads back the Renditen just set, so every setter below modifies the object that is
            // stored again later.
            Renditen renditen = voreinstellungenNeuKunden.getRenditen();

#region Rente

            #region Tab Rente neu
            // BAV_DV, first of five pension channels. For each of six variants, four values are
            // copied from the BAV editor: Bruttorendite, Verwaltungskosten, Abschlusskosten and
            // Verteilung. That is 24 writes per channel and 120 for DV, PK, PF, UK and DZ
            // together. Any other variant field keeps the value from the insurance editor's
            // result.
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante6().getBruttorendite());

            // Administrative costs for variants one to six of BAV_DV, following the same
            // one-to-one variant mapping as the gross returns above.
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante6().getVerwaltungskosten());

            // Acquisition costs for the six BAV_DV variants. Variant n in the model always
            // receives variant n from the editor; there is no reordering.
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante6().getAbschlusskosten());

            // Distribution values for the six BAV_DV variants complete the four copied fields of
            // this channel.
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante1().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante2().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante3().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante4().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante5().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DV().getVariante6().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante6().getVerteilung());
            #endregion


            #region Tab Privatrente

            // Same four fields times six variants for BAV_PK, read from the BAV editor's BAV_PK.
            // The region name refers to private pensions, but the data source is the BAV editor.
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante6().getBruttorendite());

            // Administrative costs for the six BAV_PK variants.
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante6().getVerwaltungskosten());

            // Acquisition costs for the six BAV_PK variants.
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante6().getAbschlusskosten());

            // Distribution values for the six BAV_PK variants.
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante1().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante2().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante3().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante4().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante5().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PK().getVariante6().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante6().getVerteilung());
            #endregion


            #region Tab BAV_PF

            // Same pattern for BAV_PF: gross return, administrative costs, acquisition costs and
            // distribution for each of the six variants.
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante6().getBruttorendite());

            // Administrative costs for the six BAV_PF variants.
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante6().getVerwaltungskosten());

            // Acquisition costs for the six BAV_PF variants.
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante6().getAbschlusskosten());

            // Distribution values for the six BAV_PF variants.
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante1().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante2().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante3().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante4().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante5().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_PF().getVariante6().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante6().getVerteilung());
            #endregion


            #region Tab BAV_UK

            // Same pattern for BAV_UK, taken from the BAV editor's BAV_UK values.
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante6().getBruttorendite());

            // Administrative costs for the six BAV_UK variants.
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante6().getVerwaltungskosten());

            // Acquisition costs for the six BAV_UK variants.
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante6().getAbschlusskosten());

            // Distribution values for the six BAV_UK variants.
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante1().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante2().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante3().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante4().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante5().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_UK().getVariante6().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante6().getVerteilung());
            #endregion

            #region Tab BAV_DZ

            // Last pension channel, BAV_DZ, with the same four fields for six variants. After this
            // block, all 120 BAV values come from the BAV editor rather than from the insurance
            // editor.
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getBruttorendite());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().setBruttorendite(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante6().getBruttorendite());

            // Administrative costs for the six BAV_DZ variants.
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getVerwaltungskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().setVerwaltungskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante6().getVerwaltungskosten());

            // Acquisition costs for the six BAV_DZ variants.
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getAbschlusskosten());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().setAbschlusskosten(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante6().getAbschlusskosten());

            // Distribution values for the six BAV_DZ variants.
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante1().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante2().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante3().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante4().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante5().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().getVerteilung());
            renditen.getRentenprodukteParameter().getBAV_DZ().getVariante6().setVerteilung(renditenVersorgungswegeBAV1.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante6().getVerteilung());
           
            #endregion
#endregion


#region Kapital

            #region Tab Investmentfond 1
            // Fund 1 takes four values from the fund editor: issue surcharge, gross return,
            // taxable share, and the accumulating-income flag (read through isThesErtrag). Other
            // fund fields keep the value from the insurance editor's result.
            renditen.getKapitalprodukteParameter().getInvestmentfonds1().setAusgabeaufschlag(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds1().getAusgabeaufschlag());
            renditen.getKapitalprodukteParameter().getInvestmentfonds1().setBruttorendite(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds1().getBruttorendite());
            renditen.getKapitalprodukteParameter().getInvestmentfonds1().setSteuerpflichtigAnteil(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds1().getSteuerpflichtigAnteil());
            renditen.getKapitalprodukteParameter().getInvestmentfonds1().setThesErtrag(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds1().isThesErtrag());
            #endregion

            #region Tab Investmentfond 2

            // Fund 2 copies the same four values as fund 1.
            renditen.getKapitalprodukteParameter().getInvestmentfonds2().setAusgabeaufschlag(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds2().getAusgabeaufschlag());
            renditen.getKapitalprodukteParameter().getInvestmentfonds2().setBruttorendite(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds2().getBruttorendite());
            renditen.getKapitalprodukteParameter().getInvestmentfonds2().setSteuerpflichtigAnteil(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds2().getSteuerpflichtigAnteil());
            renditen.getKapitalprodukteParameter().getInvestmentfonds2().setThesErtrag(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds2().isThesErtrag());
            #endregion

            #region Tab Investmentfond 3

            // Fund 3 copies the same four values as fund 1.
            renditen.getKapitalprodukteParameter().getInvestmentfonds3().setAusgabeaufschlag(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds3().getAusgabeaufschlag());
            renditen.getKapitalprodukteParameter().getInvestmentfonds3().setBruttorendite(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds3().getBruttorendite());
            renditen.getKapitalprodukteParameter().getInvestmentfonds3().setSteuerpflichtigAnteil(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds3().getSteuerpflichtigAnteil());
            renditen.getKapitalprodukteParameter().getInvestmentfonds3().setThesErtrag(renditenInvestmentfonds1.KapitalprodukteParameter.getInvestmentfonds3().isThesErtrag());
            #endregion

            #region Tab Investmentfond 4
            // Despite the region name, no fourth fund object is touched here. The issue surcharge
            // and gross return for the withdrawal plan are set directly on the capital-product
            // parameters.
            renditen.getKapitalprodukteParameter().setAusgabeaufschlagSatzEntnahmeplan(renditenInvestmentfonds1.KapitalprodukteParameter.getAusgabeaufschlagSatzEntnahmeplan());
            // Together with the surcharge above, this is the only withdrawal-plan data copied from
            // the fund editor.
            renditen.getKapitalprodukteParameter().setBruttorenditeEntnahmeplan(renditenInvestmentfonds1.KapitalprodukteParameter.getBruttorenditeEntnahmeplan());
            #endregion

#endregion
            


            // Stores the same object that was read back at the start and then filled field by
            // field.
            voreinstellungenNeuKunden.setRenditen(renditen);
            // The asset allocation comes from the editor's property.
            voreinstellungenNeuKunden.setAssetAllocation(assetAllocation1.AssetAllocationItem);
            // The WohnRiester parameters come from the editor's property.
            voreinstellungenNeuKunden.setWohnRiester(wohnRiester1.WohnRiesterParameter);

            //save config
            UserConfigManager.getInstance().setVoreinstellungenNeuKunden(voreinstellungenNeuKunden);
            // The version is set on whatever object the manager returns after the set call above,
            // so it is stamped onto the stored defaults just before they are saved.
            UserConfigManager.getInstance().getVoreinstellungenNeuKunden().setVersion(VersionUtilJN.getApplicationAssemblyversion());
            // Persists the defaults held by UserConfigManager, now carrying the version stamp, so
            // the order of set, stamp and save matters.
            VoreinstellungenNeuKundenUtil.save(UserConfigManager.getInstance().getVoreinstellungenNeuKunden());
        }

        /// <summary>
        /// Only closes the window. None of the write-back, version stamping or saving in
        /// btnOk_Click is run.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
