/*
 * Shows the capital products of an EmpfehlungKapital recommendation in a single grid and writes
 * the user's edits back into that recommendation. setData stores the recommendation, the mode
 * flags and the controller, then calls fillGUI. fillGUI rebuilds the columns and rows in
 * flexStyle, adds the info images and refreshes the grid. The umsetzung flag chooses between the
 * recommended and the implemented product list, and it decides which asset allocation column can
 * be edited. ClickCell opens an edit dialog, toggles a product's Umsetzung flag or shows an info
 * box; after a change it notifies the controller and runs fillGUI again.
 */
using System.ComponentModel;
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Common_UI.Components.Grids;
using Common_UI.Application.Interfaces;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base;
using Common_UI.ApplicationImplementation.Base;
using Tool_UI.BRINONO.ApplicationFrames;
using EvraRia.Collection.Interfaces;
using Common_Core.Basisklassen;
using Common_Core.Util;
using EvraRia.Collection;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using Common_Core.Model.Basisdaten.AssetAllocations;
using Common_Print;
using System.Drawing.Printing;

namespace Tool_UI.BRINONO.CustomControls
{
  public class TabelleKapitalleistungen : UIBasisControl
  {
    #region Variablendeklarationen

    /// <summary>
    /// May stay null; every SetDataChanged call checks it first, so the control also works without
    /// a controller.
    /// </summary>
    private IController controller;
    /// <summary>
    /// Stays null until setData runs, and flexStyle and the click handler use it without a null
    /// check, so setData has to come before either of them.
    /// </summary>
    private EmpfehlungKapital empfehlung = null;
    private Produktvergleichsauswahl produktauswahl;
    /// <summary>
    /// Controls two things: the Umsetzung column is editable or disabled, and the product column is
    /// narrower when editing is allowed.
    /// </summary>
    private bool allowEditingUmsetzung = true;
    /// <summary>
    /// False shows the recommended products with their planned values; true shows the implemented
    /// products and routes dialog edits through the Ist contribution sums.
    /// </summary>
    private bool umsetzung;

    /// <summary>
    /// Reentrancy guard for fillGUI, so a refill triggered while the grid is being rebuilt returns
    /// at once instead of nesting.
    /// </summary>
    private bool updating = false;

    private MainGrid flxProdukteKapitalleistungen;
    private IContainer components;

    #endregion Variablendeklarationen

    #region Konstruktoren

    /// <summary>
    /// Builds only the designer layout; the grid has no columns or rows until setData calls
    /// fillGUI.
    /// </summary>
    public TabelleKapitalleistungen()
    {
      InitializeComponent();
    }

    #endregion Konstruktoren

    #region Methoden

    /// <summary>
    /// All five values are stored before fillGUI runs, because flexStyle and the click handler read
    /// them from the fields.
    /// </summary>
    public void setData(
      EmpfehlungKapital empfehlung,
      Produktvergleichsauswahl produktAuswahl,
      bool allowEditingUmsetzung,
      bool umsetzung,
      IController controller)
    {
      this.empfehlung = empfehlung;
      this.produktauswahl = produktAuswahl;
      this.allowEditingUmsetzung = allowEditingUmsetzung;
      this.umsetzung = umsetzung;
      this.controller = controller;

      fillGUI();
    }

    /// <summary>
    /// updating is cleared only after every step completes; if one of them throws, the flag stays
    /// set and later calls return at the guard.
    /// </summary>
    public override void fillGUI()
    {
      if (updating)
      {
        return;
      }

      updating = true;

      // flexStyle loads fresh rows into the grid, so fillInfoImages has to run after it to style
      // those rows.
      flexStyle();
      fillInfoImages();
      flxProdukteKapitalleistungen.Refresh();

      updating = false;
    }

    /// <summary>
    /// Relies on the column keyed Info that flexStyle defines; with an empty product list the loop
    /// does nothing.
    /// </summary>
    private void fillInfoImages()
    {
      foreach (UltraGridRow row in flxProdukteKapitalleistungen.Rows)
      {
        row.Cells["Info"].Appearance.ForeColor = Color.White;
        row.Cells["Info"].Appearance.Image = ResourceHelper.getResourceImage("Info_klein.png");

        row.Cells["Info"].Appearance.ImageHAlign = Infragistics.Win.HAlign.Center;
        row.Cells["Info"].Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
        row.Cells["Info"].Appearance.ForegroundAlpha = Infragistics.Win.Alpha.Opaque;
      }
    }

