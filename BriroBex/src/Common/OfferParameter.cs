using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Printing;

namespace BriroBex.Common
{
    /// <summary>
    /// What an offer printout needs: the insured client, the policy owner, the broker and the
    /// print options; the Calc_* entries hand the printed file name back here.
    /// </summary>
    public class OfferParameter
    {
        private Client client;
        private Client ownerclient;
        private Broker broker;
        private readonly PrintOptions printOptions = new PrintOptions();
        private string printFileName = string.Empty;

        public Client getClient()
        {
            return client;
        }

        public void setClient(Client value)
        {
            client = value;
        }

        public Client getOwnerclient()
        {
            return ownerclient;
        }

        public void setOwnerclient(Client value)
        {
            ownerclient = value;
        }

        public Broker getBroker()
        {
            return broker;
        }

        public void setBroker(Broker value)
        {
            broker = value;
        }

        /// <summary>
        /// The same object on every call, so callers set output path, file name and printout type
        /// on it.
        /// </summary>
        public PrintOptions getPrintOptions()
        {
            return printOptions;
        }

        public string getPrintFileName()
        {
            return printFileName;
        }

        public void setPrintFileName(string value)
        {
            printFileName = value;
        }
    }
}
