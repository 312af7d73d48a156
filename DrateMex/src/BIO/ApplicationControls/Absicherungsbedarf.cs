/*
 * Shows the risk evaluation of the current customer's scenario on two tabs: a pyramid on an
 * overview tab and a grid of arrow images on a detail tab. DataUpdated drives everything. It reads
 * the scenario from Kunde into the szenario field, has Absicherungspyramide fill the pyramid, and
 * then SetPfeile turns each criterion score and each overall suitability from the scenario's point
 * distribution into an image through the two getPfeil overloads. When an overall suitability is
 * Grau, setPanelGrau overwrites the whole column panel of that cover with the grey circle. The
 * info and legend buttons each open a help text by key, most of them through openInfoBox.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using DrateMex.BIO.CustomControls.AbsicherungslueckeControls;
using Common_Base.Application;
using Common_Core.Util;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using Common_UI.ButtonControls;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;

namespace DrateMex.BIO.ApplicationControls {
    /// <summary>
    /// Screen with two tabs. The overview tab shows the risk pyramid and a colour legend. The
    /// detail tab is a grid of arrows: nine risk criteria as rows, seven cover types as columns,
    /// each column held in its own panel so it can be greyed out as a whole, plus a row of overall
    /// suitability arrows per cover.
    /// </summary>
    public class Absicherungsbedarf : UIBasis
    {
        /// <summary>
        /// Holds the scenario read from Kunde at the latest DataUpdated and is replaced on every
        /// update; it stays null until the first one, and every image SetPfeile sets is read
        /// through it.
        /// </summary>
        private BIOSzenario szenario;

        /// <summary>
        /// Disposed in Dispose when disposing is true; InitializeComponent as shown never assigns
        /// it, so the null check in Dispose decides whether anything is released here.
        /// </summary>
        private IContainer components;
        /// <summary>
        /// Assigned in InitializeComponent as the tab control's SharedControlsPage; controls placed
        /// on it would appear on both tabs, and it holds none.
        /// </summary>
        private UltraTabSharedControlsPage ultraTabSharedControlsPage2;
        /// <summary>
        /// Public, so other classes can reach the tab control; its two tabs are keyed "ueberblick"
        /// (added first, so shown first) and "detailauswertung".
        /// </summary>
        public UltraTabControl utabCtrlAuswertung;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        /// <summary>
        /// Page of the "ueberblick" tab; it holds the caption label1, the colour legend, the grey
        /// legend box with its text label13, and the pyramid.
        /// </summary>
        private UltraTabPageControl ultraTabPageControl1;
        private UltraLabel label1;
        /// <summary>
        /// Filled in DataUpdated by Absicherungspyramide.setPyramideAbsicherungsbedarf from the
        /// same scenario as the arrows; InitializeComponent sets its mode to AMPELMODUSEINSCHICHTIG
        /// and its colours, and it spans almost the whole 807 by 537 page.
        /// </summary>
        private DrateMex.BIO.Components.BioPyramide.BioPyramide bioPyramide1;
        /// <summary>
        /// Despite its name this is the tab page for the detail tab, not a picture box. The
        /// designer file adds it as the page of the tab keyed "detailauswertung".
        /// </summary>
        private UltraTabPageControl pbBeruflichesRisikoBuEu1;
        /// <summary>
        /// label17 down to label8 are the column headings at y 54 above the criterion grid, running
        /// right to left from Tod at x 709 to Schwere Krankheiten at x 172, each centred above one
        /// of the seven panels.
        /// </summary>
        private UltraLabel label17;
        private UltraLabel label16;
        private UltraLabel label12;
        private UltraLabel label11;
        private UltraLabel label10;
        private UltraLabel label9;
        private UltraLabel label8;
        /// <summary>
        /// Caption of the top grid row, familiäre Situation, at y 112; its info button
        /// infoAbsicherungfamSituation sits on the same y at x 132.
        /// </summary>
        private UltraLabel label7;
        /// <summary>
        /// First of the 63 criterion picture boxes, named pb plus criterion plus cover; each one
        /// lives in the ClientArea of its cover's panel, not directly on the tab page, so its
        /// Location is relative to that panel.
        /// </summary>
        private UltraPictureBox pbFamiliaereSituationSKV;
        /// <summary>
        /// The seven overall boxes pbRiLV to pbSKV sit at y 491 directly on the detail page,
        /// outside the column panels, so setPanelGrau never touches them; when a cover is Grau they
        /// get the grey circle from getPfeil(Ampel) instead.
        /// </summary>
        private UltraPictureBox pbRiLV;
        private UltraPictureBox pbPflege;
        private UltraPictureBox pbKTG;
        private UltraPictureBox pbBuEu;
        private UltraPictureBox pbGFV;
        private UltraPictureBox pbUnfall;
        private UltraPictureBox pbSKV;
        /// <summary>
        /// Boxes of the bottom grid row; within most panels they sit at y 262, so with pnlPflege at
        /// y 97 the arrow lands at 359, level with the Raucher/BMI caption label23 at y 361.
        /// </summary>
        private UltraPictureBox pbRaucherRiLV;
        private UltraPictureBox pbRaucherPflege;
        private UltraPictureBox pbRaucherKTG;
        private UltraPictureBox pbRaucherBuEu;
        private UltraPictureBox pbRaucherGFV;
        private UltraPictureBox pbRaucherUnfall;
        private UltraPictureBox pbRaucherSKV;
        private UltraPictureBox pbSelbststaendigRiLV;
        private UltraPictureBox pbSelbststaendigPflege;
        private UltraPictureBox pbSelbststaendigKTG;
        private UltraPictureBox pbSelbststaendigBuEu;
        private UltraPictureBox pbSelbststaendigGFV;
        private UltraPictureBox pbSelbststaendigUnfall;
        private UltraPictureBox pbSelbststaendigSKV;
        private UltraPictureBox pbBeruflichesRisikoRiLV;
        private UltraPictureBox pbBeruflichesRisikoPflege;
        private UltraPictureBox pbBeruflichesRisikoKTG;
        private UltraPictureBox pbBeruflichesRisikoBuEu;
        private UltraPictureBox pbBeruflichesRisikoGFV;
        private UltraPictureBox pbBeruflichesRisikoUnfall;
        private UltraPictureBox pbBeruflichesRisikoSKV;
        private UltraPictureBox pbGefaehrlicheHoobysRiLV;
        private UltraPictureBox pbGefaehrlicheHoobysPflege;
        private UltraPictureBox pbGefaehrlicheHoobysKTG;
        private UltraPictureBox pbGefaehrlicheHoobysBuEu;
        private UltraPictureBox pbGefaehrlicheHoobysGFV;
        private UltraPictureBox pbGefaehrlicheHoobysUnfall;
        private UltraPictureBox pbGefaehrlicheHoobysSKV;
        private UltraPictureBox pbVermoegenssituationRiLV;
        private UltraPictureBox pbVermoegenssituationPflege;
        private UltraPictureBox pbVermoegenssituationKTG;
        private UltraPictureBox pbVermoegenssituationBuEu;
        private UltraPictureBox pbVermoegenssituationGFV;
        private UltraPictureBox pbVermoegenssituationUnfall;
        private UltraPictureBox pbVermoegenssituationSKV;
        private UltraPictureBox pbVerdienstsituationRiLV;
        private UltraPictureBox pbVerdienstsituationPflege;
        private UltraPictureBox pbVerdienstsituationKTG;
        private UltraPictureBox pbVerdienstsituationBuEu;
        private UltraPictureBox pbVerdienstsituationGFV;
        private UltraPictureBox pbVerdienstsituationUnfall;
        private UltraPictureBox pbVerdienstsituationSKV;
        private UltraPictureBox pbWohneigentumRiLV;
        private UltraPictureBox pbWohneigentumPflege;
        private UltraPictureBox pbWohneigentumKTG;
        private UltraPictureBox pbWohneigentumBuEu;
        private UltraPictureBox pbWohneigentumGFV;
        private UltraPictureBox pbWohneigentumUnfall;
        private UltraPictureBox pbWohneigentumSKV;
        private UltraPictureBox pbEinkommenRiLV;
        private UltraPictureBox pbEinkommenPflege;
        private UltraPictureBox pbEinkommenKTG;
        private UltraPictureBox pbEinkommenBuEu;
        private UltraPictureBox pbEinkommenGFV;
        private UltraPictureBox pbEinkommenUnfall;
        private UltraPictureBox pbEinkommenSKV;
        private UltraPictureBox pbFamiliaereSituationRiLV;
        /// <summary>
        /// Unlike the other boxes of the Pflege column it ends in Pflegefall rather than Pflege,
        /// and SetPfeile refers to it by this name.
        /// </summary>
        private UltraPictureBox pbFamiliaereSituationPflegefall;
        private UltraPictureBox pbFamiliaereSituationKTG;
        private UltraPictureBox pbFamiliaereSituationBuEu;
        private UltraPictureBox pbFamiliaereSituationGFV;
        private UltraPictureBox pbFamiliaereSituationUnfall;
        /// <summary>
        /// Row captions at x 2, from Raucher/BMI at y 361 up to Einkommen at y 143 in steps of
        /// about 31 px, matching the row pitch inside the panels; label7 above them is the first
        /// row.
        /// </summary>
        private UltraLabel label23;
        private UltraLabel label24;
        private UltraLabel label25;
        private UltraLabel label20;
        private UltraLabel label21;
        private UltraLabel label22;
        private UltraLabel label19;
        private UltraLabel label18;
        /// <summary>
        /// One info button per criterion row, at x 132 on the same y as its caption; each Click is
        /// wired in InitializeComponent to the handler of the same name below.
        /// </summary>
        protected InfoButton infoAbsicherungRaucherBMI;
        protected InfoButton infoAbsicherungSelbständigkeit;
        protected InfoButton infoAbsicherungberuflichesRisiko;
        protected InfoButton infoAbsicherunggefaehrlicheHobbys;
        protected InfoButton infoAbsicherungVermoegenssituation;
        protected InfoButton infoAbsicherungVerdienstsituation;
        protected InfoButton infoAbsicherungImmobilie;
        protected InfoButton infoAbsicherungEinkommen;
        protected InfoButton infoAbsicherungfamSituation;
        /// <summary>
        /// Because it is added to the overview page before bioPyramide1, it is drawn in front of
        /// the pyramid, whose bounds start at (9, 49) and overlap the legend at (7, 48).
        /// </summary>
        private BIO.CustomControls.LegendeFarben legendeFarben1;
        /// <summary>
        /// Caption Absicherungsbedarf at y 489, on the row of the seven overall boxes at y 491.
        /// </summary>
        private UltraLabel label2;
        /// <summary>
        /// Two-line text at x 36 beside the grey box pbGrau at x 10, explaining that grey means the
        /// cover is not sensible or not possible.
        /// </summary>
        private UltraLabel label13;
        /// <summary>
        /// The grey box in the overview legend stands for cover that is not sensible or not
        /// possible; its image is only loaded when an application context exists.
        /// </summary>
        protected UltraPictureBox pbGrau;
        /// <summary>
        /// Each of the seven panels holds, in its ClientArea, exactly the nine criterion boxes of
        /// one cover and nothing else, which is what setPanelGrau walks; pnlTod holds the RiLV
        /// boxes under the heading Tod at the right edge, x 738.
        /// </summary>
        private UltraPanel pnlTod;
        private UltraPanel pnlPflege;
        private UltraPanel pnlKTG;
        private UltraPanel pnlBUEU;
        private UltraPanel pnlGFV;
        private UltraPanel pnlUnfall;
        private UltraPanel pnlSKV;
        /// <summary>
        /// Bold caption Ihre persönliche Risikosituation at the top left of the detail page, with
        /// btnLegendePfeileGrau beside it at x 194.
        /// </summary>
        private UltraLabel label3;
        /// <summary>
        /// Public; its book image is set in the constructor together with btnLegendePfeileFarbe,
        /// and its Click opens the detail legend.
        /// </summary>
        public UltraButton btnLegendePfeileGrau;
        /// <summary>
        /// label5 to label28 repeat the seven column headings at y 443, just above the overall row,
        /// so the bottom half of the page reads on its own.
        /// </summary>
        private UltraLabel label5;
        private UltraLabel label6;
        private UltraLabel label14;
        private UltraLabel label15;
        private UltraLabel label26;
        private UltraLabel label27;
        private UltraLabel label28;
        /// <summary>
        /// Public; it sits at y 400 beside label4 Ihr Absicherungsbedarf and opens the overall
        /// legend.
        /// </summary>
        public UltraButton btnLegendePfeileFarbe;
        private UltraLabel label4;
        /// <summary>
        /// Header Risikokriterium: at y 81, underlined through its Tag, above the row captions.
        /// </summary>
        private UltraLabel label29;

        /// <summary>
        /// Builds the controls and applies the visual style, but sets no arrow; every grid and
        /// overall box stays empty until the first DataUpdated.
        /// </summary>
        public Absicherungsbedarf()
		{
		    // Must come first, because every field used after it, including the legend buttons and
		    // pbGrau, is created here.
		    InitializeComponent();
		    // Called once all controls exist, so the styling can reach each of them.
		    setVisualStyle();

		    // Images are loaded only when an application context exists. Without one, for example
		    // when the control is hosted in the forms designer, the legend buttons and the grey
		    // legend box stay empty instead of loading resources.
		    if (AppContextProvider.getApplicationContext() != null)
		    {
                // Both legend buttons share one book image so they look the same on the two halves
                // of the detail tab.
                btnLegendePfeileFarbe.Appearance.Image = btnLegendePfeileGrau.Appearance.Image = ResourceHelper.getResourceImage("Buch.png");
                pbGrau.Image = ResourceHelper.getResourceImage("KastenGrau.png");
            }
		}

        /// <summary>
        /// Refreshes both tabs whenever the customer data changes. The base implementation runs
        /// first so the shared state this screen reads from Kunde is current before anything is
        /// drawn.
        /// </summary>
        public override void DataUpdated()
        {
            base.DataUpdated();
            // The scenario is cached in a field because SetPfeile reads it for every arrow. It is
            // assigned before the pyramid and arrows are drawn; SetPfeile would hit a null field
            // if this order were changed on the first update.
            szenario = (BIOSzenario) Kunde.getSzenario()
                ;
            // The pyramid on the overview tab is filled from the same scenario as the detail
            // arrows, so both tabs always show one data state.
            Absicherungspyramide.setPyramideAbsicherungsbedarf((BIOSzenario)Kunde.getSzenario(), bioPyramide1);
            SetPfeile();
            // Validation runs last so it sees the screen after both tabs have been refilled.
            checkValidation();
        }

        /// <summary>
        /// Fills the detail tab: one arrow per risk criterion and cover type, then one overall
        /// suitability arrow per cover. Nine criteria times seven covers gives 63 criterion arrows
        /// plus 7 overall ones. The szenario field must already be set, so this may only run after
        /// DataUpdated has assigned it.
        /// </summary>
        private void SetPfeile()
        {
            // ** Familiäre Situation **
            pbFamiliaereSituationSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.FamiliaereSituation, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            // Within each criterion block the seven calls run through the covers in screen order
            // from left to right, Schwere Krankheiten in pnlSKV at x 193 through to RLS in pnlTod
            // at x 738; a new cover needs one line in every block.
            pbFamiliaereSituationUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.FamiliaereSituation, EnumRisikoKategorie.UNFALL));
            pbFamiliaereSituationGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.FamiliaereSituation, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbFamiliaereSituationBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.FamiliaereSituation, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbFamiliaereSituationKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.FamiliaereSituation, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbFamiliaereSituationPflegefall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.FamiliaereSituation, EnumRisikoKategorie.PFLEGEFALL));
            pbFamiliaereSituationRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.FamiliaereSituation, EnumRisikoKategorie.RLS));

            // ** Einkommen **
            pbEinkommenSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Einkommen, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            // getPunkteverteilung is called again for every box rather than held in a local, so
            // all 63 reads go through the scenario cached at the start of DataUpdated.
            pbEinkommenUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Einkommen, EnumRisikoKategorie.UNFALL));
            pbEinkommenGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Einkommen, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbEinkommenBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Einkommen, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbEinkommenKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Einkommen, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbEinkommenPflege.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Einkommen, EnumRisikoKategorie.PFLEGEFALL));
            pbEinkommenRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Einkommen, EnumRisikoKategorie.RLS));

            // ** Wohneigentum **
            pbWohneigentumSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Wohneigentum, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            // The Wohneigentum row sits beside caption label19 and the info button
            // infoAbsicherungImmobilie, whose help text is keyed Immobilie rather than
            // Wohneigentum.
            pbWohneigentumUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Wohneigentum, EnumRisikoKategorie.UNFALL));
            pbWohneigentumGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Wohneigentum, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbWohneigentumBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Wohneigentum, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbWohneigentumKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Wohneigentum, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbWohneigentumPflege.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Wohneigentum, EnumRisikoKategorie.PFLEGEFALL));
            pbWohneigentumRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Wohneigentum, EnumRisikoKategorie.RLS));

            // ** Verdienstsituation **
            pbVerdienstsituationSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Verdienstsituation, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            // The Verdienstsituation row is a separate criterion from the Einkommen row above it
            // and has its own caption label22 and its own help key.
            pbVerdienstsituationUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Verdienstsituation, EnumRisikoKategorie.UNFALL));
            pbVerdienstsituationGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Verdienstsituation, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbVerdienstsituationBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Verdienstsituation, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbVerdienstsituationKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Verdienstsituation, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbVerdienstsituationPflege.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Verdienstsituation, EnumRisikoKategorie.PFLEGEFALL));
            pbVerdienstsituationRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Verdienstsituation, EnumRisikoKategorie.RLS));

            // ** Vermögenssituation **
            pbVermoegenssituationSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Vermoegenssituation, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            pbVermoegenssituationUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Vermoegenssituation, EnumRisikoKategorie.UNFALL));
            pbVermoegenssituationGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Vermoegenssituation, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbVermoegenssituationBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Vermoegenssituation, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbVermoegenssituationKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Vermoegenssituation, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbVermoegenssituationPflege.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Vermoegenssituation, EnumRisikoKategorie.PFLEGEFALL));
            pbVermoegenssituationRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Vermoegenssituation, EnumRisikoKategorie.RLS));

            // ** Gefährliche Hobbys **
            pbGefaehrlicheHoobysSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.GefaehrlicheHobbys, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            // The enum member is GefaehrlicheHobbys while the picture box fields are spelled
            // Hoobys; only the field names carry that spelling.
            pbGefaehrlicheHoobysUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.GefaehrlicheHobbys, EnumRisikoKategorie.UNFALL));
            pbGefaehrlicheHoobysGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.GefaehrlicheHobbys, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbGefaehrlicheHoobysBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.GefaehrlicheHobbys, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbGefaehrlicheHoobysKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.GefaehrlicheHobbys, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbGefaehrlicheHoobysPflege.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.GefaehrlicheHobbys, EnumRisikoKategorie.PFLEGEFALL));
            pbGefaehrlicheHoobysRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.GefaehrlicheHobbys, EnumRisikoKategorie.RLS));

            // ** Berufliches Risiko **
            pbBeruflichesRisikoSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.BeruflichesRisiko, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            // BeruflichesRisiko feeds the row whose info button opens a larger help dialog than
            // the other rows.
            pbBeruflichesRisikoUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.BeruflichesRisiko, EnumRisikoKategorie.UNFALL));
            pbBeruflichesRisikoGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.BeruflichesRisiko, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbBeruflichesRisikoBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.BeruflichesRisiko, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbBeruflichesRisikoKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.BeruflichesRisiko, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbBeruflichesRisikoPflege.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.BeruflichesRisiko, EnumRisikoKategorie.PFLEGEFALL));
            pbBeruflichesRisikoRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.BeruflichesRisiko, EnumRisikoKategorie.RLS));          

            // ** Selbstständigkeit **
            pbSelbststaendigSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.SelbststaendigFreiberufler, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            // The enum member SelbststaendigFreiberufler feeds the row captioned
            // Selbstständigkeit.
            pbSelbststaendigUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.SelbststaendigFreiberufler, EnumRisikoKategorie.UNFALL));
            pbSelbststaendigGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.SelbststaendigFreiberufler, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbSelbststaendigBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.SelbststaendigFreiberufler, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbSelbststaendigKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.SelbststaendigFreiberufler, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbSelbststaendigPflege.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.SelbststaendigFreiberufler, EnumRisikoKategorie.PFLEGEFALL));
            pbSelbststaendigRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.SelbststaendigFreiberufler, EnumRisikoKategorie.RLS));

            // ** Raucher/BMI **
            pbRaucherSKV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Raucher, EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            // The enum member Raucher feeds the row captioned Raucher/BMI.
            pbRaucherUnfall.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Raucher, EnumRisikoKategorie.UNFALL));
            pbRaucherGFV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Raucher, EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
            pbRaucherBuEu.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Raucher, EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            pbRaucherKTG.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Raucher, EnumRisikoKategorie.KRANKENTAGEGELD));
            pbRaucherPflege.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Raucher, EnumRisikoKategorie.PFLEGEFALL));
            pbRaucherRiLV.Image = getPfeil(szenario.getPunkteverteilung().getPunkte(EnumKriterieneinteilung.Raucher, EnumRisikoKategorie.RLS));

            // **  Ampeln  **
            // * Eignung *
            Ampel ampel = szenario.getPunkteverteilung().getEignung()
                .get((int)EnumRisikoKategorie.SCHWEREKRANKHEITEN);
            // Uses the Ampel overload of getPfeil; Ampel.Gelb, for example, gives PfeilGelb.png,
            // an image that no criterion score can produce.
            pbSKV.Image = getPfeil(ampel);
            // Greying only ever happens here and is never undone in this class. If the same
            // instance receives DataUpdated again, the criterion rows reassign every picture box
            // first, so a column only stays grey while its cover is still rated nichtsinnvoll.
            if (ampel == Ampel.Grau) {
                // This has to run after the criterion blocks above, because it overwrites the nine
                // Schwere Krankheiten boxes just set with the grey circle; moving it before them
                // would let the scores reappear in a column rated Grau.
                setPanelGrau(pnlSKV);
            }
            // getEignung is indexed by the integer value of EnumRisikoKategorie, so its entries
            // must stay in the enum's order for each overall box to read its own cover.
            ampel = szenario.getPunkteverteilung().getEignung()
                .get((int)EnumRisikoKategorie.UNFALL);
            pbUnfall.Image = getPfeil(ampel);
            if (ampel == Ampel.Grau) {
                // Greys the nine boxes in pnlUnfall; the overall box pbUnfall already shows the
                // grey circle, since getPfeil maps Grau to its default case.
                setPanelGrau(pnlUnfall);
            }
            ampel = szenario.getPunkteverteilung().getEignung()
                .get((int)EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN);
            // Verlust von Grundfähigkeiten is read through the enum member
            // VERLUSTVONGRUNDFAEHIGKEITEN and drawn in pbGFV and pnlGFV.
            pbGFV.Image = getPfeil(ampel);
            if (ampel == Ampel.Grau) {
                setPanelGrau(pnlGFV);
            }
            ampel = szenario.getPunkteverteilung().getEignung()
                .get((int)EnumRisikoKategorie.BERUFSUNFAEHIGKEIT);
            pbBuEu.Image = getPfeil(ampel);
            if (ampel == Ampel.Grau) {
                // The BU/EU panel is named pnlBUEU in capitals, while its picture boxes use BuEu.
                setPanelGrau(pnlBUEU);
            }
            ampel = szenario.getPunkteverteilung().getEignung()
                .get((int)EnumRisikoKategorie.KRANKENTAGEGELD);
            // Krankentagegeld is read through KRANKENTAGEGELD and drawn in pbKTG and pnlKTG.
            pbKTG.Image = getPfeil(ampel);
            if (ampel == Ampel.Grau) {
                setPanelGrau(pnlKTG);
            }
            ampel = szenario.getPunkteverteilung().getEignung()
                .get((int)EnumRisikoKategorie.PFLEGEFALL);
            // The Pflegefall suitability greys pnlPflege, which also holds
            // pbFamiliaereSituationPflegefall.
            pbPflege.Image = getPfeil(ampel);
            if (ampel == Ampel.Grau) {
                setPanelGrau(pnlPflege);
            }
            ampel = szenario.getPunkteverteilung().getEignung()
                .get((int)EnumRisikoKategorie.RLS);
            pbRiLV.Image = getPfeil(ampel);
            if (ampel == Ampel.Grau) {
                // The RiLV cover has its arrows in pnlTod, so this pairing has to stay in step
                // with the column the designer file places the RiLV picture boxes in.
                setPanelGrau(pnlTod);
            }
        }

        /// <summary>
        /// graue Symbole in den Panels setzen
        /// </summary>
        private void setPanelGrau(UltraPanel panel)
        {
            // Every control in the panel's client area is cast to UltraPictureBox, so a panel may
            // only ever hold picture boxes; adding a label or any other control here makes the
            // cast throw an InvalidCastException when that cover is greyed out.
            foreach (Control ctrl in panel.ClientArea.Controls) {
                ((UltraPictureBox)ctrl).Image = getPfeil(Ampel.Grau);
            }

        }

        /// <summary>
        /// Maps a criterion score to its arrow. Negative scores get green images, zero a grey ring,
        /// positive scores red ones. Both 2 and 3 map to the same dark red arrow, so the display
        /// cannot tell them apart. Null and any value outside -2..3 fall to the grey circle, for
        /// example a score of 4 or -3.
        /// </summary>
        private Image getPfeil(int? value)
        {
            // A null score matches no case and takes the default, the same as an out-of-range
            // number.
            switch (value)
            {
                // -2 has its own downward green arrow, while -1 uses the plain green arrow that
                // getPfeil(Ampel) also shows for Gruen.
                case -2: return ResourceHelper.getResourceImage("PFEILGRUEN_DOWN.png");
                case -1: return ResourceHelper.getResourceImage("PfeilGruen.png");
                // Zero gets RingGrau.png, a different image from the KreisGrau.png default, so a
                // neutral score stays distinguishable from a missing or out-of-range one.
                case 0: return ResourceHelper.getResourceImage("RingGrau.png");
                case 1: return ResourceHelper.getResourceImage("PfeilRot.png");
                case 2: return ResourceHelper.getResourceImage("PfeilDunkelRot.png");
                case 3: return ResourceHelper.getResourceImage("PfeilDunkelRot.png");
                default: return ResourceHelper.getResourceImage("KreisGrau.png");
            }
        }

        /// <summary>
        /// Maps an overall suitability to its arrow using the same image set as the criterion
        /// scores, so schwarz and a criterion score of 2 or 3 look identical. Every value not
        /// listed, including nichtsinnvoll, returns the grey circle; setPanelGrau relies on this
        /// for the greyed columns.
        /// </summary>
        private Image getPfeil(Ampel ampel)
        {
            switch (ampel)
            {
                // DunkelRot and Rot share their images with criterion scores 2 or 3 and 1.
                case Ampel.DunkelRot: return ResourceHelper.getResourceImage("PfeilDunkelRot.png");
                case Ampel.Rot: return ResourceHelper.getResourceImage("PfeilRot.png");
                // Gelb is the only value with an image that the int? overload never returns.
                case Ampel.Gelb: return ResourceHelper.getResourceImage("PfeilGelb.png");
                case Ampel.Gruen: return ResourceHelper.getResourceImage("PfeilGruen.png");
                // Ampel.Grau has no case of its own and lands here, which is how both the overall
                // box and, through setPanelGrau, the whole column show the grey circle.
                default: return ResourceHelper.getResourceImage("KreisGrau.png");
            }
        }

        /// <summary>
        /// openInfoBox gets the help key first, then the same text twice; the key has to match a
        /// stored help text exactly.
        /// </summary>
        private void infoAbsicherungfamSituation_Click(object sender, EventArgs e) {
            openInfoBox("InfoAbsicherungfamSituation", "familiäre Situation", "familiäre Situation");
        }

        private void infoAbsicherungEinkommen_Click(object sender, EventArgs e) {
            openInfoBox("InfoAbsicherungEinkommen", "Einkommen", "Einkommen");
        }

        private void infoAbsicherungImmobilie_Click(object sender, EventArgs e) {
            // The key Immobilie belongs to the row captioned Wohneigentum.
            openInfoBox("InfoAbsicherungImmobilie", "Immobilie", "Immobilie");
        }

        private void infoAbsicherungVerdienstsituation_Click(object sender, EventArgs e) {
            // Key, title and heading all follow the caption Verdienstsituation.
            openInfoBox("InfoAbsicherungVerdienstsituation", "Verdienstsituation", "Verdienstsituation");
        }

        private void infoAbsicherungVermoegenssituation_Click(object sender, EventArgs e) {
            // The first argument is the key of the help text and is passed with umlauts exactly as
            // written; it has to match the stored key character for character, so it cannot be
            // spelled like the handler name.
            openInfoBox("InfoAbsicherungVermögenssituation", "Vermögenssituation", "Vermögenssituation");
        }

        private void infoAbsicherunggefaehrlicheHobbys_Click(object sender, EventArgs e) {
            // The help key here is written with ä, unlike the oe spelling in the method name;
            // changing it to the method's spelling would point at a different help text.
            openInfoBox("InfoAbsicherunggefährlicheHobbys", "gefährliche Hobbys", "gefährliche Hobbys");
        }

        private void infoAbsicherungberuflichesRisiko_Click(object sender, EventArgs e) {
            // Unlike the other info buttons, this help text opens through HTMLInfoBox directly
            // with an explicit dialog size of 850 by 500, so this content gets a larger window
            // than the one used by openInfoBox. It is shown modally, so the screen stays blocked
            // until it is closed.
            HTMLInfoBox dlg = new HTMLInfoBox("InfoAbsicherungberuflichesRisiko", "berufliches Risiko", "berufliches Risiko", 850, 500);
            // ShowDialog returns only after the user closes the dialog; its result is not used.
            dlg.ShowDialog();
        }

        private void infoAbsicherungSelbständigkeit_Click(object sender, EventArgs e) {
            // The key is spelled Selbständigkeit while the title and heading read
            // Selbstständigkeit; the key must keep its own spelling to find its text.
            openInfoBox("InfoAbsicherungSelbständigkeit", "Selbstständigkeit", "Selbstständigkeit");
        }

        private void infoAbsicherungRaucherBMI_Click(object sender, EventArgs e) {
            // The slash in Raucher/BMI is part of the title and heading text, the same as in the
            // row caption.
            openInfoBox("InfoAbsicherungRaucherBMI", "Raucher/BMI", "Raucher/BMI");
        }

        private void btnLegendePfeileGrau_Click(object sender, EventArgs e)
        {
            // The grey legend button sits above the criterion rows and explains the per-criterion
            // arrows.
            openInfoBox("InfoAbsicherungLegendeDetail", "Legende persönliche Risikosituation", "Legende persönliche Risikosituation");
        }
        private void btnLegendePfeileFarbe_Click(object sender, EventArgs e)
        {
            // The coloured legend button sits above the overall suitability row and explains the
            // overall arrows.
            openInfoBox("InfoAbsicherungLegendeGesamt", "Legende Absicherungsbedarf", "Legende Absicherungsbedarf");
        }

        /// <summary>
        /// Disposes the designer container only on an explicit dispose, then lets the base class
        /// release the rest, so the base call must stay last.
        /// </summary>
        protected override void Dispose(bool disposing)
		{
			if (disposing && (this.components != null))
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
        }

        /// <summary>
        /// Builds both pages: the overview page gets the legend, the grey box and the pyramid; the
        /// detail page gets the captions, the nine info buttons, the two legend buttons, the seven
        /// overall boxes and the seven column panels with their 63 boxes. Layout is suspended on
        /// every panel and its ClientArea until all children are added, then resumed in the same
        /// order. The detail page and the shared pages start at (-10000, -10000) until the tab
        /// control places the selected page; eleven Click handlers are wired here.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.pbGrau = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.legendeFarben1 = new DrateMex.BIO.CustomControls.LegendeFarben();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.bioPyramide1 = new DrateMex.BIO.Components.BioPyramide.BioPyramide();
            this.pbBeruflichesRisikoBuEu1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label29 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.label26 = new Infragistics.Win.Misc.UltraLabel();
            this.label27 = new Infragistics.Win.Misc.UltraLabel();
            this.label28 = new Infragistics.Win.Misc.UltraLabel();
            this.btnLegendePfeileFarbe = new Infragistics.Win.Misc.UltraButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.btnLegendePfeileGrau = new Infragistics.Win.Misc.UltraButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pbRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.infoAbsicherungRaucherBMI = new Common_UI.ButtonControls.InfoButton();
            this.infoAbsicherungSelbständigkeit = new Common_UI.ButtonControls.InfoButton();
            this.infoAbsicherungberuflichesRisiko = new Common_UI.ButtonControls.InfoButton();
            this.infoAbsicherunggefaehrlicheHobbys = new Common_UI.ButtonControls.InfoButton();
            this.infoAbsicherungVermoegenssituation = new Common_UI.ButtonControls.InfoButton();
            this.infoAbsicherungVerdienstsituation = new Common_UI.ButtonControls.InfoButton();
            this.infoAbsicherungImmobilie = new Common_UI.ButtonControls.InfoButton();
            this.infoAbsicherungEinkommen = new Common_UI.ButtonControls.InfoButton();
            this.infoAbsicherungfamSituation = new Common_UI.ButtonControls.InfoButton();
            this.label23 = new Infragistics.Win.Misc.UltraLabel();
            this.label24 = new Infragistics.Win.Misc.UltraLabel();
            this.label25 = new Infragistics.Win.Misc.UltraLabel();
            this.label20 = new Infragistics.Win.Misc.UltraLabel();
            this.label21 = new Infragistics.Win.Misc.UltraLabel();
            this.label22 = new Infragistics.Win.Misc.UltraLabel();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlTod = new Infragistics.Win.Misc.UltraPanel();
            this.pbRaucherRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbSelbststaendigRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbBeruflichesRisikoRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbGefaehrlicheHoobysRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVermoegenssituationRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVerdienstsituationRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbWohneigentumRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbEinkommenRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbFamiliaereSituationRiLV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlPflege = new Infragistics.Win.Misc.UltraPanel();
            this.pbRaucherPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbSelbststaendigPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbBeruflichesRisikoPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbGefaehrlicheHoobysPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVermoegenssituationPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVerdienstsituationPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbWohneigentumPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbEinkommenPflege = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbFamiliaereSituationPflegefall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlKTG = new Infragistics.Win.Misc.UltraPanel();
            this.pbRaucherKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbSelbststaendigKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbBeruflichesRisikoKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbGefaehrlicheHoobysKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVermoegenssituationKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVerdienstsituationKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbWohneigentumKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbEinkommenKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbFamiliaereSituationKTG = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlBUEU = new Infragistics.Win.Misc.UltraPanel();
            this.pbRaucherBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbSelbststaendigBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbBeruflichesRisikoBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbGefaehrlicheHoobysBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVermoegenssituationBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVerdienstsituationBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbWohneigentumBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbEinkommenBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbFamiliaereSituationBuEu = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlGFV = new Infragistics.Win.Misc.UltraPanel();
            this.pbRaucherGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbSelbststaendigGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbBeruflichesRisikoGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbGefaehrlicheHoobysGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVermoegenssituationGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVerdienstsituationGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbWohneigentumGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbEinkommenGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbFamiliaereSituationGFV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlUnfall = new Infragistics.Win.Misc.UltraPanel();
            this.pbRaucherUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbSelbststaendigUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbBeruflichesRisikoUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbGefaehrlicheHoobysUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVermoegenssituationUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVerdienstsituationUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbWohneigentumUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbEinkommenUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbFamiliaereSituationUnfall = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pnlSKV = new Infragistics.Win.Misc.UltraPanel();
            this.pbRaucherSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbSelbststaendigSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbBeruflichesRisikoSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbGefaehrlicheHoobysSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVermoegenssituationSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbVerdienstsituationSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbWohneigentumSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbEinkommenSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbFamiliaereSituationSKV = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.ultraTabSharedControlsPage2 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.utabCtrlAuswertung = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabPageControl1.SuspendLayout();
            this.pbBeruflichesRisikoBuEu1.SuspendLayout();
            this.pnlTod.ClientArea.SuspendLayout();
            this.pnlTod.SuspendLayout();
            this.pnlPflege.ClientArea.SuspendLayout();
            this.pnlPflege.SuspendLayout();
            this.pnlKTG.ClientArea.SuspendLayout();
            this.pnlKTG.SuspendLayout();
            this.pnlBUEU.ClientArea.SuspendLayout();
            this.pnlBUEU.SuspendLayout();
            this.pnlGFV.ClientArea.SuspendLayout();
            this.pnlGFV.SuspendLayout();
            this.pnlUnfall.ClientArea.SuspendLayout();
            this.pnlUnfall.SuspendLayout();
            this.pnlSKV.ClientArea.SuspendLayout();
            this.pnlSKV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.label13);
            this.ultraTabPageControl1.Controls.Add(this.pbGrau);
            this.ultraTabPageControl1.Controls.Add(this.legendeFarben1);
            this.ultraTabPageControl1.Controls.Add(this.label1);
            this.ultraTabPageControl1.Controls.Add(this.bioPyramide1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(807, 537);
            // 
            // label13
            // 
            this.label13.BackColorInternal = System.Drawing.Color.Transparent;
            this.label13.Location = new System.Drawing.Point(36, 169);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(198, 44);
            this.label13.TabIndex = 191;
            this.label13.Text = "Absicherung nicht sinnvoll/\r\nnicht möglich";
            // 
            // pbGrau
            // 
            this.pbGrau.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGrau.Location = new System.Drawing.Point(10, 178);
            this.pbGrau.Name = "pbGrau";
            this.pbGrau.Size = new System.Drawing.Size(24, 24);
            this.pbGrau.TabIndex = 190;
            // 
            // legendeFarben1
            // 
            this.legendeFarben1.BackColor = System.Drawing.Color.Transparent;
            this.legendeFarben1.Location = new System.Drawing.Point(7, 48);
            this.legendeFarben1.Name = "legendeFarben1";
            this.legendeFarben1.Size = new System.Drawing.Size(277, 118);
            this.legendeFarben1.Style = null;
            this.legendeFarben1.TabIndex = 176;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(4, 13);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(288, 50);
            this.label1.TabIndex = 174;
            this.label1.Tag = "labelTop";
            this.label1.Text = "Aufgrund Ihrer persönlichen Angaben ergibt sich folgende Auswertung für Sie: ";
            // 
            // bioPyramide1
            // 
            this.bioPyramide1.BackColor = System.Drawing.Color.Transparent;
            this.bioPyramide1.BorderShadowColor = System.Drawing.Color.Empty;
            this.bioPyramide1.ColorGelb = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(17)))));
            this.bioPyramide1.ColorGrau = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(213)))), ((int)(((byte)(193)))));
            this.bioPyramide1.ColorGruen = System.Drawing.Color.FromArgb(((int)(((byte)(61)))), ((int)(((byte)(175)))), ((int)(((byte)(51)))));
            this.bioPyramide1.ColorMarkiert = System.Drawing.Color.FromArgb(((int)(((byte)(228)))), ((int)(((byte)(31)))), ((int)(((byte)(31)))));
            this.bioPyramide1.ColorRot = System.Drawing.Color.FromArgb(((int)(((byte)(228)))), ((int)(((byte)(31)))), ((int)(((byte)(31)))));
            this.bioPyramide1.ColorTexte = System.Drawing.Color.White;
            this.bioPyramide1.FontSchichten = new System.Drawing.Font("Arial", 16F);
            this.bioPyramide1.Location = new System.Drawing.Point(9, 49);
            this.bioPyramide1.Modus = DrateMex.BIO.Components.BioPyramide.Modus.AMPELMODUSEINSCHICHTIG;
            this.bioPyramide1.Name = "bioPyramide1";
            this.bioPyramide1.Size = new System.Drawing.Size(795, 488);
            this.bioPyramide1.TabIndex = 175;
            this.bioPyramide1.Tag = "ignore";
            // 
            // pbBeruflichesRisikoBuEu1
            // 
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label29);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label5);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label6);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label14);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label15);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label26);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label27);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label28);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.btnLegendePfeileFarbe);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label4);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.btnLegendePfeileGrau);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label3);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pbRiLV);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pbPflege);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pbKTG);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pbBuEu);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pbGFV);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pbUnfall);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pbSKV);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label2);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherungRaucherBMI);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherungSelbständigkeit);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherungberuflichesRisiko);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherunggefaehrlicheHobbys);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherungVermoegenssituation);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherungVerdienstsituation);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherungImmobilie);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherungEinkommen);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.infoAbsicherungfamSituation);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label23);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label24);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label25);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label20);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label21);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label22);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label19);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label18);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label17);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label16);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label12);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label11);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label10);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label9);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label8);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.label7);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pnlTod);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pnlPflege);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pnlKTG);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pnlBUEU);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pnlGFV);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pnlUnfall);
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pnlSKV);
            this.pbBeruflichesRisikoBuEu1.Location = new System.Drawing.Point(-10000, -10000);
            this.pbBeruflichesRisikoBuEu1.Name = "pbBeruflichesRisikoBuEu1";
            this.pbBeruflichesRisikoBuEu1.Size = new System.Drawing.Size(807, 537);
            // 
            // label29
            // 
            this.label29.Location = new System.Drawing.Point(2, 81);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(152, 22);
            this.label29.TabIndex = 320;
            this.label29.Tag = "labelUnderline";
            this.label29.Text = "Risikokriterium:";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(709, 443);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(85, 35);
            this.label5.TabIndex = 319;
            this.label5.Tag = "labelMiddle";
            this.label5.Text = "Tod";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(621, 443);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(85, 35);
            this.label6.TabIndex = 318;
            this.label6.Tag = "labelMiddle";
            this.label6.Text = "Pflegefall";
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(539, 443);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(85, 35);
            this.label14.TabIndex = 317;
            this.label14.Tag = "labelMiddle";
            this.label14.Text = "Kranken-\r\ntagegeld";
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(436, 443);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(109, 35);
            this.label15.TabIndex = 316;
            this.label15.Tag = "labelMiddle";
            this.label15.Text = "Berufs-/Erwerbs-\r\nunfähigkeit";
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(335, 443);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(103, 35);
            this.label26.TabIndex = 315;
            this.label26.Tag = "labelMiddle";
            this.label26.Text = "Verlust von\r\nGrundfähigkeiten";
            // 
            // label27
            // 
            this.label27.Location = new System.Drawing.Point(253, 443);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(85, 35);
            this.label27.TabIndex = 314;
            this.label27.Tag = "labelMiddle";
            this.label27.Text = "Unfall";
            // 
            // label28
            // 
            this.label28.Location = new System.Drawing.Point(172, 443);
            this.label28.Name = "label28";
            this.label28.Size = new System.Drawing.Size(85, 35);
            this.label28.TabIndex = 313;
            this.label28.Tag = "labelMiddle";
            this.label28.Text = "Schwere\r\nKrankheiten";
            // 
            // btnLegendePfeileFarbe
            // 
            appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance1.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.btnLegendePfeileFarbe.Appearance = appearance1;
            this.btnLegendePfeileFarbe.BackColorInternal = System.Drawing.Color.White;
            this.btnLegendePfeileFarbe.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnLegendePfeileFarbe.ForeColor = System.Drawing.Color.Black;
            this.btnLegendePfeileFarbe.Location = new System.Drawing.Point(194, 400);
            this.btnLegendePfeileFarbe.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnLegendePfeileFarbe.Name = "btnLegendePfeileFarbe";
            this.btnLegendePfeileFarbe.Size = new System.Drawing.Size(112, 25);
            this.btnLegendePfeileFarbe.TabIndex = 312;
            this.btnLegendePfeileFarbe.TabStop = false;
            this.btnLegendePfeileFarbe.Tag = "buttonDefault";
            this.btnLegendePfeileFarbe.Text = "Legende";
            this.btnLegendePfeileFarbe.Click += new System.EventHandler(this.btnLegendePfeileFarbe_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(3, 402);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(254, 22);
            this.label4.TabIndex = 311;
            this.label4.Tag = "labelBold";
            this.label4.Text = "Ihr Absicherungsbedarf";
            // 
            // btnLegendePfeileGrau
            // 
            appearance2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance2.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.btnLegendePfeileGrau.Appearance = appearance2;
            this.btnLegendePfeileGrau.BackColorInternal = System.Drawing.Color.White;
            this.btnLegendePfeileGrau.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnLegendePfeileGrau.ForeColor = System.Drawing.Color.Black;
            this.btnLegendePfeileGrau.Location = new System.Drawing.Point(194, 10);
            this.btnLegendePfeileGrau.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnLegendePfeileGrau.Name = "btnLegendePfeileGrau";
            this.btnLegendePfeileGrau.Size = new System.Drawing.Size(112, 25);
            this.btnLegendePfeileGrau.TabIndex = 310;
            this.btnLegendePfeileGrau.TabStop = false;
            this.btnLegendePfeileGrau.Tag = "buttonDefault";
            this.btnLegendePfeileGrau.Text = "Legende";
            this.btnLegendePfeileGrau.Click += new System.EventHandler(this.btnLegendePfeileGrau_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(3, 11);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(254, 22);
            this.label3.TabIndex = 309;
            this.label3.Tag = "labelBold";
            this.label3.Text = "Ihre persönliche Risikosituation";
            // 
            // pbRiLV
            // 
            this.pbRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbRiLV.Location = new System.Drawing.Point(742, 491);
            this.pbRiLV.Name = "pbRiLV";
            this.pbRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbRiLV.TabIndex = 277;
            // 
            // pbPflege
            // 
            this.pbPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbPflege.Location = new System.Drawing.Point(652, 491);
            this.pbPflege.Name = "pbPflege";
            this.pbPflege.Size = new System.Drawing.Size(24, 24);
            this.pbPflege.TabIndex = 276;
            // 
            // pbKTG
            // 
            this.pbKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbKTG.Location = new System.Drawing.Point(562, 491);
            this.pbKTG.Name = "pbKTG";
            this.pbKTG.Size = new System.Drawing.Size(24, 24);
            this.pbKTG.TabIndex = 275;
            // 
            // pbBuEu
            // 
            this.pbBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbBuEu.Location = new System.Drawing.Point(472, 491);
            this.pbBuEu.Name = "pbBuEu";
            this.pbBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbBuEu.TabIndex = 274;
            // 
            // pbGFV
            // 
            this.pbGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGFV.Location = new System.Drawing.Point(382, 491);
            this.pbGFV.Name = "pbGFV";
            this.pbGFV.Size = new System.Drawing.Size(24, 24);
            this.pbGFV.TabIndex = 273;
            // 
            // pbUnfall
            // 
            this.pbUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbUnfall.Location = new System.Drawing.Point(292, 491);
            this.pbUnfall.Name = "pbUnfall";
            this.pbUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbUnfall.TabIndex = 272;
            // 
            // pbSKV
            // 
            this.pbSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbSKV.Location = new System.Drawing.Point(202, 491);
            this.pbSKV.Name = "pbSKV";
            this.pbSKV.Size = new System.Drawing.Size(24, 24);
            this.pbSKV.TabIndex = 271;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 489);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(152, 22);
            this.label2.TabIndex = 301;
            this.label2.Text = "Absicherungsbedarf";
            // 
            // infoAbsicherungRaucherBMI
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungRaucherBMI.Appearance = appearance3;
            this.infoAbsicherungRaucherBMI.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungRaucherBMI.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungRaucherBMI.Location = new System.Drawing.Point(132, 361);
            this.infoAbsicherungRaucherBMI.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherungRaucherBMI.Name = "infoAbsicherungRaucherBMI";
            this.infoAbsicherungRaucherBMI.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungRaucherBMI.TabIndex = 287;
            this.infoAbsicherungRaucherBMI.TabStop = false;
            this.infoAbsicherungRaucherBMI.Tag = "infoButton";
            this.infoAbsicherungRaucherBMI.Click += new System.EventHandler(this.infoAbsicherungRaucherBMI_Click);
            // 
            // infoAbsicherungSelbständigkeit
            // 
            appearance4.BackColor = System.Drawing.Color.Red;
            appearance4.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungSelbständigkeit.Appearance = appearance4;
            this.infoAbsicherungSelbständigkeit.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungSelbständigkeit.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungSelbständigkeit.Location = new System.Drawing.Point(132, 330);
            this.infoAbsicherungSelbständigkeit.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherungSelbständigkeit.Name = "infoAbsicherungSelbständigkeit";
            this.infoAbsicherungSelbständigkeit.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungSelbständigkeit.TabIndex = 286;
            this.infoAbsicherungSelbständigkeit.TabStop = false;
            this.infoAbsicherungSelbständigkeit.Tag = "infoButton";
            this.infoAbsicherungSelbständigkeit.Click += new System.EventHandler(this.infoAbsicherungSelbständigkeit_Click);
            // 
            // infoAbsicherungberuflichesRisiko
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungberuflichesRisiko.Appearance = appearance5;
            this.infoAbsicherungberuflichesRisiko.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungberuflichesRisiko.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungberuflichesRisiko.Location = new System.Drawing.Point(132, 299);
            this.infoAbsicherungberuflichesRisiko.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherungberuflichesRisiko.Name = "infoAbsicherungberuflichesRisiko";
            this.infoAbsicherungberuflichesRisiko.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungberuflichesRisiko.TabIndex = 285;
            this.infoAbsicherungberuflichesRisiko.TabStop = false;
            this.infoAbsicherungberuflichesRisiko.Tag = "infoButton";
            this.infoAbsicherungberuflichesRisiko.Click += new System.EventHandler(this.infoAbsicherungberuflichesRisiko_Click);
            // 
            // infoAbsicherunggefaehrlicheHobbys
            // 
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherunggefaehrlicheHobbys.Appearance = appearance6;
            this.infoAbsicherunggefaehrlicheHobbys.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherunggefaehrlicheHobbys.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherunggefaehrlicheHobbys.Location = new System.Drawing.Point(132, 267);
            this.infoAbsicherunggefaehrlicheHobbys.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherunggefaehrlicheHobbys.Name = "infoAbsicherunggefaehrlicheHobbys";
            this.infoAbsicherunggefaehrlicheHobbys.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherunggefaehrlicheHobbys.TabIndex = 284;
            this.infoAbsicherunggefaehrlicheHobbys.TabStop = false;
            this.infoAbsicherunggefaehrlicheHobbys.Tag = "infoButton";
            this.infoAbsicherunggefaehrlicheHobbys.Click += new System.EventHandler(this.infoAbsicherunggefaehrlicheHobbys_Click);
            // 
            // infoAbsicherungVermoegenssituation
            // 
            appearance7.BackColor = System.Drawing.Color.Red;
            appearance7.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungVermoegenssituation.Appearance = appearance7;
            this.infoAbsicherungVermoegenssituation.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungVermoegenssituation.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungVermoegenssituation.Location = new System.Drawing.Point(132, 236);
            this.infoAbsicherungVermoegenssituation.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherungVermoegenssituation.Name = "infoAbsicherungVermoegenssituation";
            this.infoAbsicherungVermoegenssituation.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungVermoegenssituation.TabIndex = 283;
            this.infoAbsicherungVermoegenssituation.TabStop = false;
            this.infoAbsicherungVermoegenssituation.Tag = "infoButton";
            this.infoAbsicherungVermoegenssituation.Click += new System.EventHandler(this.infoAbsicherungVermoegenssituation_Click);
            // 
            // infoAbsicherungVerdienstsituation
            // 
            appearance8.BackColor = System.Drawing.Color.Red;
            appearance8.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungVerdienstsituation.Appearance = appearance8;
            this.infoAbsicherungVerdienstsituation.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungVerdienstsituation.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungVerdienstsituation.Location = new System.Drawing.Point(132, 205);
            this.infoAbsicherungVerdienstsituation.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherungVerdienstsituation.Name = "infoAbsicherungVerdienstsituation";
            this.infoAbsicherungVerdienstsituation.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungVerdienstsituation.TabIndex = 282;
            this.infoAbsicherungVerdienstsituation.TabStop = false;
            this.infoAbsicherungVerdienstsituation.Tag = "infoButton";
            this.infoAbsicherungVerdienstsituation.Click += new System.EventHandler(this.infoAbsicherungVerdienstsituation_Click);
            // 
            // infoAbsicherungImmobilie
            // 
            appearance9.BackColor = System.Drawing.Color.Red;
            appearance9.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungImmobilie.Appearance = appearance9;
            this.infoAbsicherungImmobilie.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungImmobilie.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungImmobilie.Location = new System.Drawing.Point(132, 174);
            this.infoAbsicherungImmobilie.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherungImmobilie.Name = "infoAbsicherungImmobilie";
            this.infoAbsicherungImmobilie.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungImmobilie.TabIndex = 281;
            this.infoAbsicherungImmobilie.TabStop = false;
            this.infoAbsicherungImmobilie.Tag = "infoButton";
            this.infoAbsicherungImmobilie.Click += new System.EventHandler(this.infoAbsicherungImmobilie_Click);
            // 
            // infoAbsicherungEinkommen
            // 
            appearance10.BackColor = System.Drawing.Color.Red;
            appearance10.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungEinkommen.Appearance = appearance10;
            this.infoAbsicherungEinkommen.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungEinkommen.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungEinkommen.Location = new System.Drawing.Point(132, 143);
            this.infoAbsicherungEinkommen.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherungEinkommen.Name = "infoAbsicherungEinkommen";
            this.infoAbsicherungEinkommen.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungEinkommen.TabIndex = 280;
            this.infoAbsicherungEinkommen.TabStop = false;
            this.infoAbsicherungEinkommen.Tag = "infoButton";
            this.infoAbsicherungEinkommen.Click += new System.EventHandler(this.infoAbsicherungEinkommen_Click);
            // 
            // infoAbsicherungfamSituation
            // 
            appearance11.BackColor = System.Drawing.Color.Red;
            appearance11.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungfamSituation.Appearance = appearance11;
            this.infoAbsicherungfamSituation.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungfamSituation.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungfamSituation.Location = new System.Drawing.Point(132, 112);
            this.infoAbsicherungfamSituation.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbsicherungfamSituation.Name = "infoAbsicherungfamSituation";
            this.infoAbsicherungfamSituation.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungfamSituation.TabIndex = 279;
            this.infoAbsicherungfamSituation.TabStop = false;
            this.infoAbsicherungfamSituation.Tag = "infoButton";
            this.infoAbsicherungfamSituation.Click += new System.EventHandler(this.infoAbsicherungfamSituation_Click);
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(2, 361);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(152, 22);
            this.label23.TabIndex = 208;
            this.label23.Text = "Raucher/BMI";
            // 
            // label24
            // 
            this.label24.Location = new System.Drawing.Point(2, 330);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(152, 22);
            this.label24.TabIndex = 207;
            this.label24.Text = "Selbstständigkeit";
            // 
            // label25
            // 
            this.label25.Location = new System.Drawing.Point(2, 299);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(152, 22);
            this.label25.TabIndex = 206;
            this.label25.Text = "berufliches Risiko";
            // 
            // label20
            // 
            this.label20.Location = new System.Drawing.Point(2, 267);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(152, 22);
            this.label20.TabIndex = 205;
            this.label20.Text = "gefährliche Hobbys";
            // 
            // label21
            // 
            this.label21.Location = new System.Drawing.Point(2, 236);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(152, 22);
            this.label21.TabIndex = 204;
            this.label21.Text = "Vermögenssituation";
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(2, 205);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(152, 22);
            this.label22.TabIndex = 203;
            this.label22.Text = "Verdienstsituation";
            // 
            // label19
            // 
            this.label19.Location = new System.Drawing.Point(2, 174);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(152, 22);
            this.label19.TabIndex = 202;
            this.label19.Text = "Wohneigentum";
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(2, 143);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(152, 22);
            this.label18.TabIndex = 201;
            this.label18.Text = "Einkommen";
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(709, 54);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(85, 35);
            this.label17.TabIndex = 200;
            this.label17.Tag = "labelMiddle";
            this.label17.Text = "Tod";
            // 
            // label16
            // 
            this.label16.Location = new System.Drawing.Point(621, 54);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(85, 35);
            this.label16.TabIndex = 199;
            this.label16.Tag = "labelMiddle";
            this.label16.Text = "Pflegefall";
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(539, 54);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(85, 35);
            this.label12.TabIndex = 198;
            this.label12.Tag = "labelMiddle";
            this.label12.Text = "Kranken-\r\ntagegeld";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(436, 54);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(109, 35);
            this.label11.TabIndex = 197;
            this.label11.Tag = "labelMiddle";
            this.label11.Text = "Berufs-/Erwerbs-\r\nunfähigkeit";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(335, 54);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(103, 35);
            this.label10.TabIndex = 196;
            this.label10.Tag = "labelMiddle";
            this.label10.Text = "Verlust von\r\nGrundfähigkeiten";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(253, 54);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(85, 35);
            this.label9.TabIndex = 195;
            this.label9.Tag = "labelMiddle";
            this.label9.Text = "Unfall";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(172, 54);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(85, 35);
            this.label8.TabIndex = 194;
            this.label8.Tag = "labelMiddle";
            this.label8.Text = "Schwere\r\nKrankheiten";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(2, 112);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(152, 22);
            this.label7.TabIndex = 193;
            this.label7.Text = "familiäre Situation";
            // 
            // pnlTod
            // 
            // 
            // pnlTod.ClientArea
            // 
            this.pnlTod.ClientArea.Controls.Add(this.pbRaucherRiLV);
            this.pnlTod.ClientArea.Controls.Add(this.pbSelbststaendigRiLV);
            this.pnlTod.ClientArea.Controls.Add(this.pbBeruflichesRisikoRiLV);
            this.pnlTod.ClientArea.Controls.Add(this.pbGefaehrlicheHoobysRiLV);
            this.pnlTod.ClientArea.Controls.Add(this.pbVermoegenssituationRiLV);
            this.pnlTod.ClientArea.Controls.Add(this.pbVerdienstsituationRiLV);
            this.pnlTod.ClientArea.Controls.Add(this.pbWohneigentumRiLV);
            this.pnlTod.ClientArea.Controls.Add(this.pbEinkommenRiLV);
            this.pnlTod.ClientArea.Controls.Add(this.pbFamiliaereSituationRiLV);
            this.pnlTod.Location = new System.Drawing.Point(738, 96);
            this.pnlTod.Name = "pnlTod";
            this.pnlTod.Size = new System.Drawing.Size(35, 291);
            this.pnlTod.TabIndex = 308;
            // 
            // pbRaucherRiLV
            // 
            this.pbRaucherRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbRaucherRiLV.Location = new System.Drawing.Point(3, 263);
            this.pbRaucherRiLV.Name = "pbRaucherRiLV";
            this.pbRaucherRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbRaucherRiLV.TabIndex = 270;
            // 
            // pbSelbststaendigRiLV
            // 
            this.pbSelbststaendigRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbSelbststaendigRiLV.Location = new System.Drawing.Point(3, 232);
            this.pbSelbststaendigRiLV.Name = "pbSelbststaendigRiLV";
            this.pbSelbststaendigRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbSelbststaendigRiLV.TabIndex = 263;
            // 
            // pbBeruflichesRisikoRiLV
            // 
            this.pbBeruflichesRisikoRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbBeruflichesRisikoRiLV.Location = new System.Drawing.Point(3, 201);
            this.pbBeruflichesRisikoRiLV.Name = "pbBeruflichesRisikoRiLV";
            this.pbBeruflichesRisikoRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbBeruflichesRisikoRiLV.TabIndex = 256;
            // 
            // pbGefaehrlicheHoobysRiLV
            // 
            this.pbGefaehrlicheHoobysRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGefaehrlicheHoobysRiLV.Location = new System.Drawing.Point(3, 169);
            this.pbGefaehrlicheHoobysRiLV.Name = "pbGefaehrlicheHoobysRiLV";
            this.pbGefaehrlicheHoobysRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbGefaehrlicheHoobysRiLV.TabIndex = 249;
            // 
            // pbVermoegenssituationRiLV
            // 
            this.pbVermoegenssituationRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVermoegenssituationRiLV.Location = new System.Drawing.Point(3, 138);
            this.pbVermoegenssituationRiLV.Name = "pbVermoegenssituationRiLV";
            this.pbVermoegenssituationRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbVermoegenssituationRiLV.TabIndex = 242;
            // 
            // pbVerdienstsituationRiLV
            // 
            this.pbVerdienstsituationRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVerdienstsituationRiLV.Location = new System.Drawing.Point(3, 107);
            this.pbVerdienstsituationRiLV.Name = "pbVerdienstsituationRiLV";
            this.pbVerdienstsituationRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbVerdienstsituationRiLV.TabIndex = 235;
            // 
            // pbWohneigentumRiLV
            // 
            this.pbWohneigentumRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbWohneigentumRiLV.Location = new System.Drawing.Point(3, 76);
            this.pbWohneigentumRiLV.Name = "pbWohneigentumRiLV";
            this.pbWohneigentumRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbWohneigentumRiLV.TabIndex = 228;
            // 
            // pbEinkommenRiLV
            // 
            this.pbEinkommenRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbEinkommenRiLV.Location = new System.Drawing.Point(3, 45);
            this.pbEinkommenRiLV.Name = "pbEinkommenRiLV";
            this.pbEinkommenRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbEinkommenRiLV.TabIndex = 221;
            // 
            // pbFamiliaereSituationRiLV
            // 
            this.pbFamiliaereSituationRiLV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbFamiliaereSituationRiLV.Location = new System.Drawing.Point(3, 14);
            this.pbFamiliaereSituationRiLV.Name = "pbFamiliaereSituationRiLV";
            this.pbFamiliaereSituationRiLV.Size = new System.Drawing.Size(24, 24);
            this.pbFamiliaereSituationRiLV.TabIndex = 214;
            // 
            // pnlPflege
            // 
            // 
            // pnlPflege.ClientArea
            // 
            this.pnlPflege.ClientArea.Controls.Add(this.pbRaucherPflege);
            this.pnlPflege.ClientArea.Controls.Add(this.pbSelbststaendigPflege);
            this.pnlPflege.ClientArea.Controls.Add(this.pbBeruflichesRisikoPflege);
            this.pnlPflege.ClientArea.Controls.Add(this.pbGefaehrlicheHoobysPflege);
            this.pnlPflege.ClientArea.Controls.Add(this.pbVermoegenssituationPflege);
            this.pnlPflege.ClientArea.Controls.Add(this.pbVerdienstsituationPflege);
            this.pnlPflege.ClientArea.Controls.Add(this.pbWohneigentumPflege);
            this.pnlPflege.ClientArea.Controls.Add(this.pbEinkommenPflege);
            this.pnlPflege.ClientArea.Controls.Add(this.pbFamiliaereSituationPflegefall);
            this.pnlPflege.Location = new System.Drawing.Point(647, 97);
            this.pnlPflege.Name = "pnlPflege";
            this.pnlPflege.Size = new System.Drawing.Size(37, 290);
            this.pnlPflege.TabIndex = 307;
            // 
            // pbRaucherPflege
            // 
            this.pbRaucherPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbRaucherPflege.Location = new System.Drawing.Point(4, 262);
            this.pbRaucherPflege.Name = "pbRaucherPflege";
            this.pbRaucherPflege.Size = new System.Drawing.Size(24, 24);
            this.pbRaucherPflege.TabIndex = 269;
            // 
            // pbSelbststaendigPflege
            // 
            this.pbSelbststaendigPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbSelbststaendigPflege.Location = new System.Drawing.Point(4, 231);
            this.pbSelbststaendigPflege.Name = "pbSelbststaendigPflege";
            this.pbSelbststaendigPflege.Size = new System.Drawing.Size(24, 24);
            this.pbSelbststaendigPflege.TabIndex = 262;
            // 
            // pbBeruflichesRisikoPflege
            // 
            this.pbBeruflichesRisikoPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbBeruflichesRisikoPflege.Location = new System.Drawing.Point(4, 200);
            this.pbBeruflichesRisikoPflege.Name = "pbBeruflichesRisikoPflege";
            this.pbBeruflichesRisikoPflege.Size = new System.Drawing.Size(24, 24);
            this.pbBeruflichesRisikoPflege.TabIndex = 255;
            // 
            // pbGefaehrlicheHoobysPflege
            // 
            this.pbGefaehrlicheHoobysPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGefaehrlicheHoobysPflege.Location = new System.Drawing.Point(4, 168);
            this.pbGefaehrlicheHoobysPflege.Name = "pbGefaehrlicheHoobysPflege";
            this.pbGefaehrlicheHoobysPflege.Size = new System.Drawing.Size(24, 24);
            this.pbGefaehrlicheHoobysPflege.TabIndex = 248;
            // 
            // pbVermoegenssituationPflege
            // 
            this.pbVermoegenssituationPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVermoegenssituationPflege.Location = new System.Drawing.Point(4, 137);
            this.pbVermoegenssituationPflege.Name = "pbVermoegenssituationPflege";
            this.pbVermoegenssituationPflege.Size = new System.Drawing.Size(24, 24);
            this.pbVermoegenssituationPflege.TabIndex = 241;
            // 
            // pbVerdienstsituationPflege
            // 
            this.pbVerdienstsituationPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVerdienstsituationPflege.Location = new System.Drawing.Point(4, 106);
            this.pbVerdienstsituationPflege.Name = "pbVerdienstsituationPflege";
            this.pbVerdienstsituationPflege.Size = new System.Drawing.Size(24, 24);
            this.pbVerdienstsituationPflege.TabIndex = 234;
            // 
            // pbWohneigentumPflege
            // 
            this.pbWohneigentumPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbWohneigentumPflege.Location = new System.Drawing.Point(4, 75);
            this.pbWohneigentumPflege.Name = "pbWohneigentumPflege";
            this.pbWohneigentumPflege.Size = new System.Drawing.Size(24, 24);
            this.pbWohneigentumPflege.TabIndex = 227;
            // 
            // pbEinkommenPflege
            // 
            this.pbEinkommenPflege.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbEinkommenPflege.Location = new System.Drawing.Point(4, 44);
            this.pbEinkommenPflege.Name = "pbEinkommenPflege";
            this.pbEinkommenPflege.Size = new System.Drawing.Size(24, 24);
            this.pbEinkommenPflege.TabIndex = 220;
            // 
            // pbFamiliaereSituationPflegefall
            // 
            this.pbFamiliaereSituationPflegefall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbFamiliaereSituationPflegefall.Location = new System.Drawing.Point(4, 13);
            this.pbFamiliaereSituationPflegefall.Name = "pbFamiliaereSituationPflegefall";
            this.pbFamiliaereSituationPflegefall.Size = new System.Drawing.Size(24, 24);
            this.pbFamiliaereSituationPflegefall.TabIndex = 213;
            // 
            // pnlKTG
            // 
            // 
            // pnlKTG.ClientArea
            // 
            this.pnlKTG.ClientArea.Controls.Add(this.pbRaucherKTG);
            this.pnlKTG.ClientArea.Controls.Add(this.pbSelbststaendigKTG);
            this.pnlKTG.ClientArea.Controls.Add(this.pbBeruflichesRisikoKTG);
            this.pnlKTG.ClientArea.Controls.Add(this.pbGefaehrlicheHoobysKTG);
            this.pnlKTG.ClientArea.Controls.Add(this.pbVermoegenssituationKTG);
            this.pnlKTG.ClientArea.Controls.Add(this.pbVerdienstsituationKTG);
            this.pnlKTG.ClientArea.Controls.Add(this.pbWohneigentumKTG);
            this.pnlKTG.ClientArea.Controls.Add(this.pbEinkommenKTG);
            this.pnlKTG.ClientArea.Controls.Add(this.pbFamiliaereSituationKTG);
            this.pnlKTG.Location = new System.Drawing.Point(554, 97);
            this.pnlKTG.Name = "pnlKTG";
            this.pnlKTG.Size = new System.Drawing.Size(40, 290);
            this.pnlKTG.TabIndex = 306;
            // 
            // pbRaucherKTG
            // 
            this.pbRaucherKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbRaucherKTG.Location = new System.Drawing.Point(7, 262);
            this.pbRaucherKTG.Name = "pbRaucherKTG";
            this.pbRaucherKTG.Size = new System.Drawing.Size(24, 24);
            this.pbRaucherKTG.TabIndex = 268;
            // 
            // pbSelbststaendigKTG
            // 
            this.pbSelbststaendigKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbSelbststaendigKTG.Location = new System.Drawing.Point(7, 231);
            this.pbSelbststaendigKTG.Name = "pbSelbststaendigKTG";
            this.pbSelbststaendigKTG.Size = new System.Drawing.Size(24, 24);
            this.pbSelbststaendigKTG.TabIndex = 261;
            // 
            // pbBeruflichesRisikoKTG
            // 
            this.pbBeruflichesRisikoKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbBeruflichesRisikoKTG.Location = new System.Drawing.Point(7, 200);
            this.pbBeruflichesRisikoKTG.Name = "pbBeruflichesRisikoKTG";
            this.pbBeruflichesRisikoKTG.Size = new System.Drawing.Size(24, 24);
            this.pbBeruflichesRisikoKTG.TabIndex = 254;
            // 
            // pbGefaehrlicheHoobysKTG
            // 
            this.pbGefaehrlicheHoobysKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGefaehrlicheHoobysKTG.Location = new System.Drawing.Point(7, 168);
            this.pbGefaehrlicheHoobysKTG.Name = "pbGefaehrlicheHoobysKTG";
            this.pbGefaehrlicheHoobysKTG.Size = new System.Drawing.Size(24, 24);
            this.pbGefaehrlicheHoobysKTG.TabIndex = 247;
            // 
            // pbVermoegenssituationKTG
            // 
            this.pbVermoegenssituationKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVermoegenssituationKTG.Location = new System.Drawing.Point(7, 137);
            this.pbVermoegenssituationKTG.Name = "pbVermoegenssituationKTG";
            this.pbVermoegenssituationKTG.Size = new System.Drawing.Size(24, 24);
            this.pbVermoegenssituationKTG.TabIndex = 240;
            // 
            // pbVerdienstsituationKTG
            // 
            this.pbVerdienstsituationKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVerdienstsituationKTG.Location = new System.Drawing.Point(7, 106);
            this.pbVerdienstsituationKTG.Name = "pbVerdienstsituationKTG";
            this.pbVerdienstsituationKTG.Size = new System.Drawing.Size(24, 24);
            this.pbVerdienstsituationKTG.TabIndex = 233;
            // 
            // pbWohneigentumKTG
            // 
            this.pbWohneigentumKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbWohneigentumKTG.Location = new System.Drawing.Point(7, 75);
            this.pbWohneigentumKTG.Name = "pbWohneigentumKTG";
            this.pbWohneigentumKTG.Size = new System.Drawing.Size(24, 24);
            this.pbWohneigentumKTG.TabIndex = 226;
            // 
            // pbEinkommenKTG
            // 
            this.pbEinkommenKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbEinkommenKTG.Location = new System.Drawing.Point(7, 44);
            this.pbEinkommenKTG.Name = "pbEinkommenKTG";
            this.pbEinkommenKTG.Size = new System.Drawing.Size(24, 24);
            this.pbEinkommenKTG.TabIndex = 219;
            // 
            // pbFamiliaereSituationKTG
            // 
            this.pbFamiliaereSituationKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbFamiliaereSituationKTG.Location = new System.Drawing.Point(7, 13);
            this.pbFamiliaereSituationKTG.Name = "pbFamiliaereSituationKTG";
            this.pbFamiliaereSituationKTG.Size = new System.Drawing.Size(24, 24);
            this.pbFamiliaereSituationKTG.TabIndex = 212;
            // 
            // pnlBUEU
            // 
            // 
            // pnlBUEU.ClientArea
            // 
            this.pnlBUEU.ClientArea.Controls.Add(this.pbRaucherBuEu);
            this.pnlBUEU.ClientArea.Controls.Add(this.pbSelbststaendigBuEu);
            this.pnlBUEU.ClientArea.Controls.Add(this.pbBeruflichesRisikoBuEu);
            this.pnlBUEU.ClientArea.Controls.Add(this.pbGefaehrlicheHoobysBuEu);
            this.pnlBUEU.ClientArea.Controls.Add(this.pbVermoegenssituationBuEu);
            this.pnlBUEU.ClientArea.Controls.Add(this.pbVerdienstsituationBuEu);
            this.pnlBUEU.ClientArea.Controls.Add(this.pbWohneigentumBuEu);
            this.pnlBUEU.ClientArea.Controls.Add(this.pbEinkommenBuEu);
            this.pnlBUEU.ClientArea.Controls.Add(this.pbFamiliaereSituationBuEu);
            this.pnlBUEU.Location = new System.Drawing.Point(465, 97);
            this.pnlBUEU.Name = "pnlBUEU";
            this.pnlBUEU.Size = new System.Drawing.Size(41, 290);
            this.pnlBUEU.TabIndex = 305;
            // 
            // pbRaucherBuEu
            // 
            this.pbRaucherBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbRaucherBuEu.Location = new System.Drawing.Point(6, 262);
            this.pbRaucherBuEu.Name = "pbRaucherBuEu";
            this.pbRaucherBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbRaucherBuEu.TabIndex = 267;
            // 
            // pbSelbststaendigBuEu
            // 
            this.pbSelbststaendigBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbSelbststaendigBuEu.Location = new System.Drawing.Point(6, 231);
            this.pbSelbststaendigBuEu.Name = "pbSelbststaendigBuEu";
            this.pbSelbststaendigBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbSelbststaendigBuEu.TabIndex = 260;
            // 
            // pbBeruflichesRisikoBuEu
            // 
            this.pbBeruflichesRisikoBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbBeruflichesRisikoBuEu.Location = new System.Drawing.Point(6, 200);
            this.pbBeruflichesRisikoBuEu.Name = "pbBeruflichesRisikoBuEu";
            this.pbBeruflichesRisikoBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbBeruflichesRisikoBuEu.TabIndex = 253;
            // 
            // pbGefaehrlicheHoobysBuEu
            // 
            this.pbGefaehrlicheHoobysBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGefaehrlicheHoobysBuEu.Location = new System.Drawing.Point(6, 168);
            this.pbGefaehrlicheHoobysBuEu.Name = "pbGefaehrlicheHoobysBuEu";
            this.pbGefaehrlicheHoobysBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbGefaehrlicheHoobysBuEu.TabIndex = 246;
            // 
            // pbVermoegenssituationBuEu
            // 
            this.pbVermoegenssituationBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVermoegenssituationBuEu.Location = new System.Drawing.Point(6, 137);
            this.pbVermoegenssituationBuEu.Name = "pbVermoegenssituationBuEu";
            this.pbVermoegenssituationBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbVermoegenssituationBuEu.TabIndex = 239;
            // 
            // pbVerdienstsituationBuEu
            // 
            this.pbVerdienstsituationBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVerdienstsituationBuEu.Location = new System.Drawing.Point(6, 106);
            this.pbVerdienstsituationBuEu.Name = "pbVerdienstsituationBuEu";
            this.pbVerdienstsituationBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbVerdienstsituationBuEu.TabIndex = 232;
            // 
            // pbWohneigentumBuEu
            // 
            this.pbWohneigentumBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbWohneigentumBuEu.Location = new System.Drawing.Point(6, 75);
            this.pbWohneigentumBuEu.Name = "pbWohneigentumBuEu";
            this.pbWohneigentumBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbWohneigentumBuEu.TabIndex = 225;
            // 
            // pbEinkommenBuEu
            // 
            this.pbEinkommenBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbEinkommenBuEu.Location = new System.Drawing.Point(6, 44);
            this.pbEinkommenBuEu.Name = "pbEinkommenBuEu";
            this.pbEinkommenBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbEinkommenBuEu.TabIndex = 218;
            // 
            // pbFamiliaereSituationBuEu
            // 
            this.pbFamiliaereSituationBuEu.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbFamiliaereSituationBuEu.Location = new System.Drawing.Point(6, 13);
            this.pbFamiliaereSituationBuEu.Name = "pbFamiliaereSituationBuEu";
            this.pbFamiliaereSituationBuEu.Size = new System.Drawing.Size(24, 24);
            this.pbFamiliaereSituationBuEu.TabIndex = 211;
            // 
            // pnlGFV
            // 
            // 
            // pnlGFV.ClientArea
            // 
            this.pnlGFV.ClientArea.Controls.Add(this.pbRaucherGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pbSelbststaendigGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pbBeruflichesRisikoGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pbGefaehrlicheHoobysGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pbVermoegenssituationGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pbVerdienstsituationGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pbWohneigentumGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pbEinkommenGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pbFamiliaereSituationGFV);
            this.pnlGFV.Location = new System.Drawing.Point(373, 97);
            this.pnlGFV.Name = "pnlGFV";
            this.pnlGFV.Size = new System.Drawing.Size(40, 290);
            this.pnlGFV.TabIndex = 304;
            // 
            // pbRaucherGFV
            // 
            this.pbRaucherGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbRaucherGFV.Location = new System.Drawing.Point(8, 262);
            this.pbRaucherGFV.Name = "pbRaucherGFV";
            this.pbRaucherGFV.Size = new System.Drawing.Size(24, 24);
            this.pbRaucherGFV.TabIndex = 266;
            // 
            // pbSelbststaendigGFV
            // 
            this.pbSelbststaendigGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbSelbststaendigGFV.Location = new System.Drawing.Point(8, 231);
            this.pbSelbststaendigGFV.Name = "pbSelbststaendigGFV";
            this.pbSelbststaendigGFV.Size = new System.Drawing.Size(24, 24);
            this.pbSelbststaendigGFV.TabIndex = 259;
            // 
            // pbBeruflichesRisikoGFV
            // 
            this.pbBeruflichesRisikoGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbBeruflichesRisikoGFV.Location = new System.Drawing.Point(8, 200);
            this.pbBeruflichesRisikoGFV.Name = "pbBeruflichesRisikoGFV";
            this.pbBeruflichesRisikoGFV.Size = new System.Drawing.Size(24, 24);
            this.pbBeruflichesRisikoGFV.TabIndex = 252;
            // 
            // pbGefaehrlicheHoobysGFV
            // 
            this.pbGefaehrlicheHoobysGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGefaehrlicheHoobysGFV.Location = new System.Drawing.Point(8, 168);
            this.pbGefaehrlicheHoobysGFV.Name = "pbGefaehrlicheHoobysGFV";
            this.pbGefaehrlicheHoobysGFV.Size = new System.Drawing.Size(24, 24);
            this.pbGefaehrlicheHoobysGFV.TabIndex = 245;
            // 
            // pbVermoegenssituationGFV
            // 
            this.pbVermoegenssituationGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVermoegenssituationGFV.Location = new System.Drawing.Point(8, 137);
            this.pbVermoegenssituationGFV.Name = "pbVermoegenssituationGFV";
            this.pbVermoegenssituationGFV.Size = new System.Drawing.Size(24, 24);
            this.pbVermoegenssituationGFV.TabIndex = 238;
            // 
            // pbVerdienstsituationGFV
            // 
            this.pbVerdienstsituationGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVerdienstsituationGFV.Location = new System.Drawing.Point(8, 106);
            this.pbVerdienstsituationGFV.Name = "pbVerdienstsituationGFV";
            this.pbVerdienstsituationGFV.Size = new System.Drawing.Size(24, 24);
            this.pbVerdienstsituationGFV.TabIndex = 231;
            // 
            // pbWohneigentumGFV
            // 
            this.pbWohneigentumGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbWohneigentumGFV.Location = new System.Drawing.Point(8, 75);
            this.pbWohneigentumGFV.Name = "pbWohneigentumGFV";
            this.pbWohneigentumGFV.Size = new System.Drawing.Size(24, 24);
            this.pbWohneigentumGFV.TabIndex = 224;
            // 
            // pbEinkommenGFV
            // 
            this.pbEinkommenGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbEinkommenGFV.Location = new System.Drawing.Point(8, 44);
            this.pbEinkommenGFV.Name = "pbEinkommenGFV";
            this.pbEinkommenGFV.Size = new System.Drawing.Size(24, 24);
            this.pbEinkommenGFV.TabIndex = 217;
            // 
            // pbFamiliaereSituationGFV
            // 
            this.pbFamiliaereSituationGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbFamiliaereSituationGFV.Location = new System.Drawing.Point(8, 13);
            this.pbFamiliaereSituationGFV.Name = "pbFamiliaereSituationGFV";
            this.pbFamiliaereSituationGFV.Size = new System.Drawing.Size(24, 24);
            this.pbFamiliaereSituationGFV.TabIndex = 210;
            // 
            // pnlUnfall
            // 
            // 
            // pnlUnfall.ClientArea
            // 
            this.pnlUnfall.ClientArea.Controls.Add(this.pbRaucherUnfall);
            this.pnlUnfall.ClientArea.Controls.Add(this.pbSelbststaendigUnfall);
            this.pnlUnfall.ClientArea.Controls.Add(this.pbBeruflichesRisikoUnfall);
            this.pnlUnfall.ClientArea.Controls.Add(this.pbGefaehrlicheHoobysUnfall);
            this.pnlUnfall.ClientArea.Controls.Add(this.pbVermoegenssituationUnfall);
            this.pnlUnfall.ClientArea.Controls.Add(this.pbVerdienstsituationUnfall);
            this.pnlUnfall.ClientArea.Controls.Add(this.pbWohneigentumUnfall);
            this.pnlUnfall.ClientArea.Controls.Add(this.pbEinkommenUnfall);
            this.pnlUnfall.ClientArea.Controls.Add(this.pbFamiliaereSituationUnfall);
            this.pnlUnfall.Location = new System.Drawing.Point(285, 98);
            this.pnlUnfall.Name = "pnlUnfall";
            this.pnlUnfall.Size = new System.Drawing.Size(40, 289);
            this.pnlUnfall.TabIndex = 303;
            // 
            // pbRaucherUnfall
            // 
            this.pbRaucherUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbRaucherUnfall.Location = new System.Drawing.Point(6, 261);
            this.pbRaucherUnfall.Name = "pbRaucherUnfall";
            this.pbRaucherUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbRaucherUnfall.TabIndex = 265;
            // 
            // pbSelbststaendigUnfall
            // 
            this.pbSelbststaendigUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbSelbststaendigUnfall.Location = new System.Drawing.Point(6, 230);
            this.pbSelbststaendigUnfall.Name = "pbSelbststaendigUnfall";
            this.pbSelbststaendigUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbSelbststaendigUnfall.TabIndex = 258;
            // 
            // pbBeruflichesRisikoUnfall
            // 
            this.pbBeruflichesRisikoUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbBeruflichesRisikoUnfall.Location = new System.Drawing.Point(6, 199);
            this.pbBeruflichesRisikoUnfall.Name = "pbBeruflichesRisikoUnfall";
            this.pbBeruflichesRisikoUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbBeruflichesRisikoUnfall.TabIndex = 251;
            // 
            // pbGefaehrlicheHoobysUnfall
            // 
            this.pbGefaehrlicheHoobysUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGefaehrlicheHoobysUnfall.Location = new System.Drawing.Point(6, 167);
            this.pbGefaehrlicheHoobysUnfall.Name = "pbGefaehrlicheHoobysUnfall";
            this.pbGefaehrlicheHoobysUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbGefaehrlicheHoobysUnfall.TabIndex = 244;
            // 
            // pbVermoegenssituationUnfall
            // 
            this.pbVermoegenssituationUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVermoegenssituationUnfall.Location = new System.Drawing.Point(6, 136);
            this.pbVermoegenssituationUnfall.Name = "pbVermoegenssituationUnfall";
            this.pbVermoegenssituationUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbVermoegenssituationUnfall.TabIndex = 237;
            // 
            // pbVerdienstsituationUnfall
            // 
            this.pbVerdienstsituationUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVerdienstsituationUnfall.Location = new System.Drawing.Point(6, 105);
            this.pbVerdienstsituationUnfall.Name = "pbVerdienstsituationUnfall";
            this.pbVerdienstsituationUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbVerdienstsituationUnfall.TabIndex = 230;
            // 
            // pbWohneigentumUnfall
            // 
            this.pbWohneigentumUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbWohneigentumUnfall.Location = new System.Drawing.Point(6, 74);
            this.pbWohneigentumUnfall.Name = "pbWohneigentumUnfall";
            this.pbWohneigentumUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbWohneigentumUnfall.TabIndex = 223;
            // 
            // pbEinkommenUnfall
            // 
            this.pbEinkommenUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbEinkommenUnfall.Location = new System.Drawing.Point(6, 43);
            this.pbEinkommenUnfall.Name = "pbEinkommenUnfall";
            this.pbEinkommenUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbEinkommenUnfall.TabIndex = 216;
            // 
            // pbFamiliaereSituationUnfall
            // 
            this.pbFamiliaereSituationUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbFamiliaereSituationUnfall.Location = new System.Drawing.Point(6, 12);
            this.pbFamiliaereSituationUnfall.Name = "pbFamiliaereSituationUnfall";
            this.pbFamiliaereSituationUnfall.Size = new System.Drawing.Size(24, 24);
            this.pbFamiliaereSituationUnfall.TabIndex = 209;
            // 
            // pnlSKV
            // 
            // 
            // pnlSKV.ClientArea
            // 
            this.pnlSKV.ClientArea.Controls.Add(this.pbRaucherSKV);
            this.pnlSKV.ClientArea.Controls.Add(this.pbSelbststaendigSKV);
            this.pnlSKV.ClientArea.Controls.Add(this.pbBeruflichesRisikoSKV);
            this.pnlSKV.ClientArea.Controls.Add(this.pbGefaehrlicheHoobysSKV);
            this.pnlSKV.ClientArea.Controls.Add(this.pbVermoegenssituationSKV);
            this.pnlSKV.ClientArea.Controls.Add(this.pbVerdienstsituationSKV);
            this.pnlSKV.ClientArea.Controls.Add(this.pbWohneigentumSKV);
            this.pnlSKV.ClientArea.Controls.Add(this.pbEinkommenSKV);
            this.pnlSKV.ClientArea.Controls.Add(this.pbFamiliaereSituationSKV);
            this.pnlSKV.Location = new System.Drawing.Point(193, 103);
            this.pnlSKV.Name = "pnlSKV";
            this.pnlSKV.Size = new System.Drawing.Size(40, 284);
            this.pnlSKV.TabIndex = 302;
            // 
            // pbRaucherSKV
            // 
            this.pbRaucherSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbRaucherSKV.Location = new System.Drawing.Point(8, 256);
            this.pbRaucherSKV.Name = "pbRaucherSKV";
            this.pbRaucherSKV.Size = new System.Drawing.Size(24, 24);
            this.pbRaucherSKV.TabIndex = 264;
            // 
            // pbSelbststaendigSKV
            // 
            this.pbSelbststaendigSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbSelbststaendigSKV.Location = new System.Drawing.Point(8, 225);
            this.pbSelbststaendigSKV.Name = "pbSelbststaendigSKV";
            this.pbSelbststaendigSKV.Size = new System.Drawing.Size(24, 24);
            this.pbSelbststaendigSKV.TabIndex = 257;
            // 
            // pbBeruflichesRisikoSKV
            // 
            this.pbBeruflichesRisikoSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbBeruflichesRisikoSKV.Location = new System.Drawing.Point(8, 194);
            this.pbBeruflichesRisikoSKV.Name = "pbBeruflichesRisikoSKV";
            this.pbBeruflichesRisikoSKV.Size = new System.Drawing.Size(24, 24);
            this.pbBeruflichesRisikoSKV.TabIndex = 250;
            // 
            // pbGefaehrlicheHoobysSKV
            // 
            this.pbGefaehrlicheHoobysSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGefaehrlicheHoobysSKV.Location = new System.Drawing.Point(8, 162);
            this.pbGefaehrlicheHoobysSKV.Name = "pbGefaehrlicheHoobysSKV";
            this.pbGefaehrlicheHoobysSKV.Size = new System.Drawing.Size(24, 24);
            this.pbGefaehrlicheHoobysSKV.TabIndex = 243;
            // 
            // pbVermoegenssituationSKV
            // 
            this.pbVermoegenssituationSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVermoegenssituationSKV.Location = new System.Drawing.Point(8, 131);
            this.pbVermoegenssituationSKV.Name = "pbVermoegenssituationSKV";
            this.pbVermoegenssituationSKV.Size = new System.Drawing.Size(24, 24);
            this.pbVermoegenssituationSKV.TabIndex = 236;
            // 
            // pbVerdienstsituationSKV
            // 
            this.pbVerdienstsituationSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbVerdienstsituationSKV.Location = new System.Drawing.Point(8, 100);
            this.pbVerdienstsituationSKV.Name = "pbVerdienstsituationSKV";
            this.pbVerdienstsituationSKV.Size = new System.Drawing.Size(24, 24);
            this.pbVerdienstsituationSKV.TabIndex = 229;
            // 
            // pbWohneigentumSKV
            // 
            this.pbWohneigentumSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbWohneigentumSKV.Location = new System.Drawing.Point(8, 69);
            this.pbWohneigentumSKV.Name = "pbWohneigentumSKV";
            this.pbWohneigentumSKV.Size = new System.Drawing.Size(24, 24);
            this.pbWohneigentumSKV.TabIndex = 222;
            // 
            // pbEinkommenSKV
            // 
            this.pbEinkommenSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbEinkommenSKV.Location = new System.Drawing.Point(8, 38);
            this.pbEinkommenSKV.Name = "pbEinkommenSKV";
            this.pbEinkommenSKV.Size = new System.Drawing.Size(24, 24);
            this.pbEinkommenSKV.TabIndex = 215;
            // 
            // pbFamiliaereSituationSKV
            // 
            this.pbFamiliaereSituationSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbFamiliaereSituationSKV.Location = new System.Drawing.Point(8, 7);
            this.pbFamiliaereSituationSKV.Name = "pbFamiliaereSituationSKV";
            this.pbFamiliaereSituationSKV.Size = new System.Drawing.Size(24, 24);
            this.pbFamiliaereSituationSKV.TabIndex = 192;
            // 
            // ultraTabSharedControlsPage2
            // 
            this.ultraTabSharedControlsPage2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
            this.ultraTabSharedControlsPage2.Size = new System.Drawing.Size(807, 537);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.Controls.Add(this.pbBeruflichesRisikoBuEu1);
            this.utabCtrlAuswertung.Location = new System.Drawing.Point(7, 3);
            this.utabCtrlAuswertung.Name = "utabCtrlAuswertung";
            this.utabCtrlAuswertung.SharedControlsPage = this.ultraTabSharedControlsPage2;
            this.utabCtrlAuswertung.Size = new System.Drawing.Size(811, 563);
            this.utabCtrlAuswertung.TabIndex = 3;
            ultraTab2.Key = "ueberblick";
            ultraTab2.TabPage = this.ultraTabPageControl1;
            ultraTab2.Text = "Überblick";
            ultraTab1.Key = "detailauswertung";
            ultraTab1.TabPage = this.pbBeruflichesRisikoBuEu1;
            ultraTab1.Text = "Detailauswertung";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab2,
            ultraTab1});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(775, 532);
            // 
            // Absicherungsbedarf
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.utabCtrlAuswertung);
            this.Name = "Absicherungsbedarf";
            this.Size = new System.Drawing.Size(824, 580);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.pbBeruflichesRisikoBuEu1.ResumeLayout(false);
            this.pnlTod.ClientArea.ResumeLayout(false);
            this.pnlTod.ResumeLayout(false);
            this.pnlPflege.ClientArea.ResumeLayout(false);
            this.pnlPflege.ResumeLayout(false);
            this.pnlKTG.ClientArea.ResumeLayout(false);
            this.pnlKTG.ResumeLayout(false);
            this.pnlBUEU.ClientArea.ResumeLayout(false);
            this.pnlBUEU.ResumeLayout(false);
            this.pnlGFV.ClientArea.ResumeLayout(false);
            this.pnlGFV.ResumeLayout(false);
            this.pnlUnfall.ClientArea.ResumeLayout(false);
            this.pnlUnfall.ResumeLayout(false);
            this.pnlSKV.ClientArea.ResumeLayout(false);
            this.pnlSKV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
