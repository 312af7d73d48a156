/*
 * A read-only WinForms control shows how one capital path of a fund-switch object turns saved
 * capital into a payout after tax, and how after-tax earnings compare with contributions.
 * Assigning VersorgungswegFondswechsel fills the combo box with one year per path, selects the
 * first entry and fills the display. Picking another entry stores the matching path and fills the
 * display again. fillGUI takes the left group's figures from the selected path's output, and the
 * right group and pie from the switch object as a whole. It does nothing until both fields are
 * set.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_UI.Components.Input;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinChart;

using Common_Base;
using Common_Base_Calc;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Charting.PieChart3D;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;




namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    /// <summary>
    /// Read-only breakdown of a fund product with fund switches. The combo box picks one of its
    /// capital paths, and the left group shows how that path's capital becomes the payout after
    /// tax.
    /// </summary>
    public class AngespartesKapitalKapitalWerteFondswechsel : UIBasisControl
    {
        /// <summary>
        /// The path whose figures fill the left group. The setter sets it to list index 0 and the
        /// combo handler to the chosen index. While it is null, fillGUI returns without touching
        /// any control.
        /// </summary>
        private VersorgungswegKapital mVersorgungswegKapital = null;
        /// <summary>
        /// Only the setter writes this field. It supplies the path list, the combo entries, the
        /// right-group totals and the group title year.
        /// </summary>
        private VersorgungswegFondswechsel mVersorgungswegFondswechsel = null;





        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;
        private UltraGroupBox groupBox1;
        private UltraLabel label7;
        private UltraLabel label6;
        private UltraLabel label5;
        private UltraLabel label4;
        private UltraLabel label2;
        private UltraLabel label1;
        private UltraGroupBox groupBox2;
        private UltraLabel label9;
        private UltraLabel label8;
        private UltraLabel label12;
        private UltraLabel label11;
        private UltraLabel label10;
        /// <summary>
        /// This field holds the selected path's payout. neAuszahlungNachSteuern2 holds the switch
        /// object's capital after tax, so the two boxes can show different amounts.
        /// </summary>
        protected CurrencyInput neAuszahlungNachSteuern1;
        protected PercentageInput neAbgeltungssteuersatz;
        protected CurrencyInput neSteuerabschlag;
        protected CurrencyInput neSteuerpflichtigeErtraege;
        protected CurrencyInput neSummeVorabpauschale;
        protected CurrencyInput neBeitraegeAb2009;
        protected CurrencyInput neAngespartesKapital2;
        protected CurrencyInput neAngespartesKapital1;
        protected CurrencyInput neErtraegeNachSteuern;
        protected CurrencyInput neGeleisteteBeitraege;
        protected CurrencyInput neAuszahlungNachSteuern2;
        private UltraPanel panel2;
        private UltraPanel panel1;
        private UltraPanel panel3;
        /// <summary>
        /// Each item is an int year. Item i stands for list index i, and the handler relies on that
        /// order.
        /// </summary>
        private UltraComboEditor cbFondswechsel;
        private UltraLabel label14;
        /// <summary>
        /// The chart is set up once in OnLoad. fillGUI sets its data and visibility on every call.
        /// </summary>
        private PieChart3DAngespartesKapitalKapitalprodukte pieChart3DAngespartesKapitalKapitalprodukte1;
        protected PercentageInput neTeilfreistellung;
        private UltraLabel labelTeilfreistellung;
        private UltraLabel labelSteuerpflErtraegeNachTeilfreistellung;
        protected CurrencyInput neSteuerpflichtigeErtraegeNachTeilfreistellung;
        protected CurrencyInput neAbzglSteuerVorabpauschale;
        private UltraLabel labelAbzglSteuerVorabpauschale;    



    public AngespartesKapitalKapitalWerteFondswechsel()
    {
      InitializeComponent();
      setVisualStyle();
    }

    /// <summary>
    /// Chart setup waits for OnLoad, after InitializeComponent has created the chart.
    /// </summary>
    protected override void OnLoad(EventArgs e)
    {
      base.OnLoad(e);
      // The chart is set up only when an application context exists, so the designer can load the
      // control without one.
      if (AppContextProvider.getApplicationContext() != null)
        pieChart3DAngespartesKapitalKapitalprodukte1.setChart();
    }




    /// <summary>
    /// This property is read-only and null until the setter finds a path. Hidden serialization
    /// keeps the designer from writing its value into InitializeComponent.
    /// </summary>
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public VersorgungswegKapital VersorgungswegKapital
    {
        get
        {
            return mVersorgungswegKapital;
        }
    }

    /// <summary>
    /// Assigning this property is how callers load data. The value is hidden from designer
    /// serialization like the one above.
    /// </summary>
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public VersorgungswegFondswechsel VersorgungswegFondswechsel
    {
        get
        {
            return mVersorgungswegFondswechsel;
        }
        set
        {
            mVersorgungswegFondswechsel = value;
            // The combo box is only refilled when the list has at least one path. A null value or
            // an empty list leaves the combo box empty and mVersorgungswegKapital null, and
            // fillGUI then returns early on null.
            mVersorgungswegKapital = null;
            cbFondswechsel.Items.Clear();
            if (value != null && mVersorgungswegFondswechsel.getVersorgungswegeKapital().size() > 0)
            {
                // Preselect the first path so fillGUI has a path even before the combo box raises
                // its event.
                mVersorgungswegKapital = mVersorgungswegFondswechsel.getVersorgungswegeKapital().get(0);

                // The loop runs getAnzahlFondswechsel() + 1 times, so the list must hold at least
                // that many paths. Combo index i maps to list index i, which the
                // SelectedIndexChanged handler relies on.
                for (int i = 0; i <= mVersorgungswegFondswechsel.getAnzahlFondswechsel(); i++)
                {
                    // Each entry shows the year before that path's pension start. For example, a
                    // start in 2040 is listed as 2039.
                    cbFondswechsel.Items.Add(mVersorgungswegFondswechsel.getVersorgungswegeKapital().get(i).getRentenbeginnJahr().getYear() - 1);
                }
                // This can raise ValueChanged, which runs fillGUI once. The explicit fillGUI call
                // below also covers the case where the event does not fire.
                cbFondswechsel.SelectedIndex = 0;
                fillGUI();
            }
        }
    }


    /// <summary>
    /// Every value is read again from the two fields on each call, so the repeated calls from the
    /// setter and the combo event only overwrite the same controls. No figure is computed here.
    /// Each row shows a value from the calculation output as it stands.
    /// </summary>
    public override void fillGUI()
    {
        // In the designer no calculation objects exist, so nothing is read.
        if (DesignMode)
            return;

        // Both the switch object and the path are checked. mVersorgungswegKapital is set whenever
        // the setter has found at least one path.
        if (mVersorgungswegFondswechsel == null || mVersorgungswegKapital == null)
            return;
        // Every value in the left group up to the payout comes from this output of the selected
        // path.
        VersorgungswegeOutput outPut = mVersorgungswegKapital.getVersorgungsweg();

        neAngespartesKapital1.Value = outPut.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        // The same capital is shown twice: as the starting figure and again as the base of the tax
        // subtraction.
        neAngespartesKapital2.Value = outPut.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        neSteuerpflichtigeErtraege.Value = outPut.getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlag();
        neSteuerpflichtigeErtraegeNachTeilfreistellung .Value = outPut.getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlagNachTeilfreistellung();
        neAbgeltungssteuersatz.Value = outPut.getVersorgungVI().getKapitalwerte().getRelevanterSteuersatz();
        neSteuerabschlag.Value = outPut.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
        neAuszahlungNachSteuern1.Value = outPut.getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();


        //spezifische Einträge für Fondsrente bzw. Fondsrente Spezial
        neTeilfreistellung.Value = outPut.getVersorgungVI().getKapitalwerte().getSatzTeilfreistellung();
        // These two fund-pension fields are filled for every pension type, and fillGUI never hides
        // them.
        neAbzglSteuerVorabpauschale.Value = outPut.getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale();
        


        // Rentenbeginn Jahr
        neAuszahlungNachSteuern2.Value = mVersorgungswegFondswechsel.getKapitalNachSteuer();
        // These totals come from the switch object rather than the selected path, so changing the
        // combo entry leaves the right group unchanged.
        neGeleisteteBeitraege.Value = mVersorgungswegFondswechsel.getSummeSparleistungOhneEinmalbeitrag();
        neErtraegeNachSteuern.Value = mVersorgungswegFondswechsel.getErtraegeNachSteuernRentenbeginnJahr();



        // The pie is shown only for positive after-tax earnings; zero or a loss hides it.
        if (mVersorgungswegFondswechsel.getErtraegeNachSteuernRentenbeginnJahr() > 0)
        {
            // Earnings are passed first and contributions second. For example, 20000 earnings and
            // 80000 contributions give the pie those two values.
            pieChart3DAngespartesKapitalKapitalprodukte1.Visible = true;
            pieChart3DAngespartesKapitalKapitalprodukte1.SetData(mVersorgungswegFondswechsel.getErtraegeNachSteuernRentenbeginnJahr(),
                                                                 mVersorgungswegFondswechsel.getSummeSparleistungOhneEinmalbeitrag());
        }
        else
            pieChart3DAngespartesKapitalKapitalprodukte1.Visible = false;

        // For fondsrente_spezial the contributions row is relabelled and shows tax-free earnings
        // instead. The advance-lump-sum row is hidden, and the rate label names a tax on earnings.
        if (mVersorgungswegKapital.getRententyp() == Rententyp.fondsrente_spezial)
        {
            label4.Text = "abzgl. steuerfreie Erträge";
            neBeitraegeAb2009.Value = outPut.getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlagSteuerfrei();
            // The label and its input are only hidden, so the input keeps whatever value it last
            // showed.
            label5.Visible = false;
            neSummeVorabpauschale.Visible = false;
            label7.Text = "x Steuersatz auf Ertrag (inkl. SolZ und KiSt)";
        }
            
        else
        {
              // The else branch resets every label and visibility the special branch changes.
              // Switching from a fondsrente_spezial path to another type therefore restores the
              // standard layout.
              label4.Text = "abzgl. geleistete Beiträge (inkl. Fondswechsel)";
              label5.Visible = true;
              neSummeVorabpauschale.Visible = true;
              // This flag is read from the first path in the list, whichever path is selected.
              if (mVersorgungswegFondswechsel.getVersorgungswegeKapital().get(0).isThesErtragJaNein())
              {
                  label5.Text = "abzgl. besteuerte Vorabpauschale";
                  neSummeVorabpauschale.Value = outPut.getVersorgungVI().getKapitalwerte().getSummeVorabpauschale();
              }
              else
              {
                  label5.Text = "abzgl. besteuerte Vorabpauschale";
                  neSummeVorabpauschale.Value = outPut.getVersorgungVI().getKapitalwerte().getSummeVorabpauschale();
              }
              label7.Text = "x Abgeltungsteuersatz (inkl. SolZ und KiSt)";
              // Contributions from 2009 on are read from the overall summary, not from the capital
              // values.
              neBeitraegeAb2009.Value = outPut.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistungAb2009();
          }

          // The title year is the pension start of the whole switch object minus one, not the year
          // picked in the combo box.
          groupBox2.Text = "Berechnung der Erträge nach Steuern " + mVersorgungswegFondswechsel.getRentenbeginnJahr().addYears(-1).getYear();
      }

      /// <summary>
      /// This handler is attached to ValueChanged in InitializeComponent, so it runs on any change
      /// of value, including the clear in the setter.
      /// </summary>
      private void cbFondswechsel_SelectedIndexChanged(object sender, EventArgs e)
      {
          // Clearing the items can leave the index at -1. Without this guard, get(-1) would be
          // called.
          if (cbFondswechsel.SelectedIndex < 0)
              return;
          // Items exist only after the setter ran with a non-null object, so
          // mVersorgungswegFondswechsel is set whenever the index is zero or more.
          mVersorgungswegKapital = mVersorgungswegFondswechsel.getVersorgungswegeKapital().get(cbFondswechsel.SelectedIndex);
          fillGUI();
      }


      /// <summary>
      /// Only the components container is disposed here. The child controls are disposed by the
      /// base class through the Controls collection.
      /// </summary>
      protected override void Dispose(bool disposing)
      {
          if (disposing)
          {
              if (components != null)
              {
                  components.Dispose();
              }
          }
          base.Dispose(disposing);
      }


      #region Vom Komponenten-Designer generierter Code
      /// <summary> 
      /// Erforderliche Methode für die Designerunterstützung. 
      /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
      /// </summary>
      private void InitializeComponent()
      {
          Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
          Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
          Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
          Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
          Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
          Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
          Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
          Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
          this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
          this.neAbzglSteuerVorabpauschale = new Common_UI.Components.Input.CurrencyInput();
          this.labelAbzglSteuerVorabpauschale = new Infragistics.Win.Misc.UltraLabel();
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung = new Common_UI.Components.Input.CurrencyInput();
          this.labelSteuerpflErtraegeNachTeilfreistellung = new Infragistics.Win.Misc.UltraLabel();
          this.neTeilfreistellung = new Common_UI.Components.Input.PercentageInput();
          this.labelTeilfreistellung = new Infragistics.Win.Misc.UltraLabel();
          this.label14 = new Infragistics.Win.Misc.UltraLabel();
          this.cbFondswechsel = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
          this.panel2 = new Infragistics.Win.Misc.UltraPanel();
          this.panel1 = new Infragistics.Win.Misc.UltraPanel();
          this.neAuszahlungNachSteuern1 = new Common_UI.Components.Input.CurrencyInput();
          this.neAbgeltungssteuersatz = new Common_UI.Components.Input.PercentageInput();
          this.neSteuerabschlag = new Common_UI.Components.Input.CurrencyInput();
          this.neSteuerpflichtigeErtraege = new Common_UI.Components.Input.CurrencyInput();
          this.neSummeVorabpauschale = new Common_UI.Components.Input.CurrencyInput();
          this.neBeitraegeAb2009 = new Common_UI.Components.Input.CurrencyInput();
          this.neAngespartesKapital2 = new Common_UI.Components.Input.CurrencyInput();
          this.neAngespartesKapital1 = new Common_UI.Components.Input.CurrencyInput();
          this.label9 = new Infragistics.Win.Misc.UltraLabel();
          this.label8 = new Infragistics.Win.Misc.UltraLabel();
          this.label7 = new Infragistics.Win.Misc.UltraLabel();
          this.label6 = new Infragistics.Win.Misc.UltraLabel();
          this.label5 = new Infragistics.Win.Misc.UltraLabel();
          this.label4 = new Infragistics.Win.Misc.UltraLabel();
          this.label2 = new Infragistics.Win.Misc.UltraLabel();
          this.label1 = new Infragistics.Win.Misc.UltraLabel();
          this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
          this.pieChart3DAngespartesKapitalKapitalprodukte1 = new Common_Base.Charting.PieChart3D.PieChart3DAngespartesKapitalKapitalprodukte();
          this.panel3 = new Infragistics.Win.Misc.UltraPanel();
          this.neErtraegeNachSteuern = new Common_UI.Components.Input.CurrencyInput();
          this.neGeleisteteBeitraege = new Common_UI.Components.Input.CurrencyInput();
          this.neAuszahlungNachSteuern2 = new Common_UI.Components.Input.CurrencyInput();
          this.label12 = new Infragistics.Win.Misc.UltraLabel();
          this.label11 = new Infragistics.Win.Misc.UltraLabel();
          this.label10 = new Infragistics.Win.Misc.UltraLabel();
          ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
          this.groupBox1.SuspendLayout();
          ((System.ComponentModel.ISupportInitialize)(this.neAbzglSteuerVorabpauschale)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigeErtraegeNachTeilfreistellung)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neTeilfreistellung)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.cbFondswechsel)).BeginInit();
          this.panel2.SuspendLayout();
          this.panel1.SuspendLayout();
          ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungNachSteuern1)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neAbgeltungssteuersatz)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neSteuerabschlag)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigeErtraege)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neSummeVorabpauschale)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neBeitraegeAb2009)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital2)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital1)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
          this.groupBox2.SuspendLayout();
          ((System.ComponentModel.ISupportInitialize)(this.pieChart3DAngespartesKapitalKapitalprodukte1)).BeginInit();
          this.panel3.SuspendLayout();
          ((System.ComponentModel.ISupportInitialize)(this.neErtraegeNachSteuern)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neGeleisteteBeitraege)).BeginInit();
          ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungNachSteuern2)).BeginInit();
          this.SuspendLayout();
          // 
          // groupBox1
          // 
          this.groupBox1.Controls.Add(this.neAbzglSteuerVorabpauschale);
          this.groupBox1.Controls.Add(this.labelAbzglSteuerVorabpauschale);
          this.groupBox1.Controls.Add(this.neSteuerpflichtigeErtraegeNachTeilfreistellung);
          this.groupBox1.Controls.Add(this.labelSteuerpflErtraegeNachTeilfreistellung);
          this.groupBox1.Controls.Add(this.neTeilfreistellung);
          this.groupBox1.Controls.Add(this.labelTeilfreistellung);
          this.groupBox1.Controls.Add(this.label14);
          this.groupBox1.Controls.Add(this.cbFondswechsel);
          this.groupBox1.Controls.Add(this.panel2);
          this.groupBox1.Controls.Add(this.panel1);
          this.groupBox1.Controls.Add(this.neAuszahlungNachSteuern1);
          this.groupBox1.Controls.Add(this.neAbgeltungssteuersatz);
          this.groupBox1.Controls.Add(this.neSteuerabschlag);
          this.groupBox1.Controls.Add(this.neSteuerpflichtigeErtraege);
          this.groupBox1.Controls.Add(this.neSummeVorabpauschale);
          this.groupBox1.Controls.Add(this.neBeitraegeAb2009);
          this.groupBox1.Controls.Add(this.neAngespartesKapital2);
          this.groupBox1.Controls.Add(this.neAngespartesKapital1);
          this.groupBox1.Controls.Add(this.label9);
          this.groupBox1.Controls.Add(this.label8);
          this.groupBox1.Controls.Add(this.label7);
          this.groupBox1.Controls.Add(this.label6);
          this.groupBox1.Controls.Add(this.label5);
          this.groupBox1.Controls.Add(this.label4);
          this.groupBox1.Controls.Add(this.label2);
          this.groupBox1.Controls.Add(this.label1);
          this.groupBox1.Location = new System.Drawing.Point(3, 3);
          this.groupBox1.Name = "groupBox1";
          this.groupBox1.Size = new System.Drawing.Size(506, 404);
          this.groupBox1.TabIndex = 0;
          this.groupBox1.Text = "Berechnung der Kapitalauszahlung nach Steuern";
          // 
          // neAbzglSteuerVorabpauschale
          // 
          appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neAbzglSteuerVorabpauschale.Appearance = appearance1;
          this.neAbzglSteuerVorabpauschale.AutoSize = false;
          this.neAbzglSteuerVorabpauschale.Location = new System.Drawing.Point(400, 304);
          this.neAbzglSteuerVorabpauschale.MaskInput = "{currency:-9.2}";
          this.neAbzglSteuerVorabpauschale.Name = "neAbzglSteuerVorabpauschale";
          this.neAbzglSteuerVorabpauschale.PromptChar = ' ';
          this.neAbzglSteuerVorabpauschale.ReadOnly = true;
          this.neAbzglSteuerVorabpauschale.Size = new System.Drawing.Size(100, 22);
          this.neAbzglSteuerVorabpauschale.TabIndex = 34;
          this.neAbzglSteuerVorabpauschale.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neAbzglSteuerVorabpauschale.TabStop = false;
          // 
          // labelAbzglSteuerVorabpauschale
          // 
          this.labelAbzglSteuerVorabpauschale.Location = new System.Drawing.Point(6, 309);
          this.labelAbzglSteuerVorabpauschale.Name = "labelAbzglSteuerVorabpauschale";
          this.labelAbzglSteuerVorabpauschale.Size = new System.Drawing.Size(355, 22);
          this.labelAbzglSteuerVorabpauschale.TabIndex = 33;
          this.labelAbzglSteuerVorabpauschale.Text = "abzgl. gezahlte Steuer auf Vorabpausch. aus Privatverm.";
          // 
          // neSteuerpflichtigeErtraegeNachTeilfreistellung
          // 
          appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Appearance = appearance2;
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.AutoSize = false;
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Location = new System.Drawing.Point(297, 220);
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.MaskInput = "{currency:-9.2}";
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Name = "neSteuerpflichtigeErtraegeNachTeilfreistellung";
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.PromptChar = ' ';
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.ReadOnly = true;
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Size = new System.Drawing.Size(100, 22);
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.TabIndex = 32;
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neSteuerpflichtigeErtraegeNachTeilfreistellung.TabStop = false;
          // 
          // labelSteuerpflErtraegeNachTeilfreistellung
          // 
          this.labelSteuerpflErtraegeNachTeilfreistellung.Location = new System.Drawing.Point(16, 225);
          this.labelSteuerpflErtraegeNachTeilfreistellung.Name = "labelSteuerpflErtraegeNachTeilfreistellung";
          this.labelSteuerpflErtraegeNachTeilfreistellung.Size = new System.Drawing.Size(272, 22);
          this.labelSteuerpflErtraegeNachTeilfreistellung.TabIndex = 31;
          this.labelSteuerpflErtraegeNachTeilfreistellung.Text = "= steuerpflichtige Erträge nach Teilfreistellung";
          // 
          // neTeilfreistellung
          // 
          appearance3.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
          appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
          appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neTeilfreistellung.Appearance = appearance3;
          this.neTeilfreistellung.AutoSize = false;
          this.neTeilfreistellung.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
          this.neTeilfreistellung.DataFilter = percentageDataFilter1;
          this.neTeilfreistellung.Location = new System.Drawing.Point(297, 192);
          this.neTeilfreistellung.Margin = new System.Windows.Forms.Padding(0);
          this.neTeilfreistellung.MaskInput = "nnn.nn\\%";
          this.neTeilfreistellung.MaxValue = 100;
          this.neTeilfreistellung.Name = "neTeilfreistellung";
          this.neTeilfreistellung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
          this.neTeilfreistellung.PromptChar = ' ';
          this.neTeilfreistellung.ReadOnly = true;
          this.neTeilfreistellung.Size = new System.Drawing.Size(100, 22);
          this.neTeilfreistellung.TabIndex = 30;
          this.neTeilfreistellung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neTeilfreistellung.TabStop = false;
          // 
          // labelTeilfreistellung
          // 
          this.labelTeilfreistellung.Location = new System.Drawing.Point(16, 197);
          this.labelTeilfreistellung.Name = "labelTeilfreistellung";
          this.labelTeilfreistellung.Size = new System.Drawing.Size(272, 22);
          this.labelTeilfreistellung.TabIndex = 29;
          this.labelTeilfreistellung.Text = "Teilfreistellung";
          // 
          // label14
          // 
          this.label14.Location = new System.Drawing.Point(6, 20);
          this.label14.Name = "label14";
          this.label14.Size = new System.Drawing.Size(145, 23);
          this.label14.TabIndex = 4;
          this.label14.Text = "Situation im Jahr";
          // 
          // cbFondswechsel
          // 
          this.cbFondswechsel.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
          this.cbFondswechsel.Location = new System.Drawing.Point(167, 20);
          this.cbFondswechsel.Name = "cbFondswechsel";
          this.cbFondswechsel.Size = new System.Drawing.Size(121, 21);
          this.cbFondswechsel.TabIndex = 3;
          this.cbFondswechsel.ValueChanged += new System.EventHandler(this.cbFondswechsel_SelectedIndexChanged);
          // 
          // panel2
          // 
          this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
          this.panel2.Location = new System.Drawing.Point(6, 336);
          this.panel2.Name = "panel2";
          this.panel2.Size = new System.Drawing.Size(493, 1);
          this.panel2.TabIndex = 28;
          // 
          // panel1
          // 
          this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
          this.panel1.Location = new System.Drawing.Point(16, 154);
          this.panel1.Name = "panel1";
          this.panel1.Size = new System.Drawing.Size(380, 1);
          this.panel1.TabIndex = 27;
          // 
          // neAuszahlungNachSteuern1
          // 
          appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neAuszahlungNachSteuern1.Appearance = appearance4;
          this.neAuszahlungNachSteuern1.AutoSize = false;
          this.neAuszahlungNachSteuern1.Location = new System.Drawing.Point(400, 346);
          this.neAuszahlungNachSteuern1.MaskInput = "{currency:-9.2}";
          this.neAuszahlungNachSteuern1.Name = "neAuszahlungNachSteuern1";
          this.neAuszahlungNachSteuern1.PromptChar = ' ';
          this.neAuszahlungNachSteuern1.ReadOnly = true;
          this.neAuszahlungNachSteuern1.Size = new System.Drawing.Size(100, 22);
          this.neAuszahlungNachSteuern1.TabIndex = 26;
          this.neAuszahlungNachSteuern1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neAuszahlungNachSteuern1.TabStop = false;
          // 
          // neAbgeltungssteuersatz
          // 
          appearance5.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
          appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
          appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neAbgeltungssteuersatz.Appearance = appearance5;
          this.neAbgeltungssteuersatz.AutoSize = false;
          this.neAbgeltungssteuersatz.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
          this.neAbgeltungssteuersatz.DataFilter = percentageDataFilter2;
          this.neAbgeltungssteuersatz.Location = new System.Drawing.Point(297, 248);
          this.neAbgeltungssteuersatz.Margin = new System.Windows.Forms.Padding(0);
          this.neAbgeltungssteuersatz.MaskInput = "nnn.nn\\%";
          this.neAbgeltungssteuersatz.MaxValue = 100;
          this.neAbgeltungssteuersatz.Name = "neAbgeltungssteuersatz";
          this.neAbgeltungssteuersatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
          this.neAbgeltungssteuersatz.PromptChar = ' ';
          this.neAbgeltungssteuersatz.ReadOnly = true;
          this.neAbgeltungssteuersatz.Size = new System.Drawing.Size(100, 22);
          this.neAbgeltungssteuersatz.TabIndex = 25;
          this.neAbgeltungssteuersatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neAbgeltungssteuersatz.TabStop = false;
          // 
          // neSteuerabschlag
          // 
          appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neSteuerabschlag.Appearance = appearance6;
          this.neSteuerabschlag.AutoSize = false;
          this.neSteuerabschlag.Location = new System.Drawing.Point(400, 277);
          this.neSteuerabschlag.MaskInput = "{currency:-9.2}";
          this.neSteuerabschlag.Name = "neSteuerabschlag";
          this.neSteuerabschlag.PromptChar = ' ';
          this.neSteuerabschlag.ReadOnly = true;
          this.neSteuerabschlag.Size = new System.Drawing.Size(100, 22);
          this.neSteuerabschlag.TabIndex = 24;
          this.neSteuerabschlag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neSteuerabschlag.TabStop = false;
          // 
          // neSteuerpflichtigeErtraege
          // 
          appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neSteuerpflichtigeErtraege.Appearance = appearance7;
          this.neSteuerpflichtigeErtraege.AutoSize = false;
          this.neSteuerpflichtigeErtraege.Location = new System.Drawing.Point(297, 165);
          this.neSteuerpflichtigeErtraege.MaskInput = "{currency:-9.2}";
          this.neSteuerpflichtigeErtraege.Name = "neSteuerpflichtigeErtraege";
          this.neSteuerpflichtigeErtraege.PromptChar = ' ';
          this.neSteuerpflichtigeErtraege.ReadOnly = true;
          this.neSteuerpflichtigeErtraege.Size = new System.Drawing.Size(100, 22);
          this.neSteuerpflichtigeErtraege.TabIndex = 23;
          this.neSteuerpflichtigeErtraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neSteuerpflichtigeErtraege.TabStop = false;
          // 
          // neSummeVorabpauschale
          // 
          appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neSummeVorabpauschale.Appearance = appearance8;
          this.neSummeVorabpauschale.AutoSize = false;
          this.neSummeVorabpauschale.Location = new System.Drawing.Point(297, 122);
          this.neSummeVorabpauschale.MaskInput = "{currency:-9.2}";
          this.neSummeVorabpauschale.Name = "neSummeVorabpauschale";
          this.neSummeVorabpauschale.PromptChar = ' ';
          this.neSummeVorabpauschale.ReadOnly = true;
          this.neSummeVorabpauschale.Size = new System.Drawing.Size(100, 22);
          this.neSummeVorabpauschale.TabIndex = 22;
          this.neSummeVorabpauschale.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neSummeVorabpauschale.TabStop = false;
          // 
          // neBeitraegeAb2009
          // 
          appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neBeitraegeAb2009.Appearance = appearance9;
          this.neBeitraegeAb2009.AutoSize = false;
          this.neBeitraegeAb2009.Location = new System.Drawing.Point(297, 95);
          this.neBeitraegeAb2009.MaskInput = "{currency:-9.2}";
          this.neBeitraegeAb2009.Name = "neBeitraegeAb2009";
          this.neBeitraegeAb2009.PromptChar = ' ';
          this.neBeitraegeAb2009.ReadOnly = true;
          this.neBeitraegeAb2009.Size = new System.Drawing.Size(100, 22);
          this.neBeitraegeAb2009.TabIndex = 21;
          this.neBeitraegeAb2009.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neBeitraegeAb2009.TabStop = false;
          // 
          // neAngespartesKapital2
          // 
          appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neAngespartesKapital2.Appearance = appearance10;
          this.neAngespartesKapital2.AutoSize = false;
          this.neAngespartesKapital2.Location = new System.Drawing.Point(297, 68);
          this.neAngespartesKapital2.MaskInput = "{currency:-9.2}";
          this.neAngespartesKapital2.Name = "neAngespartesKapital2";
          this.neAngespartesKapital2.PromptChar = ' ';
          this.neAngespartesKapital2.ReadOnly = true;
          this.neAngespartesKapital2.Size = new System.Drawing.Size(100, 22);
          this.neAngespartesKapital2.TabIndex = 19;
          this.neAngespartesKapital2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neAngespartesKapital2.TabStop = false;
          // 
          // neAngespartesKapital1
          // 
          appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neAngespartesKapital1.Appearance = appearance11;
          this.neAngespartesKapital1.AutoSize = false;
          this.neAngespartesKapital1.Location = new System.Drawing.Point(400, 42);
          this.neAngespartesKapital1.MaskInput = "{currency:-9.2}";
          this.neAngespartesKapital1.Name = "neAngespartesKapital1";
          this.neAngespartesKapital1.PromptChar = ' ';
          this.neAngespartesKapital1.ReadOnly = true;
          this.neAngespartesKapital1.Size = new System.Drawing.Size(100, 22);
          this.neAngespartesKapital1.TabIndex = 18;
          this.neAngespartesKapital1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neAngespartesKapital1.TabStop = false;
          // 
          // label9
          // 
          this.label9.Location = new System.Drawing.Point(6, 351);
          this.label9.Name = "label9";
          this.label9.Size = new System.Drawing.Size(282, 22);
          this.label9.TabIndex = 8;
          this.label9.Text = "= Kapitalauszahlung nach Steuern";
          // 
          // label8
          // 
          this.label8.Location = new System.Drawing.Point(6, 282);
          this.label8.Name = "label8";
          this.label8.Size = new System.Drawing.Size(282, 22);
          this.label8.TabIndex = 7;
          this.label8.Text = "abzgl. Steuerabschlag";
          // 
          // label7
          // 
          this.label7.Location = new System.Drawing.Point(16, 253);
          this.label7.Name = "label7";
          this.label7.Size = new System.Drawing.Size(272, 22);
          this.label7.TabIndex = 6;
          this.label7.Text = "x Abgeltungsteuersatz (inkl. SolZ und KiSt)";
          // 
          // label6
          // 
          this.label6.Location = new System.Drawing.Point(16, 170);
          this.label6.Name = "label6";
          this.label6.Size = new System.Drawing.Size(272, 22);
          this.label6.TabIndex = 5;
          this.label6.Text = "= steuerpflichtige Erträge";
          // 
          // label5
          // 
          this.label5.Location = new System.Drawing.Point(16, 127);
          this.label5.Name = "label5";
          this.label5.Size = new System.Drawing.Size(272, 22);
          this.label5.TabIndex = 4;
          this.label5.Text = "abzgl. besteuerte Vorabpauschale";
          // 
          // label4
          // 
          this.label4.Location = new System.Drawing.Point(16, 100);
          this.label4.Name = "label4";
          this.label4.Size = new System.Drawing.Size(272, 22);
          this.label4.TabIndex = 3;
          this.label4.Text = "abzgl. geleistete Beiträge (inkl. Fondswechsel)";
          // 
          // label2
          // 
          this.label2.Location = new System.Drawing.Point(16, 73);
          this.label2.Name = "label2";
          this.label2.Size = new System.Drawing.Size(272, 22);
          this.label2.TabIndex = 1;
          this.label2.Text = "Kapital vor Steuerabschlag auf Auszahlung";
          // 
          // label1
          // 
          this.label1.Location = new System.Drawing.Point(6, 47);
          this.label1.Name = "label1";
          this.label1.Size = new System.Drawing.Size(282, 22);
          this.label1.TabIndex = 0;
          this.label1.Text = "Angespartes Kapital zu Rentenbeginn";
          // 
          // groupBox2
          // 
          this.groupBox2.Controls.Add(this.pieChart3DAngespartesKapitalKapitalprodukte1);
          this.groupBox2.Controls.Add(this.panel3);
          this.groupBox2.Controls.Add(this.neErtraegeNachSteuern);
          this.groupBox2.Controls.Add(this.neGeleisteteBeitraege);
          this.groupBox2.Controls.Add(this.neAuszahlungNachSteuern2);
          this.groupBox2.Controls.Add(this.label12);
          this.groupBox2.Controls.Add(this.label11);
          this.groupBox2.Controls.Add(this.label10);
          this.groupBox2.Location = new System.Drawing.Point(515, 3);
          this.groupBox2.Name = "groupBox2";
          this.groupBox2.Size = new System.Drawing.Size(385, 404);
          this.groupBox2.TabIndex = 1;
          this.groupBox2.Text = "Berechnung der Erträge nach Steuern";
          // 
          // pieChart3DAngespartesKapitalKapitalprodukte1
          // 
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.BackColor = System.Drawing.Color.Cornsilk;
          paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
          paintElement1.Fill = System.Drawing.Color.Cornsilk;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.PE = paintElement1;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MajorGridLines.Visible = true;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MinorGridLines.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Visible = true;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MajorGridLines.Visible = true;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MinorGridLines.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MajorGridLines.Visible = true;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MinorGridLines.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Visible = true;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MajorGridLines.Visible = true;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MinorGridLines.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.ItemFormatString = "";
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MajorGridLines.Visible = true;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MinorGridLines.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.ItemFormatString = "";
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MajorGridLines.Visible = true;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MinorGridLines.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Visible = false;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
          this.pieChart3DAngespartesKapitalKapitalprodukte1.ColorModel.AlphaLevel = ((byte)(150));
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Location = new System.Drawing.Point(9, 114);
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Name = "pieChart3DAngespartesKapitalKapitalprodukte1";
          this.pieChart3DAngespartesKapitalKapitalprodukte1.Size = new System.Drawing.Size(364, 247);
          this.pieChart3DAngespartesKapitalKapitalprodukte1.TabIndex = 33;
          // 
          // panel3
          // 
          this.panel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
          this.panel3.Location = new System.Drawing.Point(6, 71);
          this.panel3.Name = "panel3";
          this.panel3.Size = new System.Drawing.Size(366, 1);
          this.panel3.TabIndex = 30;
          // 
          // neErtraegeNachSteuern
          // 
          appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neErtraegeNachSteuern.Appearance = appearance12;
          this.neErtraegeNachSteuern.AutoSize = false;
          this.neErtraegeNachSteuern.Location = new System.Drawing.Point(273, 79);
          this.neErtraegeNachSteuern.MaskInput = "{currency:-9.2}";
          this.neErtraegeNachSteuern.Name = "neErtraegeNachSteuern";
          this.neErtraegeNachSteuern.PromptChar = ' ';
          this.neErtraegeNachSteuern.ReadOnly = true;
          this.neErtraegeNachSteuern.Size = new System.Drawing.Size(100, 22);
          this.neErtraegeNachSteuern.TabIndex = 29;
          this.neErtraegeNachSteuern.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neErtraegeNachSteuern.TabStop = false;
          // 
          // neGeleisteteBeitraege
          // 
          appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neGeleisteteBeitraege.Appearance = appearance13;
          this.neGeleisteteBeitraege.AutoSize = false;
          this.neGeleisteteBeitraege.Location = new System.Drawing.Point(273, 41);
          this.neGeleisteteBeitraege.MaskInput = "{currency:-9.2}";
          this.neGeleisteteBeitraege.Name = "neGeleisteteBeitraege";
          this.neGeleisteteBeitraege.PromptChar = ' ';
          this.neGeleisteteBeitraege.ReadOnly = true;
          this.neGeleisteteBeitraege.Size = new System.Drawing.Size(100, 22);
          this.neGeleisteteBeitraege.TabIndex = 28;
          this.neGeleisteteBeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neGeleisteteBeitraege.TabStop = false;
          // 
          // neAuszahlungNachSteuern2
          // 
          appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
          this.neAuszahlungNachSteuern2.Appearance = appearance14;
          this.neAuszahlungNachSteuern2.AutoSize = false;
          this.neAuszahlungNachSteuern2.Location = new System.Drawing.Point(273, 15);
          this.neAuszahlungNachSteuern2.MaskInput = "{currency:-9.2}";
          this.neAuszahlungNachSteuern2.Name = "neAuszahlungNachSteuern2";
          this.neAuszahlungNachSteuern2.PromptChar = ' ';
          this.neAuszahlungNachSteuern2.ReadOnly = true;
          this.neAuszahlungNachSteuern2.Size = new System.Drawing.Size(100, 22);
          this.neAuszahlungNachSteuern2.TabIndex = 27;
          this.neAuszahlungNachSteuern2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
          this.neAuszahlungNachSteuern2.TabStop = false;
          // 
          // label12
          // 
          this.label12.Location = new System.Drawing.Point(6, 79);
          this.label12.Name = "label12";
          this.label12.Size = new System.Drawing.Size(210, 22);
          this.label12.TabIndex = 9;
          this.label12.Text = "= Erträge nach Steuern";
          // 
          // label11
          // 
          this.label11.Location = new System.Drawing.Point(6, 41);
          this.label11.Name = "label11";
          this.label11.Size = new System.Drawing.Size(212, 22);
          this.label11.TabIndex = 8;
          this.label11.Text = "abzgl. geleistete Beiträge";
          // 
          // label10
          // 
          this.label10.Location = new System.Drawing.Point(6, 15);
          this.label10.Name = "label10";
          this.label10.Size = new System.Drawing.Size(211, 22);
          this.label10.TabIndex = 7;
          this.label10.Text = "Kapitalauszahlung nach Steuern";
          // 
          // AngespartesKapitalKapitalWerteFondswechsel
          // 
          this.Controls.Add(this.groupBox2);
          this.Controls.Add(this.groupBox1);
          this.Name = "AngespartesKapitalKapitalWerteFondswechsel";
          this.Size = new System.Drawing.Size(903, 419);
          ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
          this.groupBox1.ResumeLayout(false);
          this.groupBox1.PerformLayout();
          ((System.ComponentModel.ISupportInitialize)(this.neAbzglSteuerVorabpauschale)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigeErtraegeNachTeilfreistellung)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neTeilfreistellung)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.cbFondswechsel)).EndInit();
          this.panel2.ResumeLayout(false);
          this.panel1.ResumeLayout(false);
          ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungNachSteuern1)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neAbgeltungssteuersatz)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neSteuerabschlag)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigeErtraege)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neSummeVorabpauschale)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neBeitraegeAb2009)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital2)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital1)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
          this.groupBox2.ResumeLayout(false);
          ((System.ComponentModel.ISupportInitialize)(this.pieChart3DAngespartesKapitalKapitalprodukte1)).EndInit();
          this.panel3.ResumeLayout(false);
          ((System.ComponentModel.ISupportInitialize)(this.neErtraegeNachSteuern)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neGeleisteteBeitraege)).EndInit();
          ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungNachSteuern2)).EndInit();
          this.ResumeLayout(false);

      }
        #endregion    
    
    }
}
