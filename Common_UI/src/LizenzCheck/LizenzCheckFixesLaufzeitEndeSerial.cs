/*
 * Checks a key-based license through a QlmLicense object held in the lizenz field. The constructor
 * validates the evaluation key from the application settings. activate and isKeyValid each replace
 * lizenz with a new object validated against another key, so later GetStatus, DaysLeft and
 * Duration reads depend on which of them ran last. isLicenseOK rejects status bits 8, 16, 32 and
 * 256 and then defers to checkAblaufDatum, which accepts an activated user key or otherwise
 * rejects status bit 64.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities;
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
    public class LizenzCheckFixesLaufzeitEndeSerial : ILizenzCheck
    {
        private QlmLicense lizenz;

        #region ILizenzCheck Members

        public LizenzCheckFixesLaufzeitEndeSerial()
        {
            ApplicationSettings a = ConfigManager.getInstance().getApplicationSettings();
            lizenz = new QlmLicense();
            lizenz.DefineProduct(a.getLicenseProductID(), a.getApplicationName(), a.getLicenseAppMajorVersion(), a.getLicenseAppMinorVersion(), a.getLicenseKey(), a.getLicenseGUID());
            lizenz.ValidateLicense(a.getLicenseEvalKey());
        }

        public bool isLicenseExpired()
        {
            // Expiry is never reported through this member; invalid states surface through
            // isLicenseOK instead.
            return false;
        }

        public bool isLicenseEvaluation()
        {
            return checkAblaufDatum();
        }


        public bool isLicenseOK()
        {
            int status = (int)lizenz.GetStatus();
            if(isTrue(status, 8)
                || isTrue(status, 16)
                || isTrue(status, 32)
                || isTrue(status, 256)
                )
            {
                return false;
            }
            return checkAblaufDatum();
        }



        /// <summary>
        /// Prueft das Ablaufdatum der Lizenz
        /// </summary>
        public bool checkAblaufDatum()
        {
            // activate runs first and may swap lizenz for the user-key object. When a user key is
            // stored, the bit 64 test below reads that object; otherwise it reads the object from
            // the constructor or from the last isKeyValid.
            if(activate())
            {
                return true;
            }
           
            if (isTrue((int)lizenz.GetStatus(), 64))
            {
                return false;
            }
            return true;
            
        }

        public DateTimeJN getLicenseEndDate(string key)
        {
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
            
           // Both day counts subtract one from the value of whichever license object lizenz holds
           // at call time.
           return lizenz.DaysLeft -1;
        }

        public int getDaysSinceInstallation()
        {
            return lizenz.Duration -1;
        }

        public bool isKeyValid(string key)
        {
            ApplicationSettings a = ConfigManager.getInstance().getApplicationSettings();
            lizenz = new QlmLicense();
            lizenz.DefineProduct(a.getLicenseProductID(), a.getApplicationName(), a.getLicenseAppMajorVersion(), a.getLicenseAppMinorVersion(), a.getLicenseKey(), a.getLicenseGUID());
            lizenz.ValidateLicense(key);
            
            // The key counts as valid when none of the status bits 8, 64, 16 and 32 is reported;
            // on success lizenz keeps the object validated with this key.
            if(!isTrue((int)lizenz.GetStatus(), 8)
                && !isTrue((int)lizenz.GetStatus(), 64)
                && !isTrue((int)lizenz.GetStatus(), 16)
                && !isTrue((int)lizenz.GetStatus(), 32)
                )
            {
                return true;
            }

            // wieder auf den Evaluierungsschluessel zuruecksetzen, falls keiner gueltig da ist
            lizenz = new QlmLicense();
            lizenz.DefineProduct(a.getLicenseProductID(), a.getApplicationName(), a.getLicenseAppMajorVersion(), a.getLicenseAppMinorVersion(), a.getLicenseKey(), a.getLicenseGUID());
            lizenz.ValidateLicense(a.getLicenseEvalKey());
            return false;
        }

        public bool activate()
        {
            // An empty stored user key means no activation, and lizenz is left unchanged.
            if(UserConfigManager.getInstance().getCustomSettings().getLizenzkey()== string.Empty)
	        {
		        return false;
	        }
            ApplicationSettings a = ConfigManager.getInstance().getApplicationSettings();
            lizenz = new QlmLicense();
            lizenz.DefineProduct(a.getLicenseProductID(), a.getApplicationName(), a.getLicenseAppMajorVersion(), a.getLicenseAppMinorVersion(), a.getLicenseKey(), a.getLicenseGUID());
            lizenz.ValidateLicense(UserConfigManager.getInstance().getCustomSettings().getLizenzkey());
            // lizenz now stays as the user-key object whether or not status bit 64 makes
            // activation fail.
            if(isTrue((int)lizenz.GetStatus(), 64)) 
	        {             
	        return false;
            }

            return true;
        }

        private bool isTrue(int wert1, int wert2)
        {
            // True when all bits of wert2 are set in wert1, or all bits of wert1 are set in wert2.
            // For example, status 72 with wert2 64 gives 72&64=64, which is true, while status 64
            // with wert2 8 gives 0, which is false.
            if ((wert1 & wert2) == wert1 ||
                (wert1 & wert2) == wert2)
            {
                return true;
            }
            return false;
        }
        #endregion
}
}
