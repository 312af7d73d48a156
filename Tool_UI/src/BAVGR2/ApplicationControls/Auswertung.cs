/*
 * Adds person-specific report buttons to the shared evaluation screen of the BAVGR2 program. It
 * hides the tables tab and places a prospect group and a partner group, each with three buttons,
 * on the report tab. After the base setup, initAuswertung hides each group unless the customer
 * data allows it. Each button passes INTERESSENT or PARTNER to printGehalt, printSchnellAnsicht or
 * printAGSicht. Each of these sets values in the shared PrintSettings singleton, builds a report
 * generator and a document name, and opens the preview as a modal dialog owned by this control.
 */
using System;
using System.Windows.Forms;
using Common_UI;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Tool_Print.BAVGR2.Print;
using Tool_Core.BAVGR2.Types;

using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Tool_UI.BAVGR2.ApplicationControls
{
  /// <summary>
  /// Kunde, TextGenerator, DocumentName, utabCtrlAuswertung, cbDeckblatt, cbDruckGrafiken and
  /// setPrintSettingsDetails are used here but not declared here, so they come from the shared
  /// Auswertung base.
  /// </summary>
  public class Auswertung : Common_UI.ApplicationControls.Auswertung
  {
    /// <summary>
    /// The container owns ultraFlowLayoutManager1, which is created with it, and Dispose releases
    /// it.
    /// </summary>
    private System.ComponentModel.IContainer components;
    public DetailButton btnSchnellansichtVI;
    public DetailButton btnAGSichtVI;
    /// <summary>
    /// grpVI holds the three prospect buttons; only initAuswertung changes its visibility after
    /// construction.
    /// </summary>
    protected UltraGroupBox grpVI;
    public DetailButton btnGehaltVI;
    protected UltraGroupBox grpPA;
    public DetailButton btnGehaltPA;
    public DetailButton btnAGSichtPA;
    public DetailButton btnSchnellansichtPA;
    /// <summary>
    /// The panel's client area holds grpVI and grpPA; the flow layout manager lines them up from
    /// the left with 4-pixel gaps.
    /// </summary>
    private UltraPanel flowLayoutPanel1;
    private UltraFlowLayoutManager ultraFlowLayoutManager1;

    public Auswertung()
    {
      // This call is required by the Windows.Forms Designer.
      InitializeComponent();
      // The tables tab is hidden on this screen; the report tab holds the person groups.
      utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
      this.setVisualStyle();
    }

    protected override void Auswertung_Load(object sender, EventArgs e)
    {
      // Without an application context the base load and the print settings are skipped, as both
      // read from it.
      if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
      {
        return;
      }

      // The cover sheet variant is set after the base load, so the value from the custom settings
      // stays in PrintSettings until a payroll print replaces it from cbDeckblatt.
      base.Auswertung_Load(sender, e);

      // bei Berechnungsprogramm soll auch das Abschlussdokument gedruckt werden
      Common_Base.Print.PrintSettings.getInstance().setDeckblattVariante(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
    }

    #region allgemeine Methoden

    protected override void initAuswertung()
    {
      // The base initialisation runs first; the visibility rules below only read Kunde and do not
      // depend on the order of the two checks.
      base.initAuswertung();

      // The partner group is shown only for a married customer with spouse advisory in the
      // scenario, whose spouse is liable to wage tax and eligible for funding; every other case
      // hides it.
      if (base.Kunde.isVerheiratet() &&
        ((Tool_Core.BAVGR2.Model.SzenarioDaten.BAVGRSzenario2)base.Kunde.getSzenario()).isEhepartnerberatung())
      {
        // For example, a married customer with spouse advisory whose spouse is not liable to wage
        // tax still has the partner group hidden.
        if (base.Kunde.getEhegatte().isLohnsteuerpflichtig()
          && base.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(Common_Base_Calc.Types.Enums.VIPA.PARTNER))
        {
          grpPA.Visible = true;
        }
        else { grpPA.Visible = false; }
      }
      else
      { grpPA.Visible = false; }


      // The prospect group is only ever hidden here, never made visible again, so its visibility
      // depends on the designer default.
      if (!base.Kunde.getInteressent().isLohnsteuerpflichtig()
        || !base.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(Common_Base_Calc.Types.Enums.VIPA.INTERESSENT))
      {
        grpVI.Visible = false;
      }


    }

    /// <summary>
    /// The payroll comparison always uses the full documentation report type for the given person.
    /// </summary>
    private TXTextGenReport getTXTextGenReport(Common_Base_Calc.Types.Enums.VIPA vipa)
    {
      return new TXTextGenReport(vipa, ReportArtBAVGR2.VOLLSTAENDIGE_DOKUMENTATION);
    }

    #endregion

    #region eventhandling

    /// <summary>
    /// Of the six click handlers, only this one is virtual, so a subclass can change the prospect's
    /// quick overview.
    /// </summary>
    protected virtual void btnSchnellansichtVI_Click(object sender, EventArgs e)
    {
      this.printSchnellAnsicht(Common_Base_Calc.Types.Enums.VIPA.INTERESSENT);
    }

    private void btnAGSichtVI_Click(object sender, EventArgs e)
    {
      this.printAGSicht(Common_Base_Calc.Types.Enums.VIPA.INTERESSENT);
    }

    private void btnGehaltVI_Click(object sender, EventArgs e)
    {
      this.printGehalt(Common_Base_Calc.Types.Enums.VIPA.INTERESSENT);
    }

    /// <summary>
    /// The PA handlers pass PARTNER and the VI handlers pass INTERESSENT; the handlers do nothing
    /// else.
    /// </summary>
    private void btnGehaltPA_Click(object sender, EventArgs e)
    {
      printGehalt(Common_Base_Calc.Types.Enums.VIPA.PARTNER);
    }

    private void btnSchnellansichtPA_Click(object sender, EventArgs e)
    {
      this.printSchnellAnsicht(Common_Base_Calc.Types.Enums.VIPA.PARTNER);
    }

    private void btnAGSichtPA_Click(object sender, EventArgs e)
    {
      this.printAGSicht(Common_Base_Calc.Types.Enums.VIPA.PARTNER);
    }

    #endregion

    #region Druckmethoden

    /// <summary>
    /// Builds and previews the payroll comparison for the prospect or the partner.
    /// </summary>
    protected virtual void printGehalt(Common_Base_Calc.Types.Enums.VIPA vipa)
    {
      // TextGenerator is replaced before the checked entries are tested, so it changes even when
      // the notice is shown instead of a preview.
      this.TextGenerator = this.getTXTextGenReport(vipa);

      // The cover sheet variant is taken from cbDeckblatt on each print, replacing the value set
      // from the user settings at load time.
      Common_Base.Print.PrintSettings.getInstance().setDeckblattVariante((Common_Base_Calc.Types.Enums.DeckblattVariante)(this.cbDeckblatt.Value));
      // cbDruckGrafiken.Value is unboxed to GraphicsColor. If the combo box holds null or a value
      // of another type, the cast throws.
      Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe((Common_Base.Types.Chart.Enums.GraphicsColor)(this.cbDruckGrafiken.Value));
      // The detail list is cleared before setPrintSettingsDetails refills it, so entries from an
      // earlier print do not count towards the check below.
      Common_Base.Print.PrintSettings.getInstance().getPrintSettingsDetailListe().clear();
      // setPrintSettingsDetails fills the singleton list from the base's print options. The loop
      // below reads that same list.
      this.setPrintSettingsDetails();

      bool checkSomethingPrinting = false;

      // At least one checked detail is required; with an empty list or nothing checked, a notice
      // is shown instead of a document.
      foreach (Common_Base.Print.PrintSettingsDetail Detail in Common_Base.Print.PrintSettings.getInstance().getPrintSettingsDetailListe())
      {
        if (Detail.isChecked())
        {
          // The loop has no break, so it visits every detail, but one checked entry is enough.
          checkSomethingPrinting = true;
        }
      }

      if (checkSomethingPrinting)
      {
        bool isInteressent = false;
        bool isPartner = false;

        // Any value other than INTERESSENT is treated as the partner.
        if (vipa == Common_Base_Calc.Types.Enums.VIPA.INTERESSENT)
        {
          isInteressent = true;
        }
        else
        {
          isPartner = true;
        }

        // The preview is only built when the personal data dialog returns OK; cancelling ends the
        // print without a document.
        DialogResult res = DetailMaskePersonendaten.CheckPersonendaten(base.Kunde, isInteressent, isPartner);

        if (res == DialogResult.OK)
        {
          // The file name is joined from surname, first name, program name and calculation date;
          // for example Muster, Hans, program BAVGR2 and a date give "Muster_Hans_BAVGR2_" plus
          // the short date string. Two prints for the same person on the same date get the same
          // name.
          this.DocumentName = this.Kunde.getPerson(vipa).getName() + "_" + this.Kunde.getPerson(vipa).getVorname()
            + "_" + this.Kunde.getAktuellesProgramm().getProgrammName() + "_"
            + Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

          // Pending window messages, such as repainting after the personal data dialog closes, are
          // handled before the preview is built.
          System.Windows.Forms.Application.DoEvents();
          DokumentenAnsichtDOC docView = new DokumentenAnsichtDOC("Analyse", this.TextGenerator, this.DocumentName, true, true);

          // ShowDialog blocks until the preview is closed, so this method returns only after the
          // user leaves the document.
          docView.ShowDialog(this);
        }
      }
      else
      {
        // Fehlermeldung ausgeben!
        CustomMessageBox ms = new CustomMessageBox("Bitte wählen Sie mindestens einen Eintrag aus", "Hinweis");
        // The notice has no owner window, unlike the preview, which is owned by this control.
        ms.ShowDialog();
      }
    }

    /// <summary>
    /// Shows the quick overview report for the given person.
    /// </summary>
    protected virtual void printSchnellAnsicht(Common_Base_Calc.Types.Enums.VIPA vipa)
    {
      // The flag pair marks which person the personal data dialog should check; exactly one flag
      // is set.
      bool isInteressent = false;
      bool isPartner = false;

      if (vipa == Common_Base_Calc.Types.Enums.VIPA.INTERESSENT)
      {
        isInteressent = true;
      }
      else
      {
        isPartner = true;
      }

      // Unlike printGehalt, the result of the personal data check is not evaluated here, so the
      // quick overview is shown even if the dialog is cancelled.
      DetailMaskePersonendaten.CheckPersonendaten(this.Kunde, isInteressent, isPartner);

      Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe((Common_Base.Types.Chart.Enums.GraphicsColor)(this.cbDruckGrafiken.Value));
      // The quick overview uses the ALTERNATIVE_1 report type. The generator stays local and is
      // not stored in TextGenerator, unlike in printGehalt.
      TXTextGenReport_Schnell rep = new TXTextGenReport_Schnell(vipa, ReportArtBAVGR2.ALTERNATIVE_1);

      // This uses the same name pattern as printGehalt and overwrites the DocumentName field for
      // this control.
      this.DocumentName = this.Kunde.getPerson(vipa).getName() + "_" + this.Kunde.getPerson(vipa).getVorname()
            + "_" + this.Kunde.getAktuellesProgramm().getProgrammName() + "_"
            + Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

      DokumentenAnsichtDOC docView = new DokumentenAnsichtDOC("Analyse", rep, this.DocumentName, true, true);
      docView.ShowDialog(this);
    }

    /// <summary>
    /// Shows the employer view report for the given person.
    /// </summary>
    private void printAGSicht(Common_Base_Calc.Types.Enums.VIPA vipa)
    {
      bool isInteressent = false;
      bool isPartner = false;

      if (vipa == Common_Base_Calc.Types.Enums.VIPA.INTERESSENT)
      {
        isInteressent = true;
      }
      else
      {
        isPartner = true;
      }

      // As in printSchnellAnsicht, the document opens whatever the personal data dialog returns.
      DetailMaskePersonendaten.CheckPersonendaten(this.Kunde, isInteressent, isPartner);

      Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe((Common_Base.Types.Chart.Enums.GraphicsColor)(this.cbDruckGrafiken.Value));
      // The employer view uses the ALTERNATIVE_2 report type. The cover sheet and the detail list
      // are not touched here.
      TXTextGenReport_AGSicht rep = new TXTextGenReport_AGSicht(vipa, ReportArtBAVGR2.ALTERNATIVE_2);

      this.DocumentName = this.Kunde.getPerson(vipa).getName() + "_" + this.Kunde.getPerson(vipa).getVorname()
            + "_" + this.Kunde.getAktuellesProgramm().getProgrammName() + "_"
            + Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

      DokumentenAnsichtDOC docView = new DokumentenAnsichtDOC("Analyse", rep, this.DocumentName, true, true);
      docView.ShowDialog(this);
    }
    #endregion

    #region Component Designer generated code


    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      // When disposing is false, the call comes from finalisation, so managed components are
      // skipped and only the base cleanup runs.
      if (disposing)
      {
        if (components != null)
        {
          components.Dispose();
        }
      }

      base.Dispose(disposing);
    }

    /// <summary>
    /// Hides the base's document button, contents group, cover sheet combo box and label2. It also
    /// moves the print options and adds the flow panel with both person groups to the report tab.
    /// Each BeginInit or SuspendLayout at the top is matched by an EndInit or ResumeLayout at the
    /// end.
    /// </summary>
    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
      this.btnSchnellansichtVI = new Common_UI.ButtonControls.DetailButton();
      this.btnAGSichtVI = new Common_UI.ButtonControls.DetailButton();
      this.grpVI = new Infragistics.Win.Misc.UltraGroupBox();
      this.btnGehaltVI = new Common_UI.ButtonControls.DetailButton();
      this.grpPA = new Infragistics.Win.Misc.UltraGroupBox();
      this.btnGehaltPA = new Common_UI.ButtonControls.DetailButton();
      this.btnAGSichtPA = new Common_UI.ButtonControls.DetailButton();
      this.btnSchnellansichtPA = new Common_UI.ButtonControls.DetailButton();
      this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
      this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
      ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
      this.grpInhalte.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
      this.grpDruckoptionen.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
      this.utabBeratungsprotokoll.SuspendLayout();
      this.utabTabellen.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
      this.utabCtrlAuswertung.SuspendLayout();
      this.utabReport.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.grpVI)).BeginInit();
      this.grpVI.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.grpPA)).BeginInit();
      this.grpPA.SuspendLayout();
      this.flowLayoutPanel1.ClientArea.SuspendLayout();
      this.flowLayoutPanel1.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
      this.SuspendLayout();
      // 
      // btnDokumentAnsicht
      // 
      this.btnDokumentAnsicht.Location = new System.Drawing.Point(18, 14);
      this.btnDokumentAnsicht.Size = new System.Drawing.Size(212, 27);
      this.btnDokumentAnsicht.Text = "Gehaltsabrechnung anzeigen";
      this.btnDokumentAnsicht.Visible = false;
      // 
      // grpInhalte
      // 
      this.grpInhalte.Location = new System.Drawing.Point(390, 3);
      this.grpInhalte.Visible = false;
      // 
      // grpDruckoptionen
      // 
      this.grpDruckoptionen.Location = new System.Drawing.Point(18, 138);
      this.grpDruckoptionen.Size = new System.Drawing.Size(345, 74);
      // 
      // cbDeckblatt
      // 
      this.cbDeckblatt.Visible = false;
      // 
      // label2
      // 
      this.label2.Visible = false;
      // 
      // utabCtrlAuswertung
      // 
      this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
      // 
      // utabReport
      // 
      this.utabReport.Controls.Add(this.flowLayoutPanel1);
      this.utabReport.Location = new System.Drawing.Point(1, 23);
      this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
      this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
      this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
      this.utabReport.Controls.SetChildIndex(this.flowLayoutPanel1, 0);
      // 
      // btnSchnellansichtVI
      // 
      appearance1.BackColor = System.Drawing.Color.Green;
      appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      appearance1.ForeColor = System.Drawing.Color.Green;
      this.btnSchnellansichtVI.Appearance = appearance1;
      this.btnSchnellansichtVI.BackColorInternal = System.Drawing.Color.White;
      this.btnSchnellansichtVI.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
      this.btnSchnellansichtVI.ForeColor = System.Drawing.Color.Green;
      this.btnSchnellansichtVI.Location = new System.Drawing.Point(22, 59);
      this.btnSchnellansichtVI.Name = "btnSchnellansichtVI";
      this.btnSchnellansichtVI.Size = new System.Drawing.Size(212, 25);
      this.btnSchnellansichtVI.TabIndex = 14;
      this.btnSchnellansichtVI.TabStop = false;
      this.btnSchnellansichtVI.Tag = "detailButtonBig";
      this.btnSchnellansichtVI.Text = "Schnellübersicht anzeigen";
      this.btnSchnellansichtVI.Click += new System.EventHandler(this.btnSchnellansichtVI_Click);
      // 
      // btnAGSichtVI
      // 
      appearance2.BackColor = System.Drawing.Color.Green;
      appearance2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      appearance2.ForeColor = System.Drawing.Color.Green;
      this.btnAGSichtVI.Appearance = appearance2;
      this.btnAGSichtVI.BackColorInternal = System.Drawing.Color.White;
      this.btnAGSichtVI.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
      this.btnAGSichtVI.ForeColor = System.Drawing.Color.Green;
      this.btnAGSichtVI.Location = new System.Drawing.Point(22, 90);
      this.btnAGSichtVI.Name = "btnAGSichtVI";
      this.btnAGSichtVI.Size = new System.Drawing.Size(212, 25);
      this.btnAGSichtVI.TabIndex = 15;
      this.btnAGSichtVI.TabStop = false;
      this.btnAGSichtVI.Tag = "detailButtonBig";
      this.btnAGSichtVI.Text = "Details Arbeitgeber";
      this.btnAGSichtVI.Click += new System.EventHandler(this.btnAGSichtVI_Click);
      // 
      // grpVI
      // 
      this.grpVI.Controls.Add(this.btnGehaltVI);
      this.grpVI.Controls.Add(this.btnAGSichtVI);
      this.grpVI.Controls.Add(this.btnSchnellansichtVI);
      this.grpVI.Location = new System.Drawing.Point(4, 4);
      this.grpVI.Name = "grpVI";
      this.grpVI.Size = new System.Drawing.Size(345, 127);
      this.grpVI.TabIndex = 16;
      this.grpVI.Text = "Interessent";
      // 
      // btnGehaltVI
      // 
      appearance3.BackColor = System.Drawing.Color.Green;
      appearance3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      appearance3.ForeColor = System.Drawing.Color.Green;
      this.btnGehaltVI.Appearance = appearance3;
      this.btnGehaltVI.BackColorInternal = System.Drawing.Color.White;
      this.btnGehaltVI.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
      this.btnGehaltVI.ForeColor = System.Drawing.Color.Green;
      this.btnGehaltVI.Location = new System.Drawing.Point(22, 28);
      this.btnGehaltVI.Name = "btnGehaltVI";
      this.btnGehaltVI.Size = new System.Drawing.Size(212, 25);
      this.btnGehaltVI.TabIndex = 16;
      this.btnGehaltVI.TabStop = false;
      this.btnGehaltVI.Tag = "detailButtonBig";
      this.btnGehaltVI.Text = "Gehaltsabrechnung anzeigen";
      this.btnGehaltVI.Click += new System.EventHandler(this.btnGehaltVI_Click);
      // 
      // grpPA
      // 
      this.grpPA.Controls.Add(this.btnGehaltPA);
      this.grpPA.Controls.Add(this.btnAGSichtPA);
      this.grpPA.Controls.Add(this.btnSchnellansichtPA);
      this.grpPA.Location = new System.Drawing.Point(353, 4);
      this.grpPA.Name = "grpPA";
      this.grpPA.Size = new System.Drawing.Size(345, 127);
      this.grpPA.TabIndex = 17;
      this.grpPA.Text = "Partner";
      // 
      // btnGehaltPA
      // 
      appearance4.BackColor = System.Drawing.Color.Green;
      appearance4.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      appearance4.ForeColor = System.Drawing.Color.Green;
      this.btnGehaltPA.Appearance = appearance4;
      this.btnGehaltPA.BackColorInternal = System.Drawing.Color.White;
      this.btnGehaltPA.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
      this.btnGehaltPA.ForeColor = System.Drawing.Color.Green;
      this.btnGehaltPA.Location = new System.Drawing.Point(22, 28);
      this.btnGehaltPA.Name = "btnGehaltPA";
      this.btnGehaltPA.Size = new System.Drawing.Size(212, 25);
      this.btnGehaltPA.TabIndex = 16;
      this.btnGehaltPA.TabStop = false;
      this.btnGehaltPA.Tag = "detailButtonBig";
      this.btnGehaltPA.Text = "Gehaltsabrechnung anzeigen";
      this.btnGehaltPA.Click += new System.EventHandler(this.btnGehaltPA_Click);
      // 
      // btnAGSichtPA
      // 
      appearance5.BackColor = System.Drawing.Color.Green;
      appearance5.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      appearance5.ForeColor = System.Drawing.Color.Green;
      this.btnAGSichtPA.Appearance = appearance5;
      this.btnAGSichtPA.BackColorInternal = System.Drawing.Color.White;
      this.btnAGSichtPA.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
      this.btnAGSichtPA.ForeColor = System.Drawing.Color.Green;
      this.btnAGSichtPA.Location = new System.Drawing.Point(22, 90);
      this.btnAGSichtPA.Name = "btnAGSichtPA";
      this.btnAGSichtPA.Size = new System.Drawing.Size(212, 25);
      this.btnAGSichtPA.TabIndex = 15;
      this.btnAGSichtPA.TabStop = false;
      this.btnAGSichtPA.Tag = "detailButtonBig";
      this.btnAGSichtPA.Text = "Details Arbeitgeber";
      this.btnAGSichtPA.Click += new System.EventHandler(this.btnAGSichtPA_Click);
      // 
      // btnSchnellansichtPA
      // 
      appearance6.BackColor = System.Drawing.Color.Green;
      appearance6.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      appearance6.ForeColor = System.Drawing.Color.Green;
      this.btnSchnellansichtPA.Appearance = appearance6;
      this.btnSchnellansichtPA.BackColorInternal = System.Drawing.Color.White;
      this.btnSchnellansichtPA.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
      this.btnSchnellansichtPA.ForeColor = System.Drawing.Color.Green;
      this.btnSchnellansichtPA.Location = new System.Drawing.Point(22, 59);
      this.btnSchnellansichtPA.Name = "btnSchnellansichtPA";
      this.btnSchnellansichtPA.Size = new System.Drawing.Size(212, 25);
      this.btnSchnellansichtPA.TabIndex = 14;
      this.btnSchnellansichtPA.TabStop = false;
      this.btnSchnellansichtPA.Tag = "detailButtonBig";
      this.btnSchnellansichtPA.Text = "Schnellübersicht anzeigen";
      this.btnSchnellansichtPA.Click += new System.EventHandler(this.btnSchnellansichtPA_Click);
      // 
      // flowLayoutPanel1
      // 
      // 
      // flowLayoutPanel1.ClientArea
      // 
      this.flowLayoutPanel1.ClientArea.Controls.Add(this.grpVI);
      this.flowLayoutPanel1.ClientArea.Controls.Add(this.grpPA);
      this.flowLayoutPanel1.Location = new System.Drawing.Point(15, 0);
      this.flowLayoutPanel1.Name = "flowLayoutPanel1";
      this.flowLayoutPanel1.Size = new System.Drawing.Size(717, 139);
      this.flowLayoutPanel1.TabIndex = 18;
      // 
      // ultraFlowLayoutManager1
      // 
      this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
      this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Left;
      this.ultraFlowLayoutManager1.HorizontalGap = 4;
      this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Left;
      this.ultraFlowLayoutManager1.VerticalGap = 4;
      // 
      // Auswertung
      // 
      this.Name = "Auswertung";
      ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
      this.grpInhalte.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
      this.grpDruckoptionen.ResumeLayout(false);
      this.grpDruckoptionen.PerformLayout();
      ((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
      this.utabBeratungsprotokoll.ResumeLayout(false);
      this.utabTabellen.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
      this.utabCtrlAuswertung.ResumeLayout(false);
      this.utabReport.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.grpVI)).EndInit();
      this.grpVI.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.grpPA)).EndInit();
      this.grpPA.ResumeLayout(false);
      this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
      this.flowLayoutPanel1.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
      this.ResumeLayout(false);

    }
    #endregion
  }
}
