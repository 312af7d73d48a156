/*
 * Extends the shared report screen with a section group of three checkboxes and an information
 * group holding a consultation-date editor. During initialization it names the output document
 * after the prospect, sets a report text generator, shows the calculation date in the editor and
 * decides the delayed-financing option from the years left until retirement. When print settings
 * are collected, both added group boxes are read after the base settings. Editing the date writes
 * it back to the scenario only once the editor validates.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using Infragistics.Win.Misc;
using Common_Print;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Infragistics.Win;
using Common_Base_Calc.Types;
using Common_Core.Util;
using System.Runtime.CompilerServices;
using ChartingFactory;
using Common_Print.Interfaces;
using System.Resources;
using Common_Base_Calc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;

namespace Tool_UI.ELLEREL.ApplicationControls
{
    /// <summary>
    /// Report screen for the retirement cost tool; adds the section checkboxes and the consultation
    /// date to the shared report screen.
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        #region Designer
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpInformation;
        /// <summary>
        /// Shows the calculation date on load; the scenario's consultation date changes only
        /// through the Validated handler.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
      /// <summary>
      /// Checked by default and read with the rest of its group when print settings are collected.
      /// </summary>
      public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
      #endregion

      #region Instanzerzeugung und GUI-Initialisierung
      public Auswertung()
        {
            // Controls must exist before the tab is hidden and styles are applied below.
            InitializeComponent();
            // The table tab stays hidden; this screen only offers the report tab.
            this.utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            setVisualStyle();
        }
      #endregion

      #region Specific initializations
      protected override void initAuswertung()
        {
            // Base setup runs first, so the values set here override whatever it assigned.
            base.initAuswertung();
            // Joins surname, an underscore and first name, then appends the suffix directly with
            // no separator between first name and suffix.
            this.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "Nebenkosten-Rechner";
            // Each run of this method installs a new generator instance.
            TextGenerator = getTXTextGenReport();

            // The editor starts from the calculation date, not from the date stored in the
            // scenario.
            Beratungsdatum.Value = AppContextProvider.getApplicationContext().getBerechnungsdatum().getDateTime();
            // Compares calendar years only, so a start in January two years on counts as two years
            // away even if fewer months remain; whole years stay whole, e.g. 2025 minus 2023 gives
            // 2 and enables the option.
            chkVerzoegerteAusfinanzierung.Checked = Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() >= 2;
            // Delayed financing stays disabled when unchecked here, so the user cannot switch it
            // on for retirement less than two years away.
            chkVerzoegerteAusfinanzierung.Enabled = chkVerzoegerteAusfinanzierung.Checked;

        }
      /// <summary>
      /// Base settings are gathered first, then the two added group boxes in layout order.
      /// </summary>
      protected override void setPrintSettingsDetails()
      {
        base.setPrintSettingsDetails();
        // Reads the print settings from both group boxes so their checkboxes reach the report.
        getPrintSettingsDetailsFromGroupbox(grbNebenkostenAusfinanzierung);
        getPrintSettingsDetailsFromGroupbox(grpInformation);
      }
        
      #endregion

      #region Print
      /// <summary>
      /// Returns a new generator on every call; nothing is cached.
      /// </summary>
      Tool_Print.ELLEREL.Print.TXTextGenReport getTXTextGenReport()
        {
            return new Tool_Print.ELLEREL.Print.TXTextGenReport();
        }
        #endregion 

        #region Events
        /// <summary>
        /// Wired to the editor's Validated event in InitializeComponent.
        /// </summary>
        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
           // Writes the edited date back to the scenario only on validation, so a half-typed date
           // is never stored; the date is written only when the editor holds a DateTime.
           if (Beratungsdatum.Value is DateTime)
             Kunde.getSzenario().getBeratungsDatum().setDateTime((DateTime)Beratungsdatum.Value);
        }

      #endregion

      #region Cleanup
      /// <summary>
      /// Clean up any resources being used.
      /// </summary>
      protected override void Dispose(bool disposing)
      {
        // Disposes the designer container only on explicit disposal and when it is set.
        if (disposing && (components != null))
        {
          components.Dispose();
        }
        base.Dispose(disposing);
      }

      #endregion

      #region Windows Form Designer generated code

      /// <summary>
      /// Required method for Designer support - do not modify
      /// the contents of this method with the code editor.
      /// </summary>
    public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVerzoegerteAusfinanzierung;
    /// <summary>
    /// All three section checkboxes start checked; initAuswertung may uncheck and lock the
    /// delayed-financing option.
    /// </summary>
    public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAusfinanzierung;
    public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNebenkosten;
    public Infragistics.Win.Misc.UltraGroupBox grbNebenkostenAusfinanzierung;

    /// <summary>
    /// Suspends layout on the inherited tab and group controls, adds the two new group boxes to the
    /// report tab, moves the table tab far off screen and resumes layout in reverse.
    /// </summary>
    private void InitializeComponent()
    {
      this.grbNebenkostenAusfinanzierung = new Infragistics.Win.Misc.UltraGroupBox();
      this.chkVerzoegerteAusfinanzierung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
      this.chkAusfinanzierung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
      this.chkNebenkosten = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
      this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
      this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
      this.label3 = new Infragistics.Win.Misc.UltraLabel();
      this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
      this.grpInhalte.SuspendLayout();
      this.grpDruckoptionen.SuspendLayout();
      this.utabBeratungsprotokoll.SuspendLayout();
      this.utabTabellen.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
      this.utabCtrlAuswertung.SuspendLayout();
      this.utabReport.SuspendLayout();
      this.grbNebenkostenAusfinanzierung.SuspendLayout();
      this.grpInformation.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
      this.SuspendLayout();
      // 
      // btnDokumentAnsicht
      // 
      this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      // 
      // cbDruckGrafiken
      // 
      this.cbDruckGrafiken.Size = new System.Drawing.Size(213, 21);
      // 
      // utabTabellen
      // 
      this.utabTabellen.Location = new System.Drawing.Point(-10000, -10000);
      // 
      // utabCtrlAuswertung
      // 
      this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
      this.utabReport.Controls.Add(this.grbNebenkostenAusfinanzierung);
      this.utabReport.Controls.Add(this.grpInformation);
      this.utabReport.Location = new System.Drawing.Point(1, 23);
      this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
      this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
      this.utabReport.Controls.SetChildIndex(this.grbNebenkostenAusfinanzierung, 0);
      this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
      this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);

      // 
      // grbNebenkostenAusfinanzierung
      // 
      this.grbNebenkostenAusfinanzierung.Controls.Add(this.chkVerzoegerteAusfinanzierung);
      this.grbNebenkostenAusfinanzierung.Controls.Add(this.chkAusfinanzierung);
      this.grbNebenkostenAusfinanzierung.Controls.Add(this.chkNebenkosten);
      this.grbNebenkostenAusfinanzierung.Location = new System.Drawing.Point(390, 6);
      this.grbNebenkostenAusfinanzierung.Name = "grbNebenkostenAusfinanzierung";
      this.grbNebenkostenAusfinanzierung.Size = new System.Drawing.Size(374, 115);
      this.grbNebenkostenAusfinanzierung.TabIndex = 14;
      this.grbNebenkostenAusfinanzierung.TabStop = false;
      this.grbNebenkostenAusfinanzierung.Text = "Nebenkosten und Ausfinanzierung";
      // 
      // chkVerzoegerteAusfinanzierung
      // 
      this.chkVerzoegerteAusfinanzierung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.chkVerzoegerteAusfinanzierung.Checked = true;
      this.chkVerzoegerteAusfinanzierung.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chkVerzoegerteAusfinanzierung.Location = new System.Drawing.Point(22, 80);
      this.chkVerzoegerteAusfinanzierung.Name = "chkVerzoegerteAusfinanzierung";
      this.chkVerzoegerteAusfinanzierung.Size = new System.Drawing.Size(307, 19);
      this.chkVerzoegerteAusfinanzierung.TabIndex = 4;
      this.chkVerzoegerteAusfinanzierung.Text = "Verzögerte Ausfinanzierung";
      // 
      // chkAusfinanzierung
      // 
      this.chkAusfinanzierung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.chkAusfinanzierung.Checked = true;
      this.chkAusfinanzierung.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chkAusfinanzierung.Location = new System.Drawing.Point(22, 55);
      this.chkAusfinanzierung.Name = "chkAusfinanzierung";
      this.chkAusfinanzierung.Size = new System.Drawing.Size(307, 19);
      this.chkAusfinanzierung.TabIndex = 3;
      this.chkAusfinanzierung.Text = "Ausfinanzierung";
      // 
      // chkNebenkosten
      // 
      this.chkNebenkosten.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.chkNebenkosten.Checked = true;
      this.chkNebenkosten.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chkNebenkosten.Location = new System.Drawing.Point(22, 29);
      this.chkNebenkosten.Name = "chkNebenkosten";
      this.chkNebenkosten.Size = new System.Drawing.Size(307, 19);
      this.chkNebenkosten.TabIndex = 2;
      this.chkNebenkosten.Text = "Nebenkosten";
      //
      // grpInformation
      // 
      this.grpInformation.Controls.Add(this.Beratungsdatum);
      this.grpInformation.Controls.Add(this.label3);
      this.grpInformation.Controls.Add(this.chkInfoHinweis);
      this.grpInformation.Location = new System.Drawing.Point(390, 127);
      this.grpInformation.Name = "grpInformation";
      this.grpInformation.Size = new System.Drawing.Size(374, 86);
      this.grpInformation.TabIndex = 64;
      this.grpInformation.TabStop = false;
      this.grpInformation.Text = "Informationen und Hinweise";
      // 
      // Beratungsdatum
      // 
      this.Beratungsdatum.Location = new System.Drawing.Point(256, 58);
      this.Beratungsdatum.Name = "Beratungsdatum";
      this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
      this.Beratungsdatum.TabIndex = 42;
      this.Beratungsdatum.Tag = null;
      this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
      // 
      // label3
      // 
      this.label3.Location = new System.Drawing.Point(24, 58);
      this.label3.Name = "label3";
      this.label3.Size = new System.Drawing.Size(124, 19);
      this.label3.TabIndex = 41;
      this.label3.Text = "Analyse vom";
      // 
      // chkInfoHinweis
      // 
      this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.chkInfoHinweis.Checked = true;
      this.chkInfoHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chkInfoHinweis.Location = new System.Drawing.Point(22, 29);
      this.chkInfoHinweis.Name = "chkInfoHinweis";
      this.chkInfoHinweis.Size = new System.Drawing.Size(307, 19);
      this.chkInfoHinweis.TabIndex = 38;
      this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
      // 
      // Auswertung
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.Name = "Auswertung"; 
      this.grpInhalte.ResumeLayout(false);
      this.grpDruckoptionen.ResumeLayout(false);
      this.utabBeratungsprotokoll.ResumeLayout(false);
      this.utabTabellen.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
      this.utabCtrlAuswertung.ResumeLayout(false);
      this.utabReport.ResumeLayout(false);
      this.utabReport.PerformLayout();
     
      this.grbNebenkostenAusfinanzierung.ResumeLayout(false);
      this.grpInformation.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
      this.ResumeLayout(false);

    }
    #endregion
  }
}
