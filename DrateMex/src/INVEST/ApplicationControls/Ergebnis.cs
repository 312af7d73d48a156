/*
 * Shows the result page for the customer's INVEST scenario by choosing between two result controls
 * that share one position and size, depending on the scenario's investment choice. The constructor
 * captures the scenario and an insurance start date derived from the calculation date and the
 * application settings. DataUpdated passes both to whichever control it shows and then reruns
 * validation.
 */
using System.ComponentModel;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using DrateMex.CustomControls.INVEST;

namespace DrateMex.INVEST.ApplicationControls {
  public class Ergebnis : UIBasis {

    private readonly INVESTSzenario investSzenario;
    private readonly EvraRia.Util.DateTimeJN versicherungsbeginn;



    public Ergebnis() {
      InitializeComponent();
      setVisualStyle();
      registerKeyEventHandler(this);

      // Without a customer both fields stay null, and DataUpdated reads them without a further
      // check.
      if (Kunde == null) return;

      investSzenario = (INVESTSzenario) Kunde.getSzenario();
      versicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
    }

    public override void DataUpdated() {
      base.DataUpdated();

      if(investSzenario.getInvestmentData().getInvestmentwahl() == EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.APM) {
        // The APM control is set visible here, as an earlier update may have hidden it.
        ctrlEFAErgebnis1.Visible = false;
        ctrlAPMErgebnis1.Visible = true;
        ctrlAPMErgebnis1.setData(investSzenario.getInvestmentData(), investSzenario.getInvestmentFragen(), true, versicherungsbeginn, true, null, false);
      } else {
        // Any investment choice other than APM, including none, falls through to the EFA result
        // control.
        ctrlAPMErgebnis1.Visible = false;
        ctrlEFAErgebnis1.Visible = true;
        ctrlEFAErgebnis1.setData(investSzenario.getInvestmentData(), investSzenario.getInvestmentFragen(), versicherungsbeginn, true, null, false);
      }
      // Validation runs only after the visible control has received its data.
      checkValidation();
    }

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
    private CustomControls.INVEST.ctrlEFAErgebnis ctrlEFAErgebnis1;
    private CustomControls.INVEST.ctrlAPMErgebnis ctrlAPMErgebnis1;

    private void InitializeComponent() {
      this.ctrlAPMErgebnis1 = new DrateMex.CustomControls.INVEST.ctrlAPMErgebnis();
      this.ctrlEFAErgebnis1 = new DrateMex.CustomControls.INVEST.ctrlEFAErgebnis();
      this.SuspendLayout();
      // 
      // ctrlAPMErgebnis1
      // 
      this.ctrlAPMErgebnis1.Location = new System.Drawing.Point(8, 5);
      this.ctrlAPMErgebnis1.Name = "ctrlAPMErgebnis1";
      this.ctrlAPMErgebnis1.Size = new System.Drawing.Size(798, 528);
      this.ctrlAPMErgebnis1.TabIndex = 1;
      //
      // ctrlEFAErgebnis1
      // 
      this.ctrlEFAErgebnis1.Location = new System.Drawing.Point(8, 5);
      this.ctrlEFAErgebnis1.Name = "ctrlEFAErgebnis1";
      this.ctrlEFAErgebnis1.Size = new System.Drawing.Size(798, 528);
      this.ctrlEFAErgebnis1.TabIndex = 0;
      // 
      // Ergebnis
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.Controls.Add(this.ctrlAPMErgebnis1);
      this.Controls.Add(this.ctrlEFAErgebnis1);
      this.Name = "Ergebnis";
      this.Size = new System.Drawing.Size(956, 581);
      this.ResumeLayout(false);

    }

    #endregion

  }
}
