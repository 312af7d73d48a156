/*
 * Shows the client's recommended pension and capital products in two tabs and lets the user change
 * contributions, target values and the asset allocation through modal dialogs. DataUpdated is the
 * central refresh. It reads the scenario from Kunde, shows or hides tabs and groups, sets the
 * comparison combo, and fills the table and chart of the selected tab only. The combo and tab
 * events that DataUpdated itself triggers call it again, and the updating flag turns those nested
 * calls into no-ops. The szenario field is assigned only inside DataUpdated, and every handler
 * reads that cached reference. Most dialog handlers write into the scenario and then call
 * DataUpdated to redraw.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Charting;
using Common_Base.Charting.ChartUtil;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types.Charting.Interfaces;
using Common_Base.VisualStyle.Util;
using Common_Core.Model.Basisdaten.AssetAllocations;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_Base_Calc.Types.Enums;
using Infragistics.Excel;
using Infragistics.Shared;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using Steema.TeeChart.Drawing;
using Common_UI.CustomControls.VorsorgeProdukte;
using Tool_Core.BRINONO.Model.SzenarioDaten;
using Tool_UI.BRINONO.ApplicationFrames;
using Tool_UI.BRINONO.CustomControls;
using Component=System.ComponentModel.Component;

namespace Tool_UI.BRINONO.ApplicationControls
{
  /// <summary>
  /// Screen for comparing the pension and capital products selected for the client. It holds one
  /// tab for products that pay a pension and one for products that pay out capital. A tab is shown
  /// only while at least one matching product is selected in the scenario.
  /// </summary>
  public class Auswahl : UIBasis
  {
    #region members

    /// <summary>
    /// Re-entry guard for DataUpdated. It is true for the whole body and false otherwise.
    /// </summary>
    private bool updating;
    /// <summary>
    /// Scenario cached by the last DataUpdated run. Click and value handlers use this reference and
    /// do not fetch the scenario again.
    /// </summary>
    private BRINONOSzenario szenario;
    private IContainer components;
    private UltraGroupBox grpDetailanalyse;
    private DetailButton btnProduktanalyse;
    private UltraLabel label4;
    private UltraGroupBox grpProduktauswahl;
    private UltraPanel pnlTabelleRentenleistungen;
    private UltraPanel pnlTabelleKapitalleistungen;
    /// <summary>
    /// Pension table, filled by DataUpdated only while the pension tab is selected, and disposed
    /// explicitly in Dispose.
    /// </summary>
    private TabelleRentenleistungen tabelleRentenleistung1;
    /// <summary>
    /// Capital table, filled only while the capital tab is selected, and disposed explicitly in
    /// Dispose.
    /// </summary>
    private TabelleKapitalleistungen tabelleKapitalleistungen1;
    private UltraGroupBox grpInfoKeinProduktAusgewaehlt;
    private UltraLabel lblHinweisKeinProduktAusgewaehlt;
    protected Common_UI.ButtonControls.InfoButton btnInfoProduktauswahl;
    /// <summary>
    /// Comparison-criterion combo bound to bindingProduktauswahl. Its ValueMember "Key" yields the
    /// Produktvergleichsauswahl value that the handler casts.
    /// </summary>
    private UltraComboEditor cbProduktauswahl;
    private UltraLabel label11;
    /// <summary>
    /// Tabs are looked up by the string keys "utabProdukteRentenleistung" and
    /// "utabProdukteKapitalleistung", which InitializeComponent assigns. Renaming a key there
    /// breaks every lookup in this class.
    /// </summary>
    private UltraTabControl utabCtrlProdukte;
    private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
    private UltraTabPageControl ultraTabPageControl1;
    protected UltraPanel pnlAnlageLegende;
    protected UltraLabel label9;
    protected UltraLabel Label16;
    protected UltraLabel Label15;
    protected UltraLabel Label14;
    protected UltraPictureBox pcbGeeignet;
    protected UltraPictureBox pcbBedingtGeeignet;
    protected UltraPictureBox pcbUngeeignet;
    private UltraLabel label5;
    private Common_UI.ButtonControls.CalcButton btnRenteKapitalErfassen;
    private Common_UI.ButtonControls.CalcButton btnBeitragsErfassung;
    private UltraTabPageControl ultraTabPageControl2;
    protected UltraPanel pnlLegendeKapital;
    protected UltraLabel label6;
    protected UltraLabel label7;
    protected UltraLabel label8;
    protected UltraLabel label10;
    protected UltraPictureBox pcbGeeignetKapital;
    protected UltraPictureBox pcbBedingtGeeignetKapital;
    protected UltraPictureBox pcbUngeeignetKapital;
    private UltraLabel label12;
    private Common_UI.ButtonControls.CalcButton btnBeitragsErfassungKapital;
    /// <summary>
    /// TeeChart for the capital tab. setGroupProduktauswahl replaces its whole Chart object on each
    /// refresh of that tab.
    /// </summary>
    private Steema.TeeChart.TChart chartProdukteKapitalleistungen;
    private Common_UI.ButtonControls.InfoButton infoHinweis;
    private UltraLabel label1;
    private BindingSource bindingProduktauswahl;
    /// <summary>
    /// 3D cylinder chart for the pension tab, fed with the pension products by
    /// setGroupProduktauswahl.
    /// </summary>
    private CylinderColumnChart3DNettoRendite cylinderColumnChart3DNettoRendite1;

    #endregion members

    #region constructor

    /// <summary>
    /// Builds the designer controls first, then the visual style and key handling, then the combo
    /// items. The list is filled after InitializeComponent because the binding source only exists
    /// from then on.
    /// </summary>
    public Auswahl()
    {
      InitializeComponent();
      setVisualStyle();
      registerKeyEventHandler(this);

      // The combo's items are the Produktvergleichsauswahl values with their display texts. They
      // are added once, after InitializeComponent has created bindingProduktauswahl.
      foreach (var element in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktvergleichsauswahl)))
      {
        // Each enum value with its display text becomes one combo entry, in the order the provider
        // returns them.
        bindingProduktauswahl.Add(element);
      }
    }

    #endregion constructor

    #region überschriebene Methoden

    /// <summary>
    /// Refreshes the whole screen from the current scenario. It is called by the combo and tab
    /// handlers and at the end of the dialog handlers.
    /// </summary>
    public override void DataUpdated()
    {
      // DataUpdated can re-enter itself. Setting cbProduktauswahl.Value raises ValueChanged, whose
      // handler calls DataUpdated again, and hiding a tab can change the selected tab and raise
      // SelectedTabChanged. This flag makes those nested calls return at once, so keep it set for
      // the whole body.
      if (updating)
      {
        return;
      }

      updating = true;
      // The cast throws InvalidCastException if the client's scenario is not a BRINONOSzenario.
      szenario = (BRINONOSzenario)Kunde.getSzenario();

      // Showing or hiding a tab here may change the selected tab. The handler that change triggers
      // is stopped by the updating flag.
      utabCtrlProdukte.Tabs["utabProdukteKapitalleistung"].Visible = szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert();
      // Each tab is visible only while its product kind is selected: the equity fund product for
      // capital, and at least one pension product for pensions.
      utabCtrlProdukte.Tabs["utabProdukteRentenleistung"].Visible = szenario.getEmpfehlungRentenProdukte().isEinRentenProduktSelektiert();

      if (!szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert() && !szenario.getEmpfehlungRentenProdukte().isEinRentenProduktSelektiert())
      {
        // The button is disabled here and enabled again in the else branch below, which runs only
        // when something is selected.
        btnProduktanalyse.Enabled = false;
      }

      // With neither a capital nor a pension product selected, only the hint group is shown. The
      // selection and detail groups stay hidden until DataUpdated runs again with a selection.
      if (!szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert() && !szenario.getEmpfehlungRentenProdukte().isEinRentenProduktSelektiert())
      {
        grpDetailanalyse.Visible = false;
        grpProduktauswahl.Visible = false;
        grpInfoKeinProduktAusgewaehlt.Visible = true;
      }
      else
      {
        // This raises cbProduktauswahl_SelectedIndexChanged, which writes the same value back to
        // the scenario. Its DataUpdated call returns early because updating is already set.
        cbProduktauswahl.Value = szenario.getProduktauswahl();
        grpInfoKeinProduktAusgewaehlt.Visible = false;
        grpDetailanalyse.Visible = true;
        grpProduktauswahl.Visible = true;
        // Undoes the disable above. Without this, the button would stay disabled after products
        // are selected again.
        btnProduktanalyse.Enabled = true;

        // The coloured suitability legend only makes sense once every investment-wish question is
        // answered. Otherwise both legend panels are hidden.
        if (szenario.getAnlagewuensche().isAlleFragenBeantwortet())
        {
          // The three colour boxes are filled on both legends, so both tabs show the same red,
          // yellow and green legend.
          pcbUngeeignet.Image = ResourceHelper.getResourceImage("KastenRot.png");
          pcbUngeeignetKapital.Image = ResourceHelper.getResourceImage("KastenRot.png");
          pcbBedingtGeeignet.Image = ResourceHelper.getResourceImage("KastenGelb.png");
          pcbBedingtGeeignetKapital.Image = ResourceHelper.getResourceImage("KastenGelb.png");
          pcbGeeignet.Image = ResourceHelper.getResourceImage("KastenGruen.png");
          pcbGeeignetKapital.Image = ResourceHelper.getResourceImage("KastenGruen.png");
          pnlAnlageLegende.Visible = true;
          pnlLegendeKapital.Visible = true;
        }
        else
        {
          pnlAnlageLegende.Visible = false;
          pnlLegendeKapital.Visible = false;
        }

        // Only the selected tab's table is filled. The other tab is filled when the user switches
        // to it, through utabCtrlProdukte_SelectedTabChanged. If neither tab is selected, no table
        // is touched.
        if (utabCtrlProdukte.Tabs["utabProdukteRentenleistung"].Selected)
        {
          // The pension products are marked dirty before the table reads their list, on every
          // refresh of this tab.
          szenario.getEmpfehlungRentenProdukte().setDirty(true);
          // Gets the pension product list, the current comparison criterion, the flag true and the
          // controller inherited from the base class.
          tabelleRentenleistung1.setData(szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList(), szenario.getProduktauswahl(), true, baseController);
          tabelleRentenleistung1.Refresh();
        }
        else if (utabCtrlProdukte.Tabs["utabProdukteKapitalleistung"].Selected)
        {
          // The capital table gets the whole capital recommendation object rather than a list,
          // followed by the criterion, two flags and the controller.
          tabelleKapitalleistungen1.setData(szenario.getEmpfehlungKapitalProdukte(), szenario.getProduktauswahl(), true, false, baseController);
          tabelleKapitalleistungen1.Refresh();
        }

        // Both helpers read the cached szenario, so they must run after it has been assigned
        // above.
        setGroupBedarfsdeckung();
        setGroupProduktauswahl();
      }

      // Runs in both branches, so validation also runs when only the hint group is shown.
      checkValidation();
      // The capital chart is refreshed both before and after the control's own Refresh.
      chartProdukteKapitalleistungen.Refresh();
      Refresh();
      chartProdukteKapitalleistungen.Refresh();

      // Cleared only at the end, so all event-driven nested calls above were ignored.
      updating = false;
    }

    /// <summary>
    /// Builds display-text/type pairs for the covered pension types. RBASIS entries are left out,
    /// and one "Kapitalprodukte" entry is added when the equity fund product is selected.
    /// </summary>
    private void setGroupBedarfsdeckung()
    {
      // Pairs of display text (key) and pension type (value) for the covered pension types.
      IListJN<KeyValuePair<string, Enum>> rentenListe = new ListJN<KeyValuePair<string, Enum>>();

      // Goes through the pension products in list order. For example, a list with RBASIS and one
      // other type plus a selected equity fund gives two entries: that other type and
      // "Kapitalprodukte".
      foreach (VersorgungswegRente versorgungswegRente in szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList())
      {
        if (versorgungswegRente.getRententyp() != Rententyp.RBASIS)
        {
          // The display text is looked up in the UI settings by the product variant of the
          // scenario's Versorgungsluecke and by the pension type.
          rentenListe.add (new KeyValuePair<string, Enum> (ConfigManager.getInstance ().getApplicationSettings ().getUiSettings ().getVersorgungswege ().getText (Kunde.getSzenario ().getVersorgungsluecke ().getProduktVariante (), versorgungswegRente.getRententyp ()), versorgungswegRente.getRententyp ()));
        }
      }

      if (szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isSelektiert())
      {
        // Capital products appear as a single entry of type KAPITAL, whatever the number of
        // capital products.
        rentenListe.add(new KeyValuePair<string, Enum>("Kapitalprodukte", Rententyp.KAPITAL));
      }
    }

    /// <summary>
    /// Redraws the chart of the selected tab only. The pension tab uses the 3D cylinder chart. The
    /// capital tab rebuilds the TeeChart from the capital product list, coloured by the suitability
    /// of private provision.
    /// </summary>
    private void setGroupProduktauswahl()
    {
      // Pension and capital products are both added through the shared
      // IChartNettoRenditeAuswahlItem interface.
      IListJN<IChartNettoRenditeAuswahlItem> chartItemListe = new ListJN<IChartNettoRenditeAuswahlItem>();
      // Mirrors the tab check in DataUpdated. When no tab is selected, neither chart is touched.
      if (utabCtrlProdukte.Tabs["utabProdukteRentenleistung"].Selected)
      {
        foreach (VersorgungswegRente versorgungswegRente in szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList())
        {
          chartItemListe.add(versorgungswegRente);
        }

        // The second argument is false, and the comparison criterion decides which value the chart
        // compares.
        cylinderColumnChart3DNettoRendite1.setData(chartItemListe, false, szenario.getProduktauswahl());
        // setData only hands over the items. setChart then builds the chart from them.
        cylinderColumnChart3DNettoRendite1.setChart();
      }
      else if (utabCtrlProdukte.Tabs["utabProdukteKapitalleistung"].Selected)
      {
        chartItemListe.clear();
        foreach (VersorgungswegKapital versorgungswegKapital in szenario.getEmpfehlungKapitalProdukte().getKapitalProdukteListe())
        {
          chartItemListe.add(versorgungswegKapital);
        }

        // The old chart is cleared before a new one is assigned, so series from an earlier capital
        // list do not remain.
        chartProdukteKapitalleistungen.Clear();
        // The bar colour comes from the suitability of private provision in the investment wishes,
        // so all bars share one colour.
        chartProdukteKapitalleistungen.Chart = ChartFactory.createBarChartKapitalAuswahl(chartItemListe, EignungUtil.getColor(szenario.getAnlagewuensche().getPrivateVersorgung()));
        chartProdukteKapitalleistungen.Refresh();
        // Update follows Refresh so the new chart is painted at once.
        chartProdukteKapitalleistungen.Update();
      }
    }

    #endregion überschriebene Methoden

    #region Events

    /// <summary>
    /// Opens the detail analysis modally with both product lists. The flag passed depends on which
    /// tab is selected.
    /// </summary>
    private void btnProduktanalyse_Click(object sender, EventArgs e)
    {
      // The flag is false when the pension tab is selected and true when the capital tab or no tab
      // is selected.
      bool rentenProduktGewaehlt = true;
      if (utabCtrlProdukte.Tabs["utabProdukteRentenleistung"].Selected)
      {
        rentenProduktGewaehlt = false;
      }

      // The dialog always gets both product lists. Only the flag depends on the tab.
      DetailAnalyseRentenprodukte dlgRentenprodukte = new DetailAnalyseRentenprodukte(szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList(), szenario.getEmpfehlungKapitalProdukte().getKapitalProdukteListe(), rentenProduktGewaehlt);

      // A form shown with ShowDialog is not disposed on close, so it is disposed here explicitly.
      dlgRentenprodukte.ShowDialog(this);
      dlgRentenprodukte.Dispose();
    }

    private void Auswahl_Load(object sender, EventArgs e)
    {
      // Focus goes to the analysis button when the control loads.
      ActiveControl = btnProduktanalyse;
    }

    /// <summary>
    /// The first dialog picks one pension product. The follow-up entry dialog is chosen by the
    /// product's runtime type. Riester and the five company pension types have their own dialogs,
    /// Basisrente has its own, and every other type falls through to the private pension dialog.
    /// Cancelling the first dialog leaves the scenario untouched.
    /// </summary>
    private void btnBeitragsErfassung_Click(object sender, EventArgs e)
    {
      // Lists the scenario's pension products so one of them can be picked.
      Beitragserfassung dlgBeitragserfassung = new Beitragserfassung(szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList());
      DialogResult result = dlgBeitragserfassung.ShowDialog(this);
      dlgBeitragserfassung.Dispose();
      // Only OK continues. Closing or cancelling opens no follow-up dialog.
      if (result != DialogResult.OK)
      {
        return;
      }

      // The type checks are tried in order, and the first match picks the dialog.
      if (dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegRiester)
      {
        ErfassungRiester dlgRiester = new ErfassungRiester((VersorgungsWegRiester)dlgBeitragserfassung.getVersorgungswegGewaehlt());
        dlgRiester.ShowDialog(this);
      }
      else if (dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBetrieblicheAltersVorsorge || dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVUnterstuetzungskasse || dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionskasse || dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionsfonds || dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVDirektzusage)
      {
        // All five company pension types share one entry dialog and get the chosen product with
        // two true flags.
        ErfassungBAV dlgErfassungBAV = new ErfassungBAV(dlgBeitragserfassung.getVersorgungswegGewaehlt(), true, true);
        dlgErfassungBAV.ShowDialog(this);          
      }
      else if (dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
      {
        // The Basisrente dialog gets six true flags and the info key "InfoKuerzungsbetrag".
        ErfassungBasisrente dlgBasisrenten = new ErfassungBasisrente(dlgBeitragserfassung.getVersorgungswegGewaehlt(), true, true, true, true, true, true, "InfoKuerzungsbetrag");
        dlgBasisrenten.ShowDialog(this);
      }
      else
      {
        // Fallback for every pension type not matched above.
        ErfassungPrivateRente dlgPrivateRente = new ErfassungPrivateRente(dlgBeitragserfassung.getVersorgungswegGewaehlt(), true, true, true);
        dlgPrivateRente.ShowDialog(this);
      }
    }

    /// <summary>
    /// Lets the user change the total contribution, dynamic increase, payment duration and asset
    /// allocation of the capital products.
    /// </summary>
    private void btnBeitragsErfassungKapital_Click(object sender, EventArgs e)
    {
      // The current values are read first so the dialog opens prefilled with them.
      decimal alteBeitragsdynamik = szenario.getEmpfehlungKapitalProdukte().getBeitragsdynamikKapitalProdukte();

      Asset optimaleAA = new Asset();
      // The target allocation comes from the client's investment strategy and the capital
      // products' investment horizon. optimaleAA holds the shares currently set on the four fund
      // and insurance products.
      Asset aktuelleAA = Kunde.getSzenario().getVersorgungsluecke().getSollAsset(Kunde.getBerechnungsparameter().getAssetAllocation().getRelevanteAsset(Kunde.getSzenario().getAnlagewuensche().getAnlagestrategie(), szenario.getEmpfehlungKapitalProdukte().getAnlagehorizont()));
      // Each setter copies one capital product's getAssetAllocation value into the asset handed to
      // the dialog.
      optimaleAA.setAnteilAktienfonds(szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().getAssetAllocation());
      optimaleAA.setAnteilRentenfonds(szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegRentenFonds().getAssetAllocation());
      optimaleAA.setAnteilOffeneImmobilienfonds(szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegImmobilienFonds().getAssetAllocation());
      optimaleAA.setAnteilLebensversicherung(szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegKlassischeLebensversicherung().getAssetAllocation());

      // Current-year contribution total of the capital products, used to prefill the dialog.
      decimal alterBeitragKapitalprodukte = szenario.getEmpfehlungKapitalProdukte().getSummeBeitragKapitalprodukteAktuellesJahr();

      // Payment duration, pension start year and the shorten flag are read from the equity fund
      // product only, and stand for all capital products in the dialog.
      ErfassungKapitalProdukte dlgErfassungKapitalProdukte = new ErfassungKapitalProdukte(alterBeitragKapitalprodukte, alteBeitragsdynamik, szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().getBeitragsZahlungsdauer(), optimaleAA, aktuelleAA, szenario.getEmpfehlungKapitalProdukte().isAssetAllocationDurchBenutzerGeaendert(), true, szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().getRentenbeginnJahr(), szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isBeitragsZahlungsdauerKuerzen());
      DialogResult result = dlgErfassungKapitalProdukte.ShowDialog(this);

      // On cancel nothing is written, including the "changed by user" flags.
      if (result != DialogResult.OK) return;

      // Status "Beitrag von User geändert" auf "true" setzen
      szenario.getEmpfehlungKapitalProdukte().setBeitragVonUserGeandert(true);

      // The allocation flag is taken from the dialog, so a user can also reset it to false.
      szenario.getEmpfehlungKapitalProdukte().setAssetAllocationDurchBenutzerGeaendert(dlgErfassungKapitalProdukte.getAssetAllocationDurchBenutzerGeaendert());

      // geänderte AA übernehmen
      if (szenario.getEmpfehlungKapitalProdukte().isAssetAllocationDurchBenutzerGeaendert())
      {
        // These setters skip the data-change notification. The screen is refreshed once by the
        // explicit DataUpdated at the end, after contribution and dynamic increase are stored too.
        szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().setAssetAllocationOhneDataChange(dlgErfassungKapitalProdukte.getNeuerAsset().getAnteilAktienfonds());
        // Each of the four capital products gets its share from the dialog's new asset, with the
        // same mapping as the prefill above.
        szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegRentenFonds().setAssetAllocationOhneDataChange(dlgErfassungKapitalProdukte.getNeuerAsset().getAnteilRentenfonds());
        szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegImmobilienFonds().setAssetAllocationOhneDataChange(dlgErfassungKapitalProdukte.getNeuerAsset().getAnteilOffeneImmobilienfonds());
        szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegKlassischeLebensversicherung().setAssetAllocationOhneDataChange(dlgErfassungKapitalProdukte.getNeuerAsset().getAnteilLebensversicherung());
      }

      // Dynamic increase, contribution total, payment duration and the shorten flag are stored in
      // one call, whether or not the allocation changed.
      szenario.getEmpfehlungKapitalProdukte().setDynamikUndBeitragAktuellesJahr(dlgErfassungKapitalProdukte.getBeitragsDynamik(), dlgErfassungKapitalProdukte.getSummeBeitraege(), dlgErfassungKapitalProdukte.getBeitragsZahlungsdauer(), dlgErfassungKapitalProdukte.getBeitragsZahlungsdauerKuerzen());

      chartProdukteKapitalleistungen.Refresh();

      // Redraws tables, charts and legends from the updated scenario.
      DataUpdated();
    }

    /// <summary>
    /// Besides the designer components, both product tables are disposed explicitly when disposing
    /// is true.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      // components holds the designer-created parts such as the binding source.
      if (disposing && (components != null))
      {
        components.Dispose();
      }

      if (disposing)
      {
        // The two product tables are disposed here by hand, in addition to the designer
        // components.
        tabelleRentenleistung1.Dispose();
        tabelleKapitalleistungen1.Dispose();
      }

      // The base class is disposed last, whatever the value of disposing.
      base.Dispose(disposing);
    }

    /// <summary>
    /// Same product picker as the contribution entry, retitled. It leads into entering a target
    /// payout or pension instead of a contribution, then refreshes the screen.
    /// </summary>
    private void btnRenteKapitalErfassen_Click(object sender, EventArgs e)
    {
      Beitragserfassung dlgBeitragserfassung = new Beitragserfassung(szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList());
      // The dialog exposes its title label, so the same picker can be retitled for target values.
      dlgBeitragserfassung.lblTitel.Text = "Erfassung Ablaufleistung/Rente";
      DialogResult result = dlgBeitragserfassung.ShowDialog(this);
      dlgBeitragserfassung.Dispose();
      // Cancelling the picker leaves the scenario untouched and skips the refresh.
      if (result != DialogResult.OK)
      {
        return;
      }

      // The chosen product is passed on for entering a target payout or pension, with two true
      // flags.
      ErfassungVorgabewerte dlgVorgabewerte = new ErfassungVorgabewerte(dlgBeitragserfassung.getVersorgungswegGewaehlt(), true, true);
      dlgVorgabewerte.ShowDialog(this);

      // Runs after the target-value dialog closes, whatever its result.
      DataUpdated();
    }

    /// <summary>
    /// Bound to ValueChanged, not SelectedIndexChanged. The cast relies on ValueMember "Key"
    /// holding a Produktvergleichsauswahl from the list filled in the constructor.
    /// </summary>
    private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
    {
      // im ValueChanged Event darf der Wert im DataSource 'szenario' nur geändert werden, wenn der Wert in dem Combobox nicht 'null' ist!
      if (cbProduktauswahl.Value != null)
      {
        // The chosen criterion is stored in the scenario before the refresh, so the tables and
        // charts read the new value.
        szenario.setProduktauswahl((Produktvergleichsauswahl)cbProduktauswahl.Value);

        // When this handler was raised by DataUpdated itself, this call returns at once because of
        // the updating flag.
        DataUpdated();
      }
    }

    private void btnInfoProduktauswahl_Click(object sender, EventArgs e)
    {
      ShowInfoProduktauswahl();
    }

    /// <summary>
    /// Reads the criterion from the scenario, not from the combo, so it shows the last stored
    /// value.
    /// </summary>
    private void ShowInfoProduktauswahl()
    {
      // Any comparison criterion other than Wirkungsgrad shows the after-tax return info.
      if (szenario.getProduktauswahl() == Produktvergleichsauswahl.Wirkungsgrad)
      {
        openInfoBox("InfoEmpfehlungWirkungsgrad", "Wirkungsgrad", "Info Wirkungsgrad");
      }
      else
      {
        openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Info Rendite nach Steuer");
      }
    }

    /// <summary>
    /// A tab change triggers a full refresh, and that refresh fills the table and chart of the tab
    /// that was just selected.
    /// </summary>
    private void utabCtrlProdukte_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
    {
      DataUpdated();
    }

    private void infoHinweis_Click(object sender, EventArgs e)
    {
      // Opens the info text on the needed and maximum savings contribution named by the pension
      // tab's hint label.
      openInfoBox("InfoAuswahlNoetigerMaximalerSparbeitrag", "Nötiger/maximaler Sparbeitrag zur Bedarfsdeckung", "Nötiger/maximaler Sparbeitrag zur Bedarfsdeckung");
    }

    #endregion Events

    #region Component Designer generated code

    /// <summary>
    /// Designer layout: the pension tab is added first and the capital tab second. It wires the
    /// combo's ValueChanged, the tab change, the button clicks and Load to the handlers above.
    /// </summary>
    private void InitializeComponent()
    {
      components = new System.ComponentModel.Container();
      Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
      Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
      Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
      Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
      ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
      cylinderColumnChart3DNettoRendite1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite();
      infoHinweis = new Common_UI.ButtonControls.InfoButton();
      pnlAnlageLegende = new Infragistics.Win.Misc.UltraPanel();
      label9 = new Infragistics.Win.Misc.UltraLabel();
      Label16 = new Infragistics.Win.Misc.UltraLabel();
      Label15 = new Infragistics.Win.Misc.UltraLabel();
      Label14 = new Infragistics.Win.Misc.UltraLabel();
      pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
      pcbBedingtGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
      pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
      label1 = new Infragistics.Win.Misc.UltraLabel();
      label5 = new Infragistics.Win.Misc.UltraLabel();
      btnRenteKapitalErfassen = new Common_UI.ButtonControls.CalcButton();
      btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
      pnlTabelleRentenleistungen = new Infragistics.Win.Misc.UltraPanel();
      tabelleRentenleistung1 = new Common_UI.CustomControls.VorsorgeProdukte.TabelleRentenleistungen();
      ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
      pnlLegendeKapital = new Infragistics.Win.Misc.UltraPanel();
      label6 = new Infragistics.Win.Misc.UltraLabel();
      label7 = new Infragistics.Win.Misc.UltraLabel();
      label8 = new Infragistics.Win.Misc.UltraLabel();
      label10 = new Infragistics.Win.Misc.UltraLabel();
      pcbGeeignetKapital = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
      pcbBedingtGeeignetKapital = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
      pcbUngeeignetKapital = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
      label12 = new Infragistics.Win.Misc.UltraLabel();
      btnBeitragsErfassungKapital = new Common_UI.ButtonControls.CalcButton();
      pnlTabelleKapitalleistungen = new Infragistics.Win.Misc.UltraPanel();
      tabelleKapitalleistungen1 = new Tool_UI.BRINONO.CustomControls.TabelleKapitalleistungen();
      chartProdukteKapitalleistungen = new Steema.TeeChart.TChart();
      grpProduktauswahl = new Infragistics.Win.Misc.UltraGroupBox();
      utabCtrlProdukte = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
      ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
      label11 = new Infragistics.Win.Misc.UltraLabel();
      btnInfoProduktauswahl = new Common_UI.ButtonControls.InfoButton();
      cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
      bindingProduktauswahl = new System.Windows.Forms.BindingSource(components);
      grpDetailanalyse = new Infragistics.Win.Misc.UltraGroupBox();
      btnProduktanalyse = new Common_UI.ButtonControls.DetailButton();
      label4 = new Infragistics.Win.Misc.UltraLabel();
      grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
      lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
      ultraTabPageControl1.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(cylinderColumnChart3DNettoRendite1)).BeginInit();
      pnlAnlageLegende.ClientArea.SuspendLayout();
      pnlAnlageLegende.SuspendLayout();
      pnlTabelleRentenleistungen.ClientArea.SuspendLayout();
      pnlTabelleRentenleistungen.SuspendLayout();
      ultraTabPageControl2.SuspendLayout();
      pnlLegendeKapital.ClientArea.SuspendLayout();
      pnlLegendeKapital.SuspendLayout();
      pnlTabelleKapitalleistungen.ClientArea.SuspendLayout();
      pnlTabelleKapitalleistungen.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(grpProduktauswahl)).BeginInit();
      grpProduktauswahl.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(utabCtrlProdukte)).BeginInit();
      utabCtrlProdukte.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(cbProduktauswahl)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(bindingProduktauswahl)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(grpDetailanalyse)).BeginInit();
      grpDetailanalyse.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(grpInfoKeinProduktAusgewaehlt)).BeginInit();
      grpInfoKeinProduktAusgewaehlt.SuspendLayout();
      SuspendLayout();
      // 
      // ultraTabPageControl1
      // 
      ultraTabPageControl1.Controls.Add(cylinderColumnChart3DNettoRendite1);
      ultraTabPageControl1.Controls.Add(infoHinweis);
      ultraTabPageControl1.Controls.Add(pnlAnlageLegende);
      ultraTabPageControl1.Controls.Add(label1);
      ultraTabPageControl1.Controls.Add(label5);
      ultraTabPageControl1.Controls.Add(btnRenteKapitalErfassen);
      ultraTabPageControl1.Controls.Add(btnBeitragsErfassung);
      ultraTabPageControl1.Controls.Add(pnlTabelleRentenleistungen);
      ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
      ultraTabPageControl1.Name = "ultraTabPageControl1";
      ultraTabPageControl1.Size = new System.Drawing.Size(773, 409);
      // 
      // cylinderColumnChart3DNettoRendite1
      // 
      cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(255, 248, 220);
      paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
      paintElement1.Fill = System.Drawing.Color.FromArgb(255, 248, 220);
      cylinderColumnChart3DNettoRendite1.Axis.PE = paintElement1;
      cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
      cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
      cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
      cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
      cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
      cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Visible = true;
      cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
      cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.X.Visible = true;
      cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
      cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
      cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
      cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
      cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
      cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Visible = true;
      cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
      cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.X2.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
      cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
      cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
      cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
      cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
      cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Visible = true;
      cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
      cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Y.Visible = true;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Visible = true;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Y2.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
      cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.ItemFormatString = "";
      cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
      cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
      cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
      cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Visible = true;
      cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
      cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Z.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.ItemFormatString = "";
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Visible = true;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
      cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Visible = false;
      cylinderColumnChart3DNettoRendite1.Axis.Z2.Visible = false;
      cylinderColumnChart3DNettoRendite1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
      cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = ((byte)(150));
      cylinderColumnChart3DNettoRendite1.Location = new System.Drawing.Point(4, 157);
      cylinderColumnChart3DNettoRendite1.Name = "cylinderColumnChart3DNettoRendite1";
      cylinderColumnChart3DNettoRendite1.Size = new System.Drawing.Size(588, 247);
      cylinderColumnChart3DNettoRendite1.TabIndex = 115;
      // 
      // infoHinweis
      // 
      appearance1.BackColor = System.Drawing.Color.Red;
      appearance1.ForeColor = System.Drawing.Color.Red;
      infoHinweis.Appearance = appearance1;
      infoHinweis.BackColorInternal = System.Drawing.Color.Red;
      infoHinweis.ForeColor = System.Drawing.Color.Red;
      infoHinweis.Location = new System.Drawing.Point(724, 123);
      infoHinweis.Name = "infoHinweis";
      infoHinweis.Size = new System.Drawing.Size(22, 22);
      infoHinweis.TabIndex = 106;
      infoHinweis.TabStop = false;
      infoHinweis.Tag = "infoButton";
      infoHinweis.Text = "infoButton1";
      infoHinweis.Click += new System.EventHandler(infoHinweis_Click);
      // 
      // pnlAnlageLegende
      // 
      pnlAnlageLegende.ClientArea.Controls.Add(label9);
      pnlAnlageLegende.ClientArea.Controls.Add(Label16);
      pnlAnlageLegende.ClientArea.Controls.Add(Label15);
      pnlAnlageLegende.ClientArea.Controls.Add(Label14);
      pnlAnlageLegende.ClientArea.Controls.Add(pcbGeeignet);
      pnlAnlageLegende.ClientArea.Controls.Add(pcbBedingtGeeignet);
      pnlAnlageLegende.ClientArea.Controls.Add(pcbUngeeignet);
      pnlAnlageLegende.Location = new System.Drawing.Point(607, 256);
      pnlAnlageLegende.Name = "pnlAnlageLegende";
      pnlAnlageLegende.Size = new System.Drawing.Size(155, 120);
      pnlAnlageLegende.TabIndex = 114;
      // 
      // label9
      // 
      label9.AutoSize = true;
      label9.Location = new System.Drawing.Point(3, 5);
      label9.Name = "label9";
      label9.Size = new System.Drawing.Size(132, 14);
      label9.TabIndex = 76;
      label9.Text = "Ergebnis Anlagewünsche";
      // 
      // Label16
      // 
      Label16.BackColorInternal = System.Drawing.Color.Transparent;
      Label16.Location = new System.Drawing.Point(39, 93);
      Label16.Name = "Label16";
      Label16.Size = new System.Drawing.Size(113, 24);
      Label16.TabIndex = 72;
      Label16.Text = "empfehlenswert";
      // 
      // Label15
      // 
      Label15.BackColorInternal = System.Drawing.Color.Transparent;
      Label15.Location = new System.Drawing.Point(39, 57);
      Label15.Name = "Label15";
      Label15.Size = new System.Drawing.Size(97, 32);
      Label15.TabIndex = 71;
      Label15.Text = "eingeschränkt empfehlenswert";
      // 
      // Label14
      // 
      Label14.BackColorInternal = System.Drawing.Color.Transparent;
      Label14.Location = new System.Drawing.Point(39, 22);
      Label14.Name = "Label14";
      Label14.Size = new System.Drawing.Size(105, 31);
      Label14.TabIndex = 70;
      Label14.Text = "nicht empfehlenswert";
      // 
      // pcbGeeignet
      // 
      pcbGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
      pcbGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
      pcbGeeignet.Location = new System.Drawing.Point(5, 93);
      pcbGeeignet.Name = "pcbGeeignet";
      pcbGeeignet.Size = new System.Drawing.Size(24, 24);
      pcbGeeignet.TabIndex = 75;
      // 
      // pcbBedingtGeeignet
      // 
      pcbBedingtGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
      pcbBedingtGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
      pcbBedingtGeeignet.Location = new System.Drawing.Point(5, 59);
      pcbBedingtGeeignet.Name = "pcbBedingtGeeignet";
      pcbBedingtGeeignet.Size = new System.Drawing.Size(24, 24);
      pcbBedingtGeeignet.TabIndex = 74;
      // 
      // pcbUngeeignet
      // 
      pcbUngeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
      pcbUngeeignet.BorderShadowColor = System.Drawing.Color.Empty;
      pcbUngeeignet.Location = new System.Drawing.Point(5, 25);
      pcbUngeeignet.Name = "pcbUngeeignet";
      pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
      pcbUngeeignet.TabIndex = 73;
      // 
      // label1
      // 
      label1.Location = new System.Drawing.Point(7, 123);
      label1.Name = "label1";
      label1.Size = new System.Drawing.Size(717, 22);
      label1.TabIndex = 105;
      label1.Text = "Hinweis: Die Bruttobeiträge sind mit dem nötigen Sparbeitrag zur Bedarfsdeckung bzw. mit dem maximalen Sparbeitrag vorbelegt.";
      // 
      // label5
      // 
      label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
      label5.Location = new System.Drawing.Point(594, 157);
      label5.Name = "label5";
      label5.Size = new System.Drawing.Size(164, 22);
      label5.TabIndex = 113;
      label5.Text = "Beiträge/Renten anpassen?";
      // 
      // btnRenteKapitalErfassen
      // 
      appearance2.BackColor = System.Drawing.Color.Blue;
      appearance2.ForeColor = System.Drawing.Color.Blue;
      btnRenteKapitalErfassen.Appearance = appearance2;
      btnRenteKapitalErfassen.BackColorInternal = System.Drawing.Color.Blue;
      btnRenteKapitalErfassen.ForeColor = System.Drawing.Color.Blue;
      btnRenteKapitalErfassen.Location = new System.Drawing.Point(607, 215);
      btnRenteKapitalErfassen.Name = "btnRenteKapitalErfassen";
      btnRenteKapitalErfassen.Size = new System.Drawing.Size(155, 25);
      btnRenteKapitalErfassen.TabIndex = 112;
      btnRenteKapitalErfassen.TabStop = false;
      btnRenteKapitalErfassen.Tag = "calcButtonBig";
      btnRenteKapitalErfassen.Text = "Ablaufleistung/Rente";
      btnRenteKapitalErfassen.Click += new System.EventHandler(btnRenteKapitalErfassen_Click);
      // 
      // btnBeitragsErfassung
      // 
      appearance3.BackColor = System.Drawing.Color.Blue;
      appearance3.ForeColor = System.Drawing.Color.Blue;
      btnBeitragsErfassung.Appearance = appearance3;
      btnBeitragsErfassung.BackColorInternal = System.Drawing.Color.Blue;
      btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
      btnBeitragsErfassung.Location = new System.Drawing.Point(607, 184);
      btnBeitragsErfassung.Name = "btnBeitragsErfassung";
      btnBeitragsErfassung.Size = new System.Drawing.Size(155, 25);
      btnBeitragsErfassung.TabIndex = 111;
      btnBeitragsErfassung.TabStop = false;
      btnBeitragsErfassung.Tag = "calcButtonBig";
      btnBeitragsErfassung.Text = "Beitragsvorgabe";
      btnBeitragsErfassung.Click += new System.EventHandler(btnBeitragsErfassung_Click);
      // 
      // pnlTabelleRentenleistungen
      // 
      pnlTabelleRentenleistungen.ClientArea.Controls.Add(tabelleRentenleistung1);
      pnlTabelleRentenleistungen.Dock = System.Windows.Forms.DockStyle.Top;
      pnlTabelleRentenleistungen.Location = new System.Drawing.Point(0, 0);
      pnlTabelleRentenleistungen.Name = "pnlTabelleRentenleistungen";
      pnlTabelleRentenleistungen.Padding = new System.Windows.Forms.Padding(5);
      pnlTabelleRentenleistungen.Size = new System.Drawing.Size(773, 119);
      pnlTabelleRentenleistungen.TabIndex = 0;
      // 
      // tabelleRentenleistung1
      // 
      tabelleRentenleistung1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
      tabelleRentenleistung1.BackColor = System.Drawing.Color.White;
      tabelleRentenleistung1.Dock = System.Windows.Forms.DockStyle.Fill;
      tabelleRentenleistung1.Location = new System.Drawing.Point(0, 0);
      tabelleRentenleistung1.Name = "tabelleRentenleistung1";
      tabelleRentenleistung1.Size = new System.Drawing.Size(773, 119);
      tabelleRentenleistung1.Style = null;
      tabelleRentenleistung1.TabIndex = 1;
      tabelleRentenleistung1.TabStop = false;
      tabelleRentenleistung1.Tag = "ignore";
      // 
      // ultraTabPageControl2
      // 
      ultraTabPageControl2.Controls.Add(pnlLegendeKapital);
      ultraTabPageControl2.Controls.Add(label12);
      ultraTabPageControl2.Controls.Add(btnBeitragsErfassungKapital);
      ultraTabPageControl2.Controls.Add(pnlTabelleKapitalleistungen);
      ultraTabPageControl2.Controls.Add(chartProdukteKapitalleistungen);
      ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
      ultraTabPageControl2.Name = "ultraTabPageControl2";
      ultraTabPageControl2.Size = new System.Drawing.Size(773, 409);
      // 
      // pnlLegendeKapital
      // 
      pnlLegendeKapital.ClientArea.Controls.Add(label6);
      pnlLegendeKapital.ClientArea.Controls.Add(label7);
      pnlLegendeKapital.ClientArea.Controls.Add(label8);
      pnlLegendeKapital.ClientArea.Controls.Add(label10);
      pnlLegendeKapital.ClientArea.Controls.Add(pcbGeeignetKapital);
      pnlLegendeKapital.ClientArea.Controls.Add(pcbBedingtGeeignetKapital);
      pnlLegendeKapital.ClientArea.Controls.Add(pcbUngeeignetKapital);
      pnlLegendeKapital.Location = new System.Drawing.Point(607, 256);
      pnlLegendeKapital.Name = "pnlLegendeKapital";
      pnlLegendeKapital.Size = new System.Drawing.Size(155, 120);
      pnlLegendeKapital.TabIndex = 114;
      // 
      // label6
      // 
      label6.AutoSize = true;
      label6.Location = new System.Drawing.Point(3, 5);
      label6.Name = "label6";
      label6.Size = new System.Drawing.Size(132, 14);
      label6.TabIndex = 76;
      label6.Text = "Ergebnis Anlagewünsche";
      // 
      // label7
      // 
      label7.BackColorInternal = System.Drawing.Color.Transparent;
      label7.Location = new System.Drawing.Point(39, 93);
      label7.Name = "label7";
      label7.Size = new System.Drawing.Size(113, 24);
      label7.TabIndex = 72;
      label7.Text = "empfehlenswert";
      // 
      // label8
      // 
      label8.BackColorInternal = System.Drawing.Color.Transparent;
      label8.Location = new System.Drawing.Point(39, 57);
      label8.Name = "label8";
      label8.Size = new System.Drawing.Size(97, 32);
      label8.TabIndex = 71;
      label8.Text = "eingeschränkt empfehlenswert";
      // 
      // label10
      // 
      label10.BackColorInternal = System.Drawing.Color.Transparent;
      label10.Location = new System.Drawing.Point(39, 22);
      label10.Name = "label10";
      label10.Size = new System.Drawing.Size(105, 31);
      label10.TabIndex = 70;
      label10.Text = "nicht empfehlenswert";
      // 
      // pcbGeeignetKapital
      // 
      pcbGeeignetKapital.BackColor = System.Drawing.SystemColors.ControlLightLight;
      pcbGeeignetKapital.BorderShadowColor = System.Drawing.Color.Empty;
      pcbGeeignetKapital.Location = new System.Drawing.Point(5, 93);
      pcbGeeignetKapital.Name = "pcbGeeignetKapital";
      pcbGeeignetKapital.Size = new System.Drawing.Size(24, 24);
      pcbGeeignetKapital.TabIndex = 75;
      // 
      // pcbBedingtGeeignetKapital
      // 
      pcbBedingtGeeignetKapital.BackColor = System.Drawing.SystemColors.ControlLightLight;
      pcbBedingtGeeignetKapital.BorderShadowColor = System.Drawing.Color.Empty;
      pcbBedingtGeeignetKapital.Location = new System.Drawing.Point(5, 59);
      pcbBedingtGeeignetKapital.Name = "pcbBedingtGeeignetKapital";
      pcbBedingtGeeignetKapital.Size = new System.Drawing.Size(24, 24);
      pcbBedingtGeeignetKapital.TabIndex = 74;
      // 
      // pcbUngeeignetKapital
      // 
      pcbUngeeignetKapital.BackColor = System.Drawing.SystemColors.ControlLightLight;
      pcbUngeeignetKapital.BorderShadowColor = System.Drawing.Color.Empty;
      pcbUngeeignetKapital.Location = new System.Drawing.Point(5, 25);
      pcbUngeeignetKapital.Name = "pcbUngeeignetKapital";
      pcbUngeeignetKapital.Size = new System.Drawing.Size(24, 24);
      pcbUngeeignetKapital.TabIndex = 73;
      // 
      // label12
      // 
      label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
      label12.Location = new System.Drawing.Point(607, 138);
      label12.Name = "label12";
      label12.Size = new System.Drawing.Size(153, 22);
      label12.TabIndex = 113;
      label12.Text = "Beiträge anpassen?";
      // 
      // btnBeitragsErfassungKapital
      // 
      appearance4.BackColor = System.Drawing.Color.Blue;
      appearance4.ForeColor = System.Drawing.Color.Blue;
      btnBeitragsErfassungKapital.Appearance = appearance4;
      btnBeitragsErfassungKapital.BackColorInternal = System.Drawing.Color.Blue;
      btnBeitragsErfassungKapital.ForeColor = System.Drawing.Color.Blue;
      btnBeitragsErfassungKapital.Location = new System.Drawing.Point(607, 163);
      btnBeitragsErfassungKapital.Name = "btnBeitragsErfassungKapital";
      btnBeitragsErfassungKapital.Size = new System.Drawing.Size(155, 25);
      btnBeitragsErfassungKapital.TabIndex = 112;
      btnBeitragsErfassungKapital.TabStop = false;
      btnBeitragsErfassungKapital.Tag = "calcButtonBig";
      btnBeitragsErfassungKapital.Text = "Beitragsvorgabe";
      btnBeitragsErfassungKapital.Click += new System.EventHandler(btnBeitragsErfassungKapital_Click);
      // 
      // pnlTabelleKapitalleistungen
      // 
      pnlTabelleKapitalleistungen.ClientArea.Controls.Add(tabelleKapitalleistungen1);
      pnlTabelleKapitalleistungen.Dock = System.Windows.Forms.DockStyle.Top;
      pnlTabelleKapitalleistungen.Location = new System.Drawing.Point(0, 0);
      pnlTabelleKapitalleistungen.Name = "pnlTabelleKapitalleistungen";
      pnlTabelleKapitalleistungen.Padding = new System.Windows.Forms.Padding(5);
      pnlTabelleKapitalleistungen.Size = new System.Drawing.Size(773, 119);
      pnlTabelleKapitalleistungen.TabIndex = 1;
      // 
      // tabelleKapitalleistungen1
      // 
      tabelleKapitalleistungen1.Dock = System.Windows.Forms.DockStyle.Fill;
      tabelleKapitalleistungen1.Location = new System.Drawing.Point(0, 0);
      tabelleKapitalleistungen1.Name = "tabelleKapitalleistungen1";
      tabelleKapitalleistungen1.Size = new System.Drawing.Size(773, 119);
      tabelleKapitalleistungen1.Style = null;
      tabelleKapitalleistungen1.TabIndex = 3;
      tabelleKapitalleistungen1.TabStop = false;
      // 
      // chartProdukteKapitalleistungen
      // 
      chartProdukteKapitalleistungen.Aspect.ElevationFloat = 345D;
      chartProdukteKapitalleistungen.Aspect.RotationFloat = 345D;
      chartProdukteKapitalleistungen.Aspect.View3D = false;
      chartProdukteKapitalleistungen.Axes.Bottom.Automatic = true;
      chartProdukteKapitalleistungen.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
      chartProdukteKapitalleistungen.Axes.Bottom.Grid.ZPosition = 0D;
      chartProdukteKapitalleistungen.Axes.Bottom.Increment = 1D;
      chartProdukteKapitalleistungen.Axes.Bottom.Labels.ValueFormat = "###0";
      chartProdukteKapitalleistungen.Axes.Depth.Automatic = true;
      chartProdukteKapitalleistungen.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
      chartProdukteKapitalleistungen.Axes.Depth.Grid.ZPosition = 0D;
      chartProdukteKapitalleistungen.Axes.DepthTop.Automatic = true;
      chartProdukteKapitalleistungen.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
      chartProdukteKapitalleistungen.Axes.DepthTop.Grid.ZPosition = 0D;
      chartProdukteKapitalleistungen.Axes.Left.Automatic = true;
      chartProdukteKapitalleistungen.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
      chartProdukteKapitalleistungen.Axes.Left.Grid.ZPosition = 0D;
      chartProdukteKapitalleistungen.Axes.Left.Labels.Align = Steema.TeeChart.AxisLabelAlign.Opposite;
      chartProdukteKapitalleistungen.Axes.Left.Labels.ValueFormat = "###0 €";
      chartProdukteKapitalleistungen.Axes.Right.Automatic = true;
      chartProdukteKapitalleistungen.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
      chartProdukteKapitalleistungen.Axes.Right.Grid.ZPosition = 0D;
      chartProdukteKapitalleistungen.Axes.Right.Visible = false;
      chartProdukteKapitalleistungen.Axes.Top.Automatic = true;
      chartProdukteKapitalleistungen.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
      chartProdukteKapitalleistungen.Axes.Top.Grid.ZPosition = 0D;
      chartProdukteKapitalleistungen.Axes.Top.Visible = false;
      chartProdukteKapitalleistungen.BackColor = System.Drawing.Color.Transparent;
      chartProdukteKapitalleistungen.Cursor = System.Windows.Forms.Cursors.Default;
      chartProdukteKapitalleistungen.Footer.Visible = false;
      chartProdukteKapitalleistungen.Header.Lines = new string[] { "TeeChart" };
      chartProdukteKapitalleistungen.Header.Visible = false;
      chartProdukteKapitalleistungen.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
      chartProdukteKapitalleistungen.Legend.Shadow.Visible = true;
      chartProdukteKapitalleistungen.Legend.Title.Font.Bold = true;
      chartProdukteKapitalleistungen.Legend.Title.Pen.Visible = false;
      chartProdukteKapitalleistungen.Location = new System.Drawing.Point(4, 125);
      chartProdukteKapitalleistungen.Name = "chartProdukteKapitalleistungen";
      chartProdukteKapitalleistungen.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None;
      chartProdukteKapitalleistungen.Panel.Brush.Color = System.Drawing.Color.FromArgb(0, 255, 255, 255);
      chartProdukteKapitalleistungen.Panel.Brush.Visible = false;
      chartProdukteKapitalleistungen.Panning.Allow = Steema.TeeChart.ScrollModes.None;
      chartProdukteKapitalleistungen.Size = new System.Drawing.Size(597, 280);
      chartProdukteKapitalleistungen.SubFooter.Visible = false;
      chartProdukteKapitalleistungen.SubHeader.Visible = false;
      chartProdukteKapitalleistungen.TabIndex = 87;
      chartProdukteKapitalleistungen.TabStop = false;
      chartProdukteKapitalleistungen.Tag = "transparent";
      chartProdukteKapitalleistungen.Walls.Back.AutoHide = false;
      chartProdukteKapitalleistungen.Walls.Bottom.AutoHide = false;
      chartProdukteKapitalleistungen.Walls.Left.AutoHide = false;
      chartProdukteKapitalleistungen.Walls.Right.AutoHide = false;
      chartProdukteKapitalleistungen.Zoom.Allow = false;
      // 
      // grpProduktauswahl
      // 
      grpProduktauswahl.Controls.Add(utabCtrlProdukte);
      grpProduktauswahl.Controls.Add(label11);
      grpProduktauswahl.Controls.Add(btnInfoProduktauswahl);
      grpProduktauswahl.Controls.Add(cbProduktauswahl);
      grpProduktauswahl.Location = new System.Drawing.Point(19, 14);
      grpProduktauswahl.Name = "grpProduktauswahl";
      grpProduktauswahl.Size = new System.Drawing.Size(788, 490);
      grpProduktauswahl.TabIndex = 0;
      grpProduktauswahl.Text = "Produktauswahl zur Bedarfsdeckung ";
      // 
      // utabCtrlProdukte
      // 
      utabCtrlProdukte.Controls.Add(ultraTabSharedControlsPage1);
      utabCtrlProdukte.Controls.Add(ultraTabPageControl1);
      utabCtrlProdukte.Controls.Add(ultraTabPageControl2);
      utabCtrlProdukte.Location = new System.Drawing.Point(6, 49);
      utabCtrlProdukte.Name = "utabCtrlProdukte";
      utabCtrlProdukte.SharedControlsPage = ultraTabSharedControlsPage1;
      utabCtrlProdukte.Size = new System.Drawing.Size(777, 435);
      utabCtrlProdukte.TabIndex = 52;
      ultraTab1.Key = "utabProdukteRentenleistung";
      ultraTab1.TabPage = ultraTabPageControl1;
      ultraTab1.Text = "Bedarfsdeckung mit Rentenleistung";
      ultraTab2.Key = "utabProdukteKapitalleistung";
      ultraTab2.TabPage = ultraTabPageControl2;
      ultraTab2.Text = "Bedarfsdeckung mit Kapitalleistung";
      utabCtrlProdukte.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] { ultraTab1, ultraTab2 });
      utabCtrlProdukte.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(utabCtrlProdukte_SelectedTabChanged);
      // 
      // ultraTabSharedControlsPage1
      // 
      ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
      ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
      ultraTabSharedControlsPage1.Size = new System.Drawing.Size(773, 409);
      // 
      // label11
      // 
      label11.Location = new System.Drawing.Point(6, 21);
      label11.Name = "label11";
      label11.Size = new System.Drawing.Size(159, 23);
      label11.TabIndex = 104;
      label11.Text = "Produktvergleich mittels";
      // 
      // btnInfoProduktauswahl
      // 
      appearance5.BackColor = System.Drawing.Color.Red;
      appearance5.ForeColor = System.Drawing.Color.Red;
      btnInfoProduktauswahl.Appearance = appearance5;
      btnInfoProduktauswahl.BackColorInternal = System.Drawing.Color.Red;
      btnInfoProduktauswahl.ForeColor = System.Drawing.Color.Red;
      btnInfoProduktauswahl.Location = new System.Drawing.Point(172, 21);
      btnInfoProduktauswahl.Name = "btnInfoProduktauswahl";
      btnInfoProduktauswahl.Size = new System.Drawing.Size(22, 22);
      btnInfoProduktauswahl.TabIndex = 103;
      btnInfoProduktauswahl.TabStop = false;
      btnInfoProduktauswahl.Tag = "infoButton";
      btnInfoProduktauswahl.Click += new System.EventHandler(btnInfoProduktauswahl_Click);
      // 
      // cbProduktauswahl
      // 
      appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
      cbProduktauswahl.Appearance = appearance6;
      cbProduktauswahl.DataSource = bindingProduktauswahl;
      cbProduktauswahl.DisplayMember = "Value";
      cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
      cbProduktauswahl.Location = new System.Drawing.Point(198, 21);
      cbProduktauswahl.Name = "cbProduktauswahl";
      cbProduktauswahl.Size = new System.Drawing.Size(160, 21);
      cbProduktauswahl.TabIndex = 102;
      cbProduktauswahl.ValueMember = "Key";
      cbProduktauswahl.ValueChanged += new System.EventHandler(cbProduktauswahl_SelectedIndexChanged);
      // 
      // bindingProduktauswahl
      // 
      bindingProduktauswahl.DataSource = typeof(KeyValuePairJN<Enum, string>);
      // 
      // grpDetailanalyse
      // 
      grpDetailanalyse.Controls.Add(btnProduktanalyse);
      grpDetailanalyse.Controls.Add(label4);
      grpDetailanalyse.Location = new System.Drawing.Point(19, 510);
      grpDetailanalyse.Name = "grpDetailanalyse";
      grpDetailanalyse.Size = new System.Drawing.Size(788, 51);
      grpDetailanalyse.TabIndex = 4;
      grpDetailanalyse.Text = "Detailanalysen zu den Produkten ";
      // 
      // btnProduktanalyse
      // 
      appearance7.BackColor = System.Drawing.Color.Green;
      appearance7.ForeColor = System.Drawing.Color.Green;
      btnProduktanalyse.Appearance = appearance7;
      btnProduktanalyse.BackColorInternal = System.Drawing.Color.Green;
      btnProduktanalyse.ForeColor = System.Drawing.Color.Green;
      btnProduktanalyse.Location = new System.Drawing.Point(617, 15);
      btnProduktanalyse.Name = "btnProduktanalyse";
      btnProduktanalyse.Size = new System.Drawing.Size(154, 25);
      btnProduktanalyse.TabIndex = 1;
      btnProduktanalyse.TabStop = false;
      btnProduktanalyse.Tag = "detailButtonBig";
      btnProduktanalyse.Text = "Produktanalysen";
      btnProduktanalyse.Click += new System.EventHandler(btnProduktanalyse_Click);
      // 
      // label4
      // 
      label4.Location = new System.Drawing.Point(7, 15);
      label4.Name = "label4";
      label4.Size = new System.Drawing.Size(556, 25);
      label4.TabIndex = 1;
      label4.Text = "Produktanalysen zum Beitrags- und Rentenverlauf über die gesamte Anspar- und Leistungsphase";
      // 
      // grpInfoKeinProduktAusgewaehlt
      // 
      grpInfoKeinProduktAusgewaehlt.Controls.Add(lblHinweisKeinProduktAusgewaehlt);
      grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(19, 14);
      grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
      grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(785, 51);
      grpInfoKeinProduktAusgewaehlt.TabIndex = 51;
      grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
      // 
      // lblHinweisKeinProduktAusgewaehlt
      // 
      lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
      lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
      lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
      lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(343, 14);
      lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
      lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske 'Anlagewünsche' kein Produkt ausgewählt.";
      // 
      // Auswahl
      // 
      AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      Controls.Add(grpProduktauswahl);
      Controls.Add(grpInfoKeinProduktAusgewaehlt);
      Controls.Add(grpDetailanalyse);
      Name = "Auswahl";
      Size = new System.Drawing.Size(907, 639);
      Load += new System.EventHandler(Auswahl_Load);
      ultraTabPageControl1.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(cylinderColumnChart3DNettoRendite1)).EndInit();
      pnlAnlageLegende.ClientArea.ResumeLayout(false);
      pnlAnlageLegende.ClientArea.PerformLayout();
      pnlAnlageLegende.ResumeLayout(false);
      pnlTabelleRentenleistungen.ClientArea.ResumeLayout(false);
      pnlTabelleRentenleistungen.ResumeLayout(false);
      ultraTabPageControl2.ResumeLayout(false);
      pnlLegendeKapital.ClientArea.ResumeLayout(false);
      pnlLegendeKapital.ClientArea.PerformLayout();
      pnlLegendeKapital.ResumeLayout(false);
      pnlTabelleKapitalleistungen.ClientArea.ResumeLayout(false);
      pnlTabelleKapitalleistungen.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(grpProduktauswahl)).EndInit();
      grpProduktauswahl.ResumeLayout(false);
      grpProduktauswahl.PerformLayout();
      ((System.ComponentModel.ISupportInitialize)(utabCtrlProdukte)).EndInit();
      utabCtrlProdukte.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(cbProduktauswahl)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(bindingProduktauswahl)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(grpDetailanalyse)).EndInit();
      grpDetailanalyse.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(grpInfoKeinProduktAusgewaehlt)).EndInit();
      grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
      grpInfoKeinProduktAusgewaehlt.PerformLayout();
      ResumeLayout(false);
    }

    #endregion Component Designer generated code
  }
}
