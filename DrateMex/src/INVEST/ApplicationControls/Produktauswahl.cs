/*
 * Product-selection page for the INVEST scenario that hosts the start control and decides whether
 * the page may be left. The start control is fed the investment data and a derived insurance start
 * date. validateControl computes the whole savings years up to the pension start and the
 * customer's exact age at the insurance start, then checks product-specific limits. It also
 * rejects an unchosen investment choice or product, lets SelectedFondValidator cap the navigation
 * index, and returns a result carrying only the validity flag. DataUpdated reruns this check after
 * every data change.
 */
using System;
using System.ComponentModel;
using Common_Base.Application;
using Common_Base.Config;
using Common_UI.ApplicationImplementation.Base;
using ZaldeNor.Zeitdaten.Input;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using DrateMex.CustomControls.INVEST;

namespace DrateMex.INVEST.ApplicationControls {
  public class Produktauswahl : UIBasis {

    private readonly INVESTSzenario investSzenario;
    private readonly EvraRia.Util.DateTimeJN versicherungsbeginn;
    /// <summary>
    /// Product held by the investment data when the page was built; it is not updated afterwards,
    /// so every later validation compares against that first value.
    /// </summary>
    private EvnoTo.INVEST.Model.Types.Enums.Produktauswahl aktuellesProdukt;



    public Produktauswahl() {
      InitializeComponent();
      setVisualStyle();
      registerKeyEventHandler(this);

      if (Kunde == null) return;

      investSzenario = (INVESTSzenario) Kunde.getSzenario();
      versicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
      ctrlStartStandalone1.setData(investSzenario.getInvestmentData(), versicherungsbeginn);
      aktuellesProdukt = investSzenario.getInvestmentData().getProduktauswahl();
    }

    public override void DataUpdated() {
      base.DataUpdated();
      checkValidation();
    }

    public override Common_UI.ApplicationImplementation.Base.ValidationErgebnis validateControl() {
      bool isValid = true;
      
      IInputZeitdaten inputZeitdatenNeuerVertrag = new InputZeitdaten(versicherungsbeginn, Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.Jaehrlich);
      ZeitdatenService zeitdatenServiceNeuerVertrag = new ZeitdatenService(inputZeitdatenNeuerVertrag);

      int ansparjahreNeuvertrag = zeitdatenServiceNeuerVertrag.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

      // Age is taken at the insurance start date, not at the calculation date.
      int aktuellesAlter = Kunde.getInteressent().getAlterExakt(versicherungsbeginn);
      switch (investSzenario.getInvestmentData().getProduktauswahl()) {
        case EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNP:
          // Example for GNP: age 71 fails at once; age 60 with 9 savings years fails, while age 60
          // with 10 savings years passes.
          if (aktuellesAlter > 70) {
            isValid = false;
          } else if(ansparjahreNeuvertrag < 10) {
            isValid = false;
          }
          break;
        case EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNR:
          if(aktuellesAlter > 70) {
            isValid = false;
          } else if (ansparjahreNeuvertrag < 1) {
            isValid = false;
          } else if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VP) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente()) {
            isValid = false;
          }
          // Moving to GNR from another product empties the selected funds, but only after GNR
          // passes its checks; since the comparison uses the product from construction, the clear
          // repeats on every later valid check while the page lives.
          if (isValid && aktuellesProdukt != EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNR) {
            investSzenario.getInvestmentData().getFondsSelected().clear();
          }
          break;
        case EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.FKP:
          if (ansparjahreNeuvertrag < 5) {
            isValid = false;
          }
          break;
      }

      // These two checks run after the switch, so an unchosen investment choice or product fails
      // even when the product rules passed.
      if(investSzenario.getInvestmentData().getInvestmentwahl() == EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.NICHTGEWAEHLT) {
        isValid = false;
      }

      if (investSzenario.getInvestmentData().getProduktauswahl() == EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.NICHTGEWAEHLT) {
        isValid = false;
      }

      // Runs regardless of isValid and may lower the scenario's maximum navigation index as a side
      // effect.
      SelectedFondValidator.setNavigationIndex(investSzenario);

      ValidationErgebnis returnValidation = new ValidationErgebnis();
      // The message is always empty; callers only see the flag.
      returnValidation.setErrorMessage(String.Empty);
      returnValidation.setIsValid(isValid);
      return returnValidation;
    }

    protected override void Dispose(bool disposing) {
      if (disposing) {
        if (components != null)
          components.Dispose();
      }
      base.Dispose(disposing);
    }

    #region Vom Komponenten-Designer generierter Code

    private System.ComponentModel.IContainer components;
    private DrateMex.CustomControls.INVEST.ctrlStartStandalone ctrlStartStandalone1;

    private void InitializeComponent() {
      this.ctrlStartStandalone1 = new DrateMex.CustomControls.INVEST.ctrlStartStandalone();
      this.SuspendLayout();
      // 
      // ctrlStartStandalone1
      // 
      this.ctrlStartStandalone1.Location = new System.Drawing.Point(17, 0);
      this.ctrlStartStandalone1.Name = "ctrlStartStandalone1";
      this.ctrlStartStandalone1.Size = new System.Drawing.Size(798, 528);
      this.ctrlStartStandalone1.TabIndex = 0;
      // 
      // Produktauswahl
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.Controls.Add(this.ctrlStartStandalone1);
      this.Name = "Produktauswahl";
      this.Size = new System.Drawing.Size(1025, 633);
      this.ResumeLayout(false);

    }

    #endregion
  }
}
