/*
 * Declares an empty utility class with only a parameterless constructor.
 */
using System.Security.Cryptography.X509Certificates;

namespace SyraNor.Client.ElveRoClient.Util
{
    public class CertificateUtil
    {
        public CertificateUtil()
        {
        }
    }
}
