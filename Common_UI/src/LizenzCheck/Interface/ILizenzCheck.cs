/*
 * License check contract: validity, evaluation and expiry queries, activation, key validation, day
 * counts since installation or left for activation, and a key's end date.
 */
using EvraRia.Util;

namespace Common_UI.LizenzCheck.Interface
{
    public interface ILizenzCheck
    {
        bool isLicenseOK();

        bool isLicenseEvaluation();

        bool isLicenseEvaluationExpired();
	
    	bool isLicenseExpired();

        bool activate();
    	
    	bool isKeyValid(string key);
    	
    	int getDaysLeftForActivation();
    	
    	int getDaysSinceInstallation();
    	
    	bool checkAblaufDatum();
    	
    	DateTimeJN getLicenseEndDate(string key);
    }
}
