/*
 * Settings panel that shows five channels, named BAV, PK, PF, UK and DZ, with five product variant
 * rows each; every row has Rendite, Verwaltungskosten and Abschlusskosten percentage inputs and an
 * integer Verteilung input. Construction runs InitializeComponent and registers key handling.
 * Then, only outside design mode and with an application context, it reads the five variant texts
 * once into readonly fields. Five private setText methods copy those texts into the matching row
 * labels and fetch each channel heading from the UI settings by Rententyp; setTextUK also decides
 * all five info-button visibilities. A Renditen model is held separately through setRenditen and
 * getRenditen, which store and return it without touching any input.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Basisdaten;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using System.ComponentModel;
using System.Windows.Forms;

namespace Common_UI.Einstellungen.Renditen
{
    public partial class RenditenVersorgungswegeBAV : UIBasisControl
    {
        /// <summary>
        /// The texts for ProduktVariante.PRODUKTVARIANTE_01 to _05 map one to one onto these fields
        /// 1 to 5, and through the setText methods onto row N of every channel.
        /// </summary>
        private readonly string produktVariante1Text;
        private readonly string produktVariante2Text;
        private readonly string produktVariante3Text;
        private readonly string produktVariante4Text;
        /// <summary>
        /// The fifth text feeds lblBAVProduktVariante5, lblPKProduktVariante5,
        /// lblPFProduktVariante5, lblUKProduktVariante5 and lblDZProduktVariante5. A missing text
        /// therefore blanks the last row in all five channels at once.
        /// </summary>
        private readonly string produktVariante5Text;
        private Common_Core.Model.Basisdaten.Renditen renditen;
        private bool updating;
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Labels named lbl plus channel plus ProduktVarianteN are the ones that receive a variant
        /// text at runtime. Other per-row labels keep whatever text the designer gave them.
        /// </summary>
        protected UltraLabel lblBAVProduktVariante1;
        /// <summary>
        /// Input names follow ne plus quantity plus channel plus Produktvariante plus row number.
        /// Rendite, Verwaltungskosten and Abschlusskosten are PercentageInput, while Verteilung is
        /// IntegerInput, in every row of every channel.
        /// </summary>
        protected Common_UI.Components.Input.PercentageInput neRenditePFProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neRenditeBAVProduktvariante1;
        protected UltraLabel lblPF;
        protected UltraLabel lblBAV;
        /// <summary>
        /// Neither the constructor nor any setText method reads or writes this group box or the flp
        /// panels. Their content and arrangement therefore rest on the designer alone.
        /// </summary>
        protected UltraGroupBox grpAnsparphase;
        protected Common_UI.Components.Input.PercentageInput neRenditePFProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neRenditeBAVProduktvariante2;
        protected UltraLabel lblBAVProduktVariante2;
        /// <summary>
        /// This button is public, unlike most controls here. setTextUK overwrites its Visible from
        /// isShow_Voreinst_BtnInfoBAV, so its designer visibility survives only when the
        /// constructor returns early.
        /// </summary>
        public InfoButton btnInfoBAV;
        protected UltraLabel lblPFProduktVariante2;
        protected UltraLabel lblPFProduktVariante1;
        /// <summary>
        /// The heading labels, this one and lblVerteilungUeberschrift,
        /// lblAbschlusskostenUeberschrift and lblVerwaltungskostenUeberschrift, get no text from
        /// the setText methods. They keep designer text on every construction path.
        /// </summary>
        protected UltraLabel lblRenditeUeberschrift;
        /// <summary>
        /// Verteilung is entered as a whole number through IntegerInput. The Rendite and cost
        /// fields beside it take percentages.
        /// </summary>
        protected Common_UI.Components.Input.IntegerInput neVerteilungPFProduktvariante2;
        protected Common_UI.Components.Input.IntegerInput neVerteilungBAVProduktvariante2;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPFProduktvariante1;
        protected Common_UI.Components.Input.IntegerInput neVerteilungBAVProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPFProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenBAVProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPFProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenBAVProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPFProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenBAVProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPFProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenBAVProduktvariante1;
        protected UltraLabel lblVerteilungUeberschrift;
        protected UltraLabel lblAbschlusskostenUeberschrift;
        protected UltraLabel lblVerwaltungskostenUeberschrift;
        /// <summary>
        /// Rows 1 and 2 name their three per-row labels descriptively, for example lblAbschlussPFP2
        /// with P2 for row 2. No method below assigns them text.
        /// </summary>
        protected UltraLabel lblAbschlussPFP2;
        protected UltraLabel lblAbschlussPFP1;
        protected UltraLabel lblAbschlussBAVP2;
        protected UltraLabel lblAbschlussBAVP1;
        protected UltraLabel lblVerwaltungPFP2;
        protected UltraLabel lblVerwaltungPFP1;
        protected UltraLabel lblVerwaltungBAVP2;
        protected UltraLabel lblVerwaltungBAVP1;
        protected UltraLabel lblVerteilungPFP2;
        protected UltraLabel lblVerteilungPFP1;
        protected UltraLabel lblVerteilungBAVP2;
        protected UltraLabel lblVerteilungBAVP1;
        /// <summary>
        /// Panel names carry the same channel code and row number as the label and inputs of that
        /// row. That shared naming is the only link between them visible in these declarations.
        /// </summary>
        private UltraPanel pnlBAVProduktVariante1;
        private UltraPanel pnlPFProduktVariante2;
        private UltraPanel pnlPFProduktVariante1;
        private UltraPanel pnlBAVProduktVariante2;
        /// <summary>
        /// The flp panels carry the channel code in their names too. Like the pnl panels, none of
        /// the methods below touches them.
        /// </summary>
        private UltraPanel flpPFProduktvarianten;
        private UltraPanel flpBAVProduktvarianten;
        private UltraPanel flpBAV;
        private UltraPanel flpPF;
        private UltraPanel flpAnsparphase;
        private UltraPanel flpPK;
        /// <summary>
        /// setTextUK sets this button's visibility from isShow_Voreinst_BtnInfoPK; setTextPK does
        /// not touch it.
        /// </summary>
        public InfoButton btnInfoPK;
        protected UltraLabel lblPK;
        private UltraPanel flpPKProduktvarianten;
        private UltraPanel pnlPKProduktVariante1;
        protected UltraLabel lblPKProduktVariante1;
        protected Common_UI.Components.Input.PercentageInput neRenditePKProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPKProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPKProduktvariante1;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPKProduktvariante1;
        protected UltraLabel lblVerwaltungPKP1;
        protected UltraLabel lblAbschlussPKP1;
        protected UltraLabel lblVerteilungPKP1;
        private UltraPanel pnlPKProduktVariante2;
        protected UltraLabel lblPKProduktVariante2;
        protected Common_UI.Components.Input.PercentageInput neRenditePKProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPKProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPKProduktvariante2;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPKProduktvariante2;
        protected UltraLabel lblVerwaltungPKP2;
        protected UltraLabel lblAbschlussPKP2;
        protected UltraLabel lblVerteilungPKP2;
        private UltraPanel flpUK;
        /// <summary>
        /// Visibility of the UK info button is set alongside the other four in setTextUK, from
        /// isShow_Voreinst_BtnInfoUK.
        /// </summary>
        public InfoButton btnInfoUK;
        protected UltraLabel lblUK;
        private UltraPanel flpUKProduktvarianten;
        private UltraPanel pnlUKProduktVariante1;
        protected UltraLabel lblUKProduktVariante1;
        protected Common_UI.Components.Input.PercentageInput neRenditeUKProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenUKProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenUKProduktvariante1;
        protected Common_UI.Components.Input.IntegerInput neVerteilungUKProduktvariante1;
        protected UltraLabel lblVerwaltungUKP1;
        protected UltraLabel lblAbschlussUKP1;
        protected UltraLabel lblVerteilungUKP1;
        private UltraPanel pnlUKProduktVariante2;
        protected UltraLabel lblUKProduktVariante2;
        protected Common_UI.Components.Input.PercentageInput neRenditeUKProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenUKProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenUKProduktvariante2;
        protected Common_UI.Components.Input.IntegerInput neVerteilungUKProduktvariante2;
        protected UltraLabel lblVerwaltungUKP2;
        protected UltraLabel lblAbschlussUKP2;
        protected UltraLabel lblVerteilungUKP2;
        /// <summary>
        /// setTextUK decides the PF info button's visibility from isShow_Voreinst_BtnInfoPF;
        /// setTextPF never changes it.
        /// </summary>
        public InfoButton btnInfoPF;
        private UltraPanel flpDZ;
        /// <summary>
        /// The DZ info button follows isShow_Voreinst_BtnInfoDZ, read in setTextUK rather than in
        /// setTextDZ.
        /// </summary>
        public InfoButton btnInfoDZ;
        protected UltraLabel lblDZ;
        private UltraPanel flpDZProduktvarianten;
        private UltraPanel pnlDZProduktVariante1;
        protected UltraLabel lblDZProduktVariante1;
        protected Common_UI.Components.Input.PercentageInput neRenditeDZProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenDZProduktvariante1;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenDZProduktvariante1;
        protected Common_UI.Components.Input.IntegerInput neVerteilungDZProduktvariante1;
        protected UltraLabel lblVerwaltungDZP1;
        protected UltraLabel lblAbschlussDZP1;
        protected UltraLabel lblVerteilungDZP1;
        private UltraPanel pnlDZProduktVariante2;
        protected UltraLabel lblDZProduktVariante2;
        protected Common_UI.Components.Input.PercentageInput neRenditeDZProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenDZProduktvariante2;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenDZProduktvariante2;
        protected Common_UI.Components.Input.IntegerInput neVerteilungDZProduktvariante2;
        protected UltraLabel lblVerwaltungDZP2;
        protected UltraLabel lblAbschlussDZP2;
        protected UltraLabel lblVerteilungDZP2;
        /// <summary>
        /// Rows 3 to 5 of every channel use generic labelN names for their three per-row labels,
        /// declared three at a time right after the row's four inputs. Only the
        /// lblXProduktVarianteN label of each row is relabelled at runtime.
        /// </summary>
        private UltraPanel pnlBAVProduktVariante3;
        protected UltraLabel lblBAVProduktVariante3;
        protected Common_UI.Components.Input.PercentageInput neRenditeBAVProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenBAVProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenBAVProduktvariante3;
        protected Common_UI.Components.Input.IntegerInput neVerteilungBAVProduktvariante3;
        protected UltraLabel label2;
        protected UltraLabel label3;
        protected UltraLabel label4;
        private UltraPanel pnlPKProduktVariante3;
        protected UltraLabel lblPKProduktVariante3;
        protected Common_UI.Components.Input.PercentageInput neRenditePKProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPKProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPKProduktvariante3;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPKProduktvariante3;
        protected UltraLabel label5;
        protected UltraLabel label6;
        protected UltraLabel label7;
        private UltraPanel pnlPFProduktVariante3;
        protected UltraLabel lblPFProduktVariante3;
        protected Common_UI.Components.Input.PercentageInput neRenditePFProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPFProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPFProduktvariante3;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPFProduktvariante3;
        protected UltraLabel label8;
        protected UltraLabel label9;
        protected UltraLabel label10;
        private UltraPanel pnlUKProduktVariante3;
        protected UltraLabel lblUKProduktVariante3;
        protected Common_UI.Components.Input.PercentageInput neRenditeUKProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenUKProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenUKProduktvariante3;
        protected Common_UI.Components.Input.IntegerInput neVerteilungUKProduktvariante3;
        protected UltraLabel label12;
        protected UltraLabel label13;
        protected UltraLabel label14;
        private UltraPanel pnlDZProduktVariante3;
        protected UltraLabel lblDZProduktVariante3;
        protected Common_UI.Components.Input.PercentageInput neRenditeDZProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenDZProduktvariante3;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenDZProduktvariante3;
        protected Common_UI.Components.Input.IntegerInput neVerteilungDZProduktvariante3;
        protected UltraLabel label16;
        protected UltraLabel label17;
        protected UltraLabel label18;
        /// <summary>
        /// DZ has five rows like every other channel. setTextDZ fills rows 4 and 5 from
        /// produktVariante4Text and produktVariante5Text, the same as elsewhere.
        /// </summary>
        private UltraPanel pnlDZProduktVariante4;
        protected UltraLabel lblDZProduktVariante4;
        protected Common_UI.Components.Input.PercentageInput neRenditeDZProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenDZProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenDZProduktvariante4;
        protected Common_UI.Components.Input.IntegerInput neVerteilungDZProduktvariante4;
        protected UltraLabel label11;
        protected UltraLabel label15;
        protected UltraLabel label19;
        private UltraPanel pnlDZProduktVariante5;
        protected UltraLabel lblDZProduktVariante5;
        protected Common_UI.Components.Input.PercentageInput neRenditeDZProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenDZProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenDZProduktvariante5;
        protected Common_UI.Components.Input.IntegerInput neVerteilungDZProduktvariante5;
        protected UltraLabel label21;
        protected UltraLabel label22;
        protected UltraLabel label23;
        private UltraPanel pnlUKProduktVariante4;
        protected UltraLabel lblUKProduktVariante4;
        protected Common_UI.Components.Input.PercentageInput neRenditeUKProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenUKProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenUKProduktvariante4;
        protected Common_UI.Components.Input.IntegerInput neVerteilungUKProduktvariante4;
        protected UltraLabel label25;
        protected UltraLabel label26;
        protected UltraLabel label27;
        private UltraPanel pnlUKProduktVariante5;
        protected UltraLabel lblUKProduktVariante5;
        protected Common_UI.Components.Input.PercentageInput neRenditeUKProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenUKProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenUKProduktvariante5;
        protected Common_UI.Components.Input.IntegerInput neVerteilungUKProduktvariante5;
        protected UltraLabel label29;
        protected UltraLabel label30;
        protected UltraLabel label31;
        private UltraPanel pnlPFProduktVariante4;
        protected UltraLabel lblPFProduktVariante4;
        protected Common_UI.Components.Input.PercentageInput neRenditePFProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPFProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPFProduktvariante4;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPFProduktvariante4;
        protected UltraLabel label33;
        protected UltraLabel label34;
        protected UltraLabel label35;
        private UltraPanel pnlPFProduktVariante5;
        protected UltraLabel lblPFProduktVariante5;
        protected Common_UI.Components.Input.PercentageInput neRenditePFProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPFProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPFProduktvariante5;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPFProduktvariante5;
        protected UltraLabel label37;
        protected UltraLabel label38;
        protected UltraLabel label39;
        private UltraPanel pnlPKProduktVariante4;
        protected UltraLabel lblPKProduktVariante4;
        protected Common_UI.Components.Input.PercentageInput neRenditePKProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPKProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPKProduktvariante4;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPKProduktvariante4;
        protected UltraLabel label41;
        protected UltraLabel label42;
        protected UltraLabel label43;
        private UltraPanel pnlPKProduktVariante5;
        protected UltraLabel lblPKProduktVariante5;
        protected Common_UI.Components.Input.PercentageInput neRenditePKProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenPKProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenPKProduktvariante5;
        protected Common_UI.Components.Input.IntegerInput neVerteilungPKProduktvariante5;
        protected UltraLabel label45;
        protected UltraLabel label46;
        protected UltraLabel label47;
        private UltraPanel pnlBAVProduktVariante4;
        protected UltraLabel lblBAVProduktVariante4;
        protected Common_UI.Components.Input.PercentageInput neRenditeBAVProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenBAVProduktvariante4;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenBAVProduktvariante4;
        protected Common_UI.Components.Input.IntegerInput neVerteilungBAVProduktvariante4;
        protected UltraLabel label49;
        protected UltraLabel label50;
        protected UltraLabel label51;
        private UltraPanel pnlBAVProduktVariante5;
        protected UltraLabel lblBAVProduktVariante5;
        protected Common_UI.Components.Input.PercentageInput neRenditeBAVProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neVerwaltungskostenBAVProduktvariante5;
        protected Common_UI.Components.Input.PercentageInput neAbschlusskostenBAVProduktvariante5;
        protected Common_UI.Components.Input.IntegerInput neVerteilungBAVProduktvariante5;
        protected UltraLabel label53;
        protected UltraLabel label54;
        protected UltraLabel label55;
        /// <summary>
        /// Eleven UltraFlowLayoutManager fields. None of the methods below refers to them, so any
        /// flow layout they apply is fixed at design time.
        /// </summary>
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        private UltraFlowLayoutManager ultraFlowLayoutManager2;
        private UltraFlowLayoutManager ultraFlowLayoutManager3;
        private UltraFlowLayoutManager ultraFlowLayoutManager4;
        private UltraFlowLayoutManager ultraFlowLayoutManager5;
        private UltraFlowLayoutManager ultraFlowLayoutManager6;
        private UltraFlowLayoutManager ultraFlowLayoutManager7;
        private UltraFlowLayoutManager ultraFlowLayoutManager8;
        private UltraFlowLayoutManager ultraFlowLayoutManager9;
        private UltraFlowLayoutManager ultraFlowLayoutManager10;
        private UltraFlowLayoutManager ultraFlowLayoutManager11;
        /// <summary>
        /// Five generically named panels. The constructor and the setText methods do not refer to
        /// any of them.
        /// </summary>
        private UltraPanel ultraPanel1;
        private UltraPanel ultraPanel2;
        private UltraPanel ultraPanel3;
        private UltraPanel ultraPanel4;
        private UltraPanel ultraPanel5;

        /// <summary>
        /// Builds the controls first, then labels each channel and its five product variants. The
        /// labels get configured names, so they track configuration rather than the text set in the
        /// designer.
        /// </summary>
        public RenditenVersorgungswegeBAV()
        {
            // Must run before anything else. Every setText method below writes to labels and
            // buttons that only exist once this call has created them.
            InitializeComponent();

            // Runs before the early returns below, so key handling is registered even when
            // labelling is skipped.
            registerKeyEventHandler(this);

            // Leaves every label and info button as set in the designer. No configuration lookup
            // happens on this path.
            if (DesignMode)
            {
                return;
            }

            // Without an application context the constructor stops before any text or
            // configuration lookup. The variant texts then stay null and all labels and info
            // buttons keep their designer state.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // A variant with no text pair leaves its field null. Every label for that variant, in
            // all five channels, then receives null instead of a name. Because the fields are
            // readonly, this constructor is the only place they can be filled, so the labels are
            // fixed for the life of the control.
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_01) != null)
            {
                // Each variant calls getEnumTextPair twice, once for the null check and once for
                // the text. Example: if the pair for PRODUKTVARIANTE_03 is null,
                // produktVariante3Text stays null and row 3 of all five channels gets null, while
                // rows 1, 2, 4 and 5 get their texts.
                produktVariante1Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_01).getText();
            }
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_02) != null)
            {
                // The same check-then-read pattern repeats per variant, so each variant text is
                // decided on its own and one missing pair does not affect the others.
                produktVariante2Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_02).getText();
            }
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_03) != null)
            {
                produktVariante3Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_03).getText();
            }
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_04) != null)
            {
                produktVariante4Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_04).getText();
            }
            if (EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_05) != null)
            {
                // This is the last variant text read. From here on, all five fields are final for
                // the lifetime of the control.
                produktVariante5Text = EnumTextPairProvider.getEnumTextPair(ProduktVariante.PRODUKTVARIANTE_05).getText();
            }

            // Each call labels one channel. The order among them does not matter, since all five
            // read the same five variant texts. They must stay after the variant texts are read
            // above, or every variant label would receive null.
            setTextBAV();

            // setTextPK reads only produktVariante1Text to produktVariante5Text and the PPK name,
            // so placing it before or after the BAV call has no effect on its labels.
            setTextPK();

            // The PF labels come from the same five fields as BAV and PK, so rows agree across
            // these three channels.
            setTextPF();

            // This call also sets the visibility of all five info buttons, not only the UK one.
            // Skipping or moving it would leave every info button at its designer visibility.
            setTextUK();

            // After this returns, the constructor has set 25 variant labels (five channels times
            // five rows), five channel headings and five info-button visibilities.
            setTextDZ();
        }

        /// <summary>
        /// Labels the DZ channel with the configured default product name for
        /// Rententyp.ZUSATZVERSORGUNG. Its five variant rows get the shared variant texts.
        /// </summary>
        private void setTextDZ()
        {
            // The name is read once per call, so the label does not follow later changes to the
            // settings unless this method runs again.
            lblDZ.Text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(Rententyp.ZUSATZVERSORGUNG);

            // The same variant text goes to the same row number in every channel, so row N always
            // means the same product variant across channels.
            lblDZProduktVariante1.Text = produktVariante1Text;
            // Rows 2 to 5 repeat the row 1 assignment. A null field yields a null Text for that
            // row.
            lblDZProduktVariante2.Text = produktVariante2Text;
            lblDZProduktVariante3.Text = produktVariante3Text;
            lblDZProduktVariante4.Text = produktVariante4Text;
            lblDZProduktVariante5.Text = produktVariante5Text;
        }

        /// <summary>
        /// Labels the UK channel with the name configured for Rententyp.ZUSATZVERSORGUNG_UK. It
        /// also sets the info-button visibility for all channels.
        /// </summary>
        private void setTextUK()
        {
            // The UK heading uses Rententyp.ZUSATZVERSORGUNG_UK, distinct from ZUSATZVERSORGUNG
            // used by DZ, so the two channels can show different names.
            lblUK.Text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(Rententyp.ZUSATZVERSORGUNG_UK);

            // The UK rows take the same five texts as the other channels, in the same row order.
            lblUKProduktVariante1.Text = produktVariante1Text;
            lblUKProduktVariante2.Text = produktVariante2Text;
            lblUKProduktVariante3.Text = produktVariante3Text;
            lblUKProduktVariante4.Text = produktVariante4Text;
            lblUKProduktVariante5.Text = produktVariante5Text;

            // Each info button's visibility comes from its own UI setting, independent of the
            // channel name lookups. Setting one flag false hides only that channel's button.
            btnInfoBAV.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShow_Voreinst_BtnInfoBAV();
            // Each assignment touches a different button and reads a separate flag, so the order
            // of these five lines has no effect on the result.
            btnInfoDZ.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShow_Voreinst_BtnInfoDZ();
            btnInfoPF.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShow_Voreinst_BtnInfoPF();
            btnInfoPK.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShow_Voreinst_BtnInfoPK();
            btnInfoUK.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShow_Voreinst_BtnInfoUK();
        }

        /// <summary>
        /// Labels the PF channel with the name configured for Rententyp.PPK_FLEX.
        /// </summary>
        private void setTextPF()
        {
            // lblPF and lblPK read different Rententyp values, PPK_FLEX and PPK, so the two
            // channels can carry distinct names even though both types begin with PPK.
            lblPF.Text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(Rententyp.PPK_FLEX);

            // The five PF rows mirror those in setTextBAV, setTextPK, setTextUK and setTextDZ line
            // for line.
            lblPFProduktVariante1.Text = produktVariante1Text;
            lblPFProduktVariante2.Text = produktVariante2Text;
            lblPFProduktVariante3.Text = produktVariante3Text;
            lblPFProduktVariante4.Text = produktVariante4Text;
            lblPFProduktVariante5.Text = produktVariante5Text;
        }

        /// <summary>
        /// Labels the PK channel with the name configured for Rententyp.PPK.
        /// </summary>
        private void setTextPK()
        {
            // The PK heading uses Rententyp.PPK, looked up through the same settings chain as
            // every other channel heading.
            lblPK.Text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(Rententyp.PPK);

            lblPKProduktVariante1.Text = produktVariante1Text;
            lblPKProduktVariante2.Text = produktVariante2Text;
            lblPKProduktVariante3.Text = produktVariante3Text;
            lblPKProduktVariante4.Text = produktVariante4Text;
            lblPKProduktVariante5.Text = produktVariante5Text;
        }

        /// <summary>
        /// Labels the BAV channel with the name configured for
        /// Rententyp.BETRIEBLICHE_ALTERSVERSORGUNG.
        /// </summary>
        private void setTextBAV()
        {
            // The BAV heading is the only one using BETRIEBLICHE_ALTERSVERSORGUNG. This method
            // runs first in the constructor, though nothing depends on that position.
            lblBAV.Text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(Rententyp.BETRIEBLICHE_ALTERSVERSORGUNG);

            // The BAV rows get the same text for row N as every other channel, so a variant keeps
            // one name across the panel.
            lblBAVProduktVariante1.Text = produktVariante1Text;
            lblBAVProduktVariante2.Text = produktVariante2Text;
            lblBAVProduktVariante3.Text = produktVariante3Text;
            lblBAVProduktVariante4.Text = produktVariante4Text;
            lblBAVProduktVariante5.Text = produktVariante5Text;
        }

        /// <summary>
        /// Only stores the reference. No input control is read or written here, so the panel does
        /// not show the new values through this call. Passing null is accepted and is returned
        /// unchanged by getRenditen.
        /// </summary>
        public void setRenditen(Common_Core.Model.Basisdaten.Renditen value)
        {
            // Replacing the stored value drops the earlier one, and a later getRenditen returns
            // only the newest.
            this.renditen = value;
        }

        /// <summary>
        /// Returns whatever setRenditen last stored, or null if it was never called. It does not
        /// gather values from the input controls.
        /// </summary>
        public Common_Core.Model.Basisdaten.Renditen getRenditen()
        {
            // The getter performs no copy or check of its own; it hands back exactly the field's
            // current value.
            return renditen;
        }
    }
}
