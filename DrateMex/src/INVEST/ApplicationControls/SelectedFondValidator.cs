/*
 * Caps the scenario's furthest valid navigation step at 3 when the EFA or APM investment setup is
 * incomplete; it only lowers a higher cap and never raises one.
 */
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Util;
using Common_Core.Model.SzenarioDaten;

namespace DrateMex.INVEST.ApplicationControls {
  public class SelectedFondValidator {

    public static void setNavigationIndex(INVESTSzenario investSzenario) {
      // The insurance start is recomputed on each call from the calculation date and the settings,
      // in the same way as the page controls.
      EvraRia.Util.DateTimeJN versicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());

      if (investSzenario.getInvestmentData().getInvestmentwahl() == EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.EFA) {
        // Any share sum other than exactly 1, for example 0.5 across the selected funds, counts as
        // incomplete.
        if (investSzenario.getInvestmentData().getSummeAnteileSelectedFonds() != 1) {
          if (investSzenario.getMaxValidNavigationIndex() > 3) {
            investSzenario.setMaxValidNavigationIndex(3);
          }
        }
      } else if (investSzenario.getInvestmentData().getInvestmentwahl() == EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.APM) {
        // An individually set investor type skips the derived one; only a derived type of NONE
        // caps navigation.
        if (!investSzenario.getInvestmentFragen().getAnlegertypIndividuell().HasValue) {
          if (investSzenario.getInvestmentFragen().getAnlegertyp(true, versicherungsbeginn) == Anlegertyp.NONE) {
            if (investSzenario.getMaxValidNavigationIndex() > 3) {
              investSzenario.setMaxValidNavigationIndex(3);
            }
          }
        }
      }
    }
  }
}
