/*
 * Decides license validity only from a fixed end date in the application settings, compared with
 * the application's calculation date. isLicenseOK and isLicenseEvaluation return checkAblaufDatum
 * directly, and isLicenseExpired and isLicenseEvaluationExpired return its negation. The
 * activation, key and day-count members return fixed values.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using Common_UI.LizenzCheck.Interface;
using EvraRia.Util;
using InteractiveStudios.QlmLicenseLib;

namespace Common_UI.LizenzCheck
{
    /**
     * class for start checking the evaluation license
     */
    public class LizenzCheckFixesLaufzeitEnde : ILizenzCheck
    {
        #region ILizenzCheck Members

        public LizenzCheckFixesLaufzeitEnde()
        {
        }

        public bool isLicenseExpired()
        {
           return !checkAblaufDatum();

        }

        public bool isLicenseEvaluation()
        {
            return checkAblaufDatum();
        }


        public bool isLicenseOK()
        {
            return checkAblaufDatum();
        }



        /// <summary>
        /// Prueft das Ablaufdatum der Lizenz
        /// </summary>
        public bool checkAblaufDatum()
        {
            DateTimeJN aktuellesDatum = ConfigManager.getInstance().getApplicationSettings().getLizenzLaufzeitEnde();
            // The license is valid only while comparing the calculation date with the configured
            // end date yields -1; any other comparison result returns false.
            if (AppContextProvider.getApplicationContext().getBerechnungsdatum().compareDate(aktuellesDatum) == -1)
            {
                return true;    
            }      
            return false;
            
        }

        public DateTimeJN getLicenseEndDate(string key)
        {
            // No end date can be derived from a key here, so any caller of this member gets an
            // exception.
            throw new NotSupportedException();
        }

        /// <summary>
        /// Prueft ob die Testphase abgelaufen 
        /// </summary> 
        public bool isLicenseEvaluationExpired()
        {
            return !isLicenseOK();
        }

        public int getDaysLeftForActivation()
        {
            
           // No activation period or installation date is tracked, so both day counts are fixed at
           // zero.
           return 0;
            
        }

        public int getDaysSinceInstallation()
        {
            return 0;
        }

        public bool activate()
        {
            return false;
        }

        public bool isKeyValid(string key)
        {
            return false;
        }

        #endregion
}
}
