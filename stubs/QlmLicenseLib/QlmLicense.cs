// Stand-in for the QLM licence library: it always refuses, every key validates as invalid and expired, no days are left.
namespace InteractiveStudios.QlmLicenseLib
{
    /// <summary>Status bits as the licence checks read them.</summary>
    [System.Flags]
    public enum ELicenseStatus
    {
        EKeyInvalid = 8,
        EKeyProductInvalid = 16,
        EKeyVersionInvalid = 32,
        EKeyExpired = 64,
        EKeyMachineInvalid = 256
    }

    public class QlmLicense
    {
        private ELicenseStatus status = ELicenseStatus.EKeyInvalid | ELicenseStatus.EKeyExpired;

        public void DefineProduct(int productID, string productName, int majorVersion, int minorVersion, string encryptionKey, string guid)
        {
        }

        /// <summary>No key is accepted: the status stays invalid and expired.</summary>
        public bool ValidateLicense(string licenseKey)
        {
            status = ELicenseStatus.EKeyInvalid | ELicenseStatus.EKeyExpired;
            return false;
        }

        public ELicenseStatus GetStatus()
        {
            return status;
        }

        public int DaysLeft => 0;

        public int Duration => 0;
    }
}