    private void flexStyle()
    {
      // Product column width is 185 by default and 133 when Umsetzung editing is allowed.
      int width1 = 140 + 45;
      if (allowEditingUmsetzung)
      {
        width1 = 98 + 35;
      }
      // Without a Kunde the headers end after "p.M. "; with one, the pension start year for
      // VIPA.VI is appended to both headers.
      string bruttorenten = "Bruttorente\np.M. ";

      string nettorenten = "Nettorente\np.M. ";
      if(Kunde != null)
      {
        bruttorenten = "Bruttorente\np.M. " + Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();

        nettorenten = "Nettorente\np.M. " + Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();
      }
      // Exactly one of the two allocation columns is editable: the planned column when umsetzung
      // is false, and the Ist column when it is true.
      bool isAssetallocationEditable = true;
      bool isOverrideassetallocationEditable = false;
      if (umsetzung== true)
      {
        isOverrideassetallocationEditable = true;
        isAssetallocationEditable = false;
      }

      // Column order must match the order of values in each row array built below, and the click
      // handler reads Cells[0] as the Rententyp, so Rententyp has to stay first. Its width of 1
      // keeps it nearly invisible.
      IListJN<GridColumnDescription> colDesc = new ListJN<GridColumnDescription>();
      colDesc.add(new GridColumnDescription("Rententyp", typeof(Rententyp), 1, string.Empty, false, null, false));
      // The key arguments Produkt, Umsetzung, BruttoOhneEinmalbeitrag, Einmalbeitrag and Info are
      // the column keys that ClickCell and fillInfoImages match on.
      colDesc.add(new GridColumnDescription("Vorsorgeprodukt", typeof(string), width1, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, "Produkt", false, GridColumnDescription.TextAlignment.LEFT));
      colDesc.add(new GridColumnDescription("Umsetzung", typeof(bool), 63, string.Empty, allowEditingUmsetzung, "Umsetzung", false));
      colDesc.add(new GridColumnDescription("Asset\nAllocation", typeof(decimal), 55 + 2, "P2", isAssetallocationEditable, null, false));
      colDesc.add(new GridColumnDescription("Asset\nAllocation", typeof(decimal), 63 + 2, "P2", isOverrideassetallocationEditable, null, false));
      // Only the column that matches produktauswahl gets true here; for example, RenditeNachSteuer
      // marks the return column and leaves Wirkungsgrad false.
      colDesc.add(new GridColumnDescription("Rendite nach\nSteuer p.a.", typeof(decimal), 73, "P2", produktauswahl == Produktvergleichsauswahl.RenditeNachSteuer, null, false));
      colDesc.add(new GridColumnDescription("Wirkungs-\ngrad", typeof(decimal), 70, "P2", produktauswahl == Produktvergleichsauswahl.Wirkungsgrad, null, false));
      // These two headers take the year of the application's calculation date, while the pension
      // headers take the year of the pension start.
      colDesc.add(new GridColumnDescription("Beitrag\np.M. " + AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), typeof(decimal), 63 + 2, "C2", true, "BruttoOhneEinmalbeitrag", false));
      colDesc.add(new GridColumnDescription("Einmalbeitrag\n" + AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), typeof(decimal), 76, "C2", true, "Einmalbeitrag", false));
      colDesc.add(new GridColumnDescription("Beitrags-\ndynamik", typeof(decimal), 57, "P2", true, null, false));
      colDesc.add(new GridColumnDescription("Kapital\nnach Steuer", typeof(decimal), 85, "C2", true, null, false));
      colDesc.add(new GridColumnDescription(bruttorenten, typeof(decimal), 65, "C2", true, null, false));
      colDesc.add(new GridColumnDescription(nettorenten, typeof(decimal), 65, "C2", true, null, false));
      colDesc.add(new GridColumnDescription("Info", typeof(string), 26, string.Empty, true, "Info", false));

      IListJN<Object[]> data = new ListJN<Object[]>();

      IListJN<VersorgungswegKapital> versorgungswegKapitalList;

