/*
 * Personal-data page for the INVEST scenario that adds a savings-period check to the shared base
 * page once the birth-date input has been validated. It counts the whole savings years from the
 * insurance start to the pension start. For the selected product, it caps the scenario's furthest
 * reachable navigation step at 1 when that span or the pension-start age is too small, then raises
 * the customer's data-changed event. validateControl first lets SelectedFondValidator cap
 * navigation for incomplete fund or investor-type data, then defers to the base validation.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ZaldeNor.Zeitdaten.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;

namespace DrateMex.INVEST.ApplicationControls {
  public class Personendaten : Common_UI.ApplicationControls.PersonenDaten {

    private readonly INVESTSzenario investSzenario;
    private readonly EvraRia.Util.DateTimeJN versicherungsbeginn;


    public Personendaten(): base() {
      InitializeComponent();
      this.setVisualStyle();
      this.registerKeyEventHandler(this);

      if (Kunde == null) return;

      investSzenario = (INVESTSzenario) Kunde.getSzenario();
      versicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
    }

    protected override void GeburtsdatumVI_Validated(object sender, EventArgs e) {
      base.GeburtsdatumVI_Validated(sender, e);

      // The cap is set before the data-changed event fires, so listeners already see the lowered
      // navigation index.
      validateMaxNavigationIndex();
      Kunde.doDataChangedEvent();
    }

    private void validateMaxNavigationIndex() {
      bool frageAValid = true;

      // Savings years are counted with yearly payment from the insurance start to the insured
      // person's pension start date, using the configured savings-year setting.
      IInputZeitdaten inputZeitdatenNeuerVertrag = new InputZeitdaten(versicherungsbeginn, Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.Jaehrlich);
      ZeitdatenService zeitdatenServiceNeuerVertrag = new ZeitdatenService(inputZeitdatenNeuerVertrag);

      int ansparjahreNeuvertrag = zeitdatenServiceNeuerVertrag.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

      switch (investSzenario.getInvestmentData().getProduktauswahl()) {
        case EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNP:
          // Example: 11 whole savings years for GNP leave question A invalid; 12 pass.
          if (ansparjahreNeuvertrag < 12) {
            frageAValid = false;
          }
          break;
        case EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNR:
          // GNR uses the same 12-year limit and additionally requires the pension-start age to
          // reach the value from getFruehestesGefoerdertesRentenbeginnAlterBasisrente.
          if (ansparjahreNeuvertrag < 12) {
            frageAValid = false;
          } else if(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VP) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente()) {
            frageAValid = false;
          }
          break;
        // Products without a case here, including none chosen, leave frageAValid true.
        case EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.FKP:
          if (ansparjahreNeuvertrag < 5) {
            frageAValid = false;
          }
          break;
      }

      // A valid result changes nothing here, so this method never lifts a cap set earlier.
      if(!frageAValid) {
        Kunde.getSzenario().setMaxValidNavigationIndex(1);
        Kunde.doDataChangedEvent();
      }
    }

    public override Common_UI.ApplicationImplementation.Base.ValidationErgebnis validateControl() {
      SelectedFondValidator.setNavigationIndex(investSzenario);
      return base.validateControl();
    }

    protected override void Dispose(bool disposing) {
      if (disposing) {
        if (components != null) {
          components.Dispose();
        }
      }
      base.Dispose(disposing);
    }


    /// <summary>
    /// Erforderliche Designervariable.
    /// </summary>
    private System.ComponentModel.IContainer components;

    /// <summary>
    /// Erforderliche Methode für die Designerunterstützung.
    /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    /// </summary>
    private void InitializeComponent() {
      this.components = new System.ComponentModel.Container();
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
    }
  }
}
