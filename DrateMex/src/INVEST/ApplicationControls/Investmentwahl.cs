/*
 * Builds the fund choice step from the customer's scenario, which the constructor reads once
 * together with the computed insurance start. On each data update it shows either the APM or the
 * EFA investment control, hands it the scenario's investment data and questions, and then starts
 * the validation. validateControl applies the same APM/EFA split: for EFA it checks the share sum
 * and the fund count, for APM the questions or the investor type. It reports the reason only
 * through lblHinweis.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using DrateMex.CustomControls.INVEST;

namespace DrateMex.INVEST.ApplicationControls {
  /// <summary>
  /// Fund choice screen; the EFA path needs fund shares summing to 1 with at most 10 funds, the APM
  /// path needs an investor type.
  /// </summary>
  public class Investmentwahl : UIBasis {

    private readonly INVESTSzenario investSzenario;
    private readonly EvraRia.Util.DateTimeJN versicherungsbeginn;



    public Investmentwahl() {
      InitializeComponent();
      setVisualStyle();
      registerKeyEventHandler(this);

      // Without a Kunde both readonly fields stay null, and DataUpdated and validateControl use
      // investSzenario without a check.
      if (Kunde == null) return;

      investSzenario = (INVESTSzenario) Kunde.getSzenario();
      // The insurance start is computed once, from the calculation date and two application
      // settings; this instance keeps that value for its whole life.
      versicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
    }

    public override void DataUpdated() {
      base.DataUpdated();

      // Same split as on the result screen: only Strategie_APM uses the APM control.
      if(investSzenario.getInvestmentData().getInvestmentwahl() == EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.APM) {
        ctrlAPMInvestment1.Visible = true;
        // Both controls sit at the same position and size, so hiding the other one is what keeps
        // them from overlapping.
        ctrlEFAInvestment1.Visible = false;
        ctrlAPMInvestment1.setData(investSzenario.getInvestmentData(), investSzenario.getInvestmentFragen(), false, versicherungsbeginn, true, null, false);
      } else {
        ctrlAPMInvestment1.Visible = false;
        ctrlEFAInvestment1.Visible = true;
        ctrlEFAInvestment1.setData(investSzenario.getInvestmentData(), investSzenario.getInvestmentFragen(), versicherungsbeginn, true, null, false);
      }
      checkValidation();
    }

    public override ValidationErgebnis validateControl() {
      bool isValid = true;

      // Example: two funds at 0.6 and 0.5 sum to 1.1 and set the share message; eleven funds
      // summing to exactly 1 set only the count message.
      if (investSzenario.getInvestmentData().getInvestmentwahl() != EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.APM) {
        // Shares are fractions, so 1 means 100 %; the exact comparison fails on any other sum.
        if(investSzenario.getInvestmentData().getSummeAnteileSelectedFonds() != 1) {
          lblHinweis.Text = "Bitte vergeben Sie bei den Anteilen Ihrer ausgewählten Fonds 100 %.";
          isValid = false;
        }
        // Checked after the share sum, so with both errors the label shows this message.
        if (investSzenario.getInvestmentData().getFondsSelected().size() > 10) {
          lblHinweis.Text = "Es dürfen maximal 10 verschiedene Fonds ausgewählt werden.";
          isValid = false;
        }
      } else {
        // An individual investor type set by hand makes up for unanswered questions; only if both
        // are missing is the step invalid.
        if(!investSzenario.getInvestmentFragen().isAlleFragenBeantwortet(true)) {
          if(!investSzenario.getInvestmentFragen().getAnlegertypIndividuell().HasValue) {
            lblHinweis.Text = "Bitte bestimmen Sie einen Anlegertyp.";
            isValid = false;
          }
        }
      }

      // The label text keeps the last message even when hidden; it is only shown when a check
      // failed.
      lblHinweis.Visible = !isValid;

      ValidationErgebnis ret = new ValidationErgebnis();
      // The error message stays empty, so callers get only the flag; the reason is only in
      // lblHinweis.
      ret.setErrorMessage(String.Empty);
      ret.setIsValid(isValid);
      return ret;
    }

    /// <summary>
    /// components is never assigned in InitializeComponent, so the null check skips it and only
    /// base.Dispose does work.
    /// </summary>
    protected override void Dispose(bool disposing) {
      if (disposing) {
        if (components != null) {
          components.Dispose();
        }
      }
      base.Dispose(disposing);
    }

    #region Vom Komponenten-Designer generierter Code

    private System.ComponentModel.IContainer components;
    private DrateMex.CustomControls.INVEST.ctrlEFAInvestment ctrlEFAInvestment1;
    private CustomControls.INVEST.ctrlAPMInvestment ctrlAPMInvestment1;
    private Infragistics.Win.Misc.UltraLabel lblHinweis;

    /// <summary>
    /// lblHinweis is never hidden here and starts with the share message, so it shows that text
    /// until validateControl first sets Visible.
    /// </summary>
    private void InitializeComponent() {
      this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
      this.ctrlAPMInvestment1 = new DrateMex.CustomControls.INVEST.ctrlAPMInvestment();
      this.ctrlEFAInvestment1 = new DrateMex.CustomControls.INVEST.ctrlEFAInvestment();
      this.SuspendLayout();
      // 
      // lblHinweis
      // 
      this.lblHinweis.Location = new System.Drawing.Point(10, 549);
      this.lblHinweis.Name = "lblHinweis";
      this.lblHinweis.Size = new System.Drawing.Size(796, 25);
      this.lblHinweis.TabIndex = 43;
      this.lblHinweis.Tag = "labelWarningBold";
      this.lblHinweis.Text = "Bitte vergeben Sie bei den Anteilen Ihrer ausgewählten Fonds 100 %.";
      // 
      // ctrlAPMInvestment1
      // 
      this.ctrlAPMInvestment1.Location = new System.Drawing.Point(8, 5);
      this.ctrlAPMInvestment1.Name = "ctrlAPMInvestment1";
      this.ctrlAPMInvestment1.Size = new System.Drawing.Size(798, 538);
      this.ctrlAPMInvestment1.Style = null;
      this.ctrlAPMInvestment1.TabIndex = 1;
      // 
      // ctrlEFAInvestment1
      // 
      this.ctrlEFAInvestment1.Location = new System.Drawing.Point(8, 5);
      this.ctrlEFAInvestment1.Name = "ctrlEFAInvestment1";
      this.ctrlEFAInvestment1.Size = new System.Drawing.Size(798, 538);
      this.ctrlEFAInvestment1.Style = null;
      this.ctrlEFAInvestment1.TabIndex = 0;
      // 
      // Investmentwahl
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.Controls.Add(this.lblHinweis);
      this.Controls.Add(this.ctrlAPMInvestment1);
      this.Controls.Add(this.ctrlEFAInvestment1);
      this.Name = "Investmentwahl";
      this.Size = new System.Drawing.Size(948, 579);
      this.ResumeLayout(false);
    }
    #endregion

  }
}