      // The mode decides the data source: the recommended list when umsetzung is false, the
      // implemented list when it is true.
      if (umsetzung == false)
      {
        versorgungswegKapitalList = this.empfehlung.getKapitalProdukteListe();
      } 
      else 
      {
        versorgungswegKapitalList = this.empfehlung.getUmgesetzteKapitalProdukteListe();
      }
      // Each row array lists 14 values in the same order as the 14 column descriptions above.
      foreach (VersorgungswegKapital versorgungswegKapital in versorgungswegKapitalList) {
        data.add(new Object[] {versorgungswegKapital.getRententyp(),
                    versorgungswegKapital.getProdukt(), 
                    versorgungswegKapital.isUmsetzung(), 
                    versorgungswegKapital.getAssetAllocation(),
                    versorgungswegKapital.getIstAssetAllocation(),
                    // VN oder LN
                    versorgungswegKapital.getRendite(),

                    versorgungswegKapital.getWirkungsgrad(), 
                    versorgungswegKapital.getBruttoOhneEinmalbeitrag(),
                    versorgungswegKapital.getEinmalBeitrag(),
                    versorgungswegKapital.getBeitragsDynamik(),
                    versorgungswegKapital.getKapitalNachSteuer(),
                    // Rente VN oder LN
                    versorgungswegKapital.getBruttorente(),
                    versorgungswegKapital.getNettorente(),
                    versorgungswegKapital.getInfo()
                    });
      }
      flxProdukteKapitalleistungen.setData(colDesc, data);
      // Two header lines are needed because the header texts contain a line break.
      flxProdukteKapitalleistungen.DisplayLayout.Bands[0].ColHeaderLines = 2;
      flxProdukteKapitalleistungen.DisplayLayout.Appearance.FontData.Name = "Microsoft Sans Serif";
      flxProdukteKapitalleistungen.DisplayLayout.Appearance.FontData.SizeInPoints = 8.25F;
      flxProdukteKapitalleistungen.DisplayLayout.Override.CellDisplayStyle = CellDisplayStyle.Default;
      // Set after setData, so the Umsetzung activation set here is the one the grid finally uses.
      if (allowEditingUmsetzung == true)
      {
        flxProdukteKapitalleistungen.DisplayLayout.Bands[0].Columns["Umsetzung"].CellActivation = Activation.AllowEdit;
      } 
      else 
      {
        flxProdukteKapitalleistungen.DisplayLayout.Bands[0].Columns["Umsetzung"].CellActivation = Activation.Disabled;
      }
    }

    /// <summary>
    /// Computes the target asset soll before looking at the column, so every click, including
    /// Umsetzung and Info clicks, needs a non-null Kunde and recommendation.
    /// </summary>
    private void flxProdukteKapitalleistungen_ClickCell(object sender, ClickCellEventArgs e)
    {
      Asset soll = Kunde.getSzenario().getVersorgungsluecke().getSollAsset(this.Kunde.getBerechnungsparameter().getAssetAllocation().getRelevanteAsset(Kunde.getSzenario().getAnlagewuensche().getAnlagestrategie(), this.empfehlung.getAnlagehorizont()));

      if (e.Cell.Column.Key.Equals("BruttoOhneEinmalbeitrag") || e.Cell.Column.Key.Equals("Produkt") || e.Cell.Column.Key.Equals("Einmalbeitrag")) 
      {

        decimal beitrag;
        ErfassungKapitalProdukte frmKapitalprodukt;
        decimal beitragsdynamik = this.empfehlung.getBeitragsdynamikKapitalProdukte();
        Asset asset;
        // In implementation mode the dialog gets the Ist contribution sum and no asset. Otherwise
        // it gets the planned sum and an Asset built from the current allocations of the four
        // ways.
        if (umsetzung == true) 
        {
          beitrag = this.empfehlung.getSummeIstBeitragKapitalprodukteAktuellesJahr();
          DateTimeJN rentenbeginnjahr = this.empfehlung.getVersorgungsWegAktienFonds().getRentenbeginnJahr();

          frmKapitalprodukt = new ErfassungKapitalProdukte(beitrag, beitragsdynamik, this.empfehlung.getVersorgungsWegAktienFonds().getBeitragsZahlungsdauer(), null, soll, this.empfehlung.isAssetAllocationDurchBenutzerGeaendert(), false, rentenbeginnjahr, this.empfehlung.getVersorgungsWegAktienFonds().isBeitragsZahlungsdauerKuerzen());
        } 
        else 
        {
          asset = new Asset();
          asset.setAnteilAktienfonds(this.empfehlung.getVersorgungsWegAktienFonds().getAssetAllocation());
          asset.setAnteilRentenfonds(this.empfehlung.getVersorgungsWegRentenFonds().getAssetAllocation());
          asset.setAnteilOffeneImmobilienfonds(this.empfehlung.getVersorgungsWegImmobilienFonds().getAssetAllocation());
          asset.setAnteilLebensversicherung(this.empfehlung.getVersorgungsWegKlassischeLebensversicherung().getAssetAllocation());
          beitrag = empfehlung.getSummeBeitragKapitalprodukteAktuellesJahr();
          DateTimeJN rentenbeginnjahr = this.empfehlung.getVersorgungsWegAktienFonds().getRentenbeginnJahr();
          

          frmKapitalprodukt = new ErfassungKapitalProdukte(beitrag, beitragsdynamik, this.empfehlung.getVersorgungsWegAktienFonds().getBeitragsZahlungsdauer(), asset, soll, this.empfehlung.isAssetAllocationDurchBenutzerGeaendert(), true, rentenbeginnjahr, this.empfehlung.getVersorgungsWegAktienFonds().isBeitragsZahlungsdauerKuerzen());
        }
        // Modal; any result other than OK leaves the recommendation unchanged and skips the
        // refill.
        DialogResult diaResult = frmKapitalprodukt.ShowDialog(this);
        if (diaResult == DialogResult.OK) 
        {
          this.empfehlung.setBeitragVonUserGeandert(true);
          this.empfehlung.setAssetAllocationDurchBenutzerGeaendert(frmKapitalprodukt.getAssetAllocationDurchBenutzerGeaendert());
          // The check for more than zero avoids a division by zero. When the Ist sum is 0, the
          // else branch runs instead and stores the dialog sum directly.
          if (umsetzung == true && this.empfehlung.getSummeIstBeitragKapitalprodukteAktuellesJahr() > 0)
          {
            // Scales the planned sum by the ratio of new to old Ist sums. Example: planned 200,
            // Ist 100, dialog 150 gives 200 × 150 / 100 = 300.
            decimal summeBeitraegeAktuellesJahrAlt = this.empfehlung.getSummeBeitragKapitalprodukteAktuellesJahr() * (frmKapitalprodukt.getSummeBeitraege() / this.empfehlung.getSummeIstBeitragKapitalprodukteAktuellesJahr());
            this.empfehlung.setDynamikUndBeitragAktuellesJahr(frmKapitalprodukt.getBeitragsDynamik(), summeBeitraegeAktuellesJahrAlt, frmKapitalprodukt.getBeitragsZahlungsdauer(), frmKapitalprodukt.getBeitragsZahlungsdauerKuerzen());
          } 
          else 
          {
            if (this.empfehlung.isAssetAllocationDurchBenutzerGeaendert())
            {
              this.empfehlung.getVersorgungsWegAktienFonds().setAssetAllocation(frmKapitalprodukt.getNeuerAsset().getAnteilAktienfonds());
              this.empfehlung.getVersorgungsWegRentenFonds().setAssetAllocation(frmKapitalprodukt.getNeuerAsset().getAnteilRentenfonds());
              this.empfehlung.getVersorgungsWegImmobilienFonds().setAssetAllocation(frmKapitalprodukt.getNeuerAsset().getAnteilOffeneImmobilienfonds());
              this.empfehlung.getVersorgungsWegKlassischeLebensversicherung().setAssetAllocation(frmKapitalprodukt.getNeuerAsset().getAnteilLebensversicherung());
            }
            this.empfehlung.setDynamikUndBeitragAktuellesJahr(frmKapitalprodukt.getBeitragsDynamik(), frmKapitalprodukt.getSummeBeitraege(), frmKapitalprodukt.getBeitragsZahlungsdauer(), frmKapitalprodukt.getBeitragsZahlungsdauerKuerzen());
          }
          // Marks the recommendation dirty, raises its change event and flags the controller, then
          // refills the grid so the table shows the recalculated values.
          empfehlung.setDirty(true);
          empfehlung.doDataChangedEvent();
          if (controller != null)
          {
            controller.SetDataChanged(true);
          }
          fillGUI();
        }
      } 
      else if (e.Cell.Column.Key.Equals("Umsetzung")) 
      {
        // Flips the flag on the way that matches the row's Rententyp. Other types change nothing,
        // but the controller is still flagged and the grid refilled.
        Rententyp rententyp = (Rententyp)e.Cell.Row.Cells[0].Value;
        switch (rententyp) 
        {
          case Rententyp.FondsgebundeneRenteAktienfondsFlexibel:
            this.empfehlung.getVersorgungsWegAktienFonds().setUmsetzung(this.empfehlung.getVersorgungsWegAktienFonds().isUmsetzung() == false);
            break;
          case Rententyp.FondsgebundeneRenteRentenfondsFlexibel:
            this.empfehlung.getVersorgungsWegRentenFonds().setUmsetzung(this.empfehlung.getVersorgungsWegRentenFonds().isUmsetzung() == false);
            break;
          case Rententyp.FondsgebundeneRenteImmobilienfondsFlexibel:
            this.empfehlung.getVersorgungsWegImmobilienFonds().setUmsetzung(this.empfehlung.getVersorgungsWegImmobilienFonds().isUmsetzung() == false);
            break;
          case Rententyp.KlrStrategieSpezial:
            this.empfehlung.getVersorgungsWegKlassischeLebensversicherung().setUmsetzung(this.empfehlung.getVersorgungsWegKlassischeLebensversicherung().isUmsetzung() == false);
            break;
        }
        if(controller != null)
        {
          controller.SetDataChanged(true);
        }
        fillGUI();
      } 
      else if (e.Cell.Column.Key.Equals("Info")) 
      {
        // Opens an info box with a resource key for the way, the way's name and a fixed title; a
        // Rententyp outside these four cases opens nothing.
        Rententyp rententyper = (Rententyp) e.Cell.Row.Cells[0].Value;
        switch (rententyper) 
        {
          case Rententyp.FondsgebundeneRenteAktienfondsFlexibel:
            openInfoBox("InfoVersorgungsWegKapitalAktienfonds", this.empfehlung.getVersorgungsWegAktienFonds().getName(), "Info Kapitalprodukte");
            break;
          case Rententyp.FondsgebundeneRenteRentenfondsFlexibel:
            openInfoBox("InfoVersorgungsWegKapitalRentenfonds", this.empfehlung.getVersorgungsWegRentenFonds().getName(), "Info Kapitalprodukte");
            break;
          case Rententyp.FondsgebundeneRenteImmobilienfondsFlexibel:
            openInfoBox("InfoVersorgungsWegKapitalImmofonds", this.empfehlung.getVersorgungsWegImmobilienFonds().getName(), "Info Kapitalprodukte");
            break;
          case Rententyp.KlrStrategieSpezial:
            openInfoBox("InfoVersorgungsWegKapitalLebensversicherung", this.empfehlung.getVersorgungsWegKlassischeLebensversicherung().getName(), "Info Kapitalprodukte");
            break;
        }
      }
    }
    #endregion Methoden

    #region Designer

    /// <summary>
    /// Designer layout: a grid docked to fill the control, with one band and no add, delete, column
    /// moving, sizing or grouping; cell clicks go to flxProdukteKapitalleistungen_ClickCell.
    /// </summary>
    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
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
      Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
      this.flxProdukteKapitalleistungen = new Common_UI.Components.Grids.MainGrid();
      ((System.ComponentModel.ISupportInitialize)(this.flxProdukteKapitalleistungen)).BeginInit();
      this.SuspendLayout();
      // 
      // flxProdukteKapitalleistungen
      // 
      appearance1.BackColor = System.Drawing.SystemColors.Window;
      appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
      this.flxProdukteKapitalleistungen.DisplayLayout.Appearance = appearance1;
      ultraGridBand1.Expandable = false;
      appearance2.BackColor = System.Drawing.Color.White;
      ultraGridBand1.Header.Appearance = appearance2;
      appearance3.BackColor = System.Drawing.Color.White;
      ultraGridBand1.Override.FixedRowAppearance = appearance3;
      this.flxProdukteKapitalleistungen.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
      this.flxProdukteKapitalleistungen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
      this.flxProdukteKapitalleistungen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      this.flxProdukteKapitalleistungen.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
      appearance4.BackColor = System.Drawing.Color.White;
      this.flxProdukteKapitalleistungen.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
      appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
      appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
      appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
      appearance5.BorderColor = System.Drawing.SystemColors.Window;
      this.flxProdukteKapitalleistungen.DisplayLayout.GroupByBox.Appearance = appearance5;
      appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
      this.flxProdukteKapitalleistungen.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
      this.flxProdukteKapitalleistungen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
      this.flxProdukteKapitalleistungen.DisplayLayout.GroupByBox.Hidden = true;
      appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
      appearance7.BackColor2 = System.Drawing.SystemColors.Control;
      appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
      appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
      this.flxProdukteKapitalleistungen.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
      this.flxProdukteKapitalleistungen.DisplayLayout.MaxColScrollRegions = 1;
      this.flxProdukteKapitalleistungen.DisplayLayout.MaxRowScrollRegions = 1;
      appearance8.BackColor = System.Drawing.SystemColors.Window;
      appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.ActiveCellAppearance = appearance8;
      appearance9.BackColor = System.Drawing.SystemColors.Window;
      appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.ActiveRowAppearance = appearance9;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
      appearance10.BackColor = System.Drawing.SystemColors.Window;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.CardAreaAppearance = appearance10;
      appearance11.BorderColor = System.Drawing.Color.Silver;
      appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.CellAppearance = appearance11;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.CellPadding = 0;
      appearance12.BackColor = System.Drawing.Color.White;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
      appearance13.BackColor = System.Drawing.Color.White;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.FixedRowAppearance = appearance13;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
      appearance14.BackColor = System.Drawing.SystemColors.Control;
      appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
      appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
      appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
      appearance14.BorderColor = System.Drawing.SystemColors.Window;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.GroupByRowAppearance = appearance14;
      appearance15.TextHAlignAsString = "Left";
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.HeaderAppearance = appearance15;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.OnlyWhenSorted;
      appearance16.BackColor = System.Drawing.SystemColors.Window;
      appearance16.BorderColor = System.Drawing.Color.Silver;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.RowAppearance = appearance16;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
      appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
      this.flxProdukteKapitalleistungen.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
      this.flxProdukteKapitalleistungen.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
      this.flxProdukteKapitalleistungen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
      this.flxProdukteKapitalleistungen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
      this.flxProdukteKapitalleistungen.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
      this.flxProdukteKapitalleistungen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
      this.flxProdukteKapitalleistungen.Dock = System.Windows.Forms.DockStyle.Fill;
      this.flxProdukteKapitalleistungen.Location = new System.Drawing.Point(0, 0);
      this.flxProdukteKapitalleistungen.Name = "flxProdukteKapitalleistungen";
      this.flxProdukteKapitalleistungen.ShowContextMenuExportToExcel = false;
      this.flxProdukteKapitalleistungen.ShowContextMenuExportToPdf = false;
      this.flxProdukteKapitalleistungen.Size = new System.Drawing.Size(769, 108);
      this.flxProdukteKapitalleistungen.TabIndex = 0;
      this.flxProdukteKapitalleistungen.Tag = "ignore";
      this.flxProdukteKapitalleistungen.Text = "mainGrid1";
      this.flxProdukteKapitalleistungen.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
      this.flxProdukteKapitalleistungen.UseOwnExport = false;
      this.flxProdukteKapitalleistungen.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.flxProdukteKapitalleistungen_ClickCell);
      // 
      // TabelleKapitalleistungen
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.Controls.Add(this.flxProdukteKapitalleistungen);
      this.Name = "TabelleKapitalleistungen";
      this.Size = new System.Drawing.Size(769, 108);
      ((System.ComponentModel.ISupportInitialize)(this.flxProdukteKapitalleistungen)).EndInit();
      this.ResumeLayout(false);
    }

    #endregion Designer
  }
}
