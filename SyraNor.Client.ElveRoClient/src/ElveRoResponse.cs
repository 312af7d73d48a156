/*
 * Pairs a sent ElveRoRequest with the parsed SOAP envelope the service returned, including fault
 * replies.
 */
using System.Xml.Linq;
using log4net;
using System.Reflection;

namespace SyraNor.Client.ElveRoClient
{
    public class ElveRoResponse
    {
        public ElveRoRequest Request { get; set; }

        public XElement SoapResponse { get; set; }

        public ElveRoResponse()
        {
        }
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
