using System.Collections.Generic;
using SyraNor.Quotes.QuariNia.Contacts;

namespace BriroBex.Common
{
    /// <summary>
    /// What a proposal transfer needs: the insured client, the policy owner, the broker and the
    /// optional sections sent along (e.g. direct debit data); the Calc_* entries set the retrieval
    /// code here.
    /// </summary>
    public class ProposalParameter
    {
        private Client client;
        private Client ownerclient;
        private Broker broker;
        private IDictionary<string, IDictionary<string, object>> optionalData;
        private string retrievalCode = string.Empty;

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

        public IDictionary<string, IDictionary<string, object>> getOptionalData()
        {
            return optionalData;
        }

        public void setOptionalData(IDictionary<string, IDictionary<string, object>> value)
        {
            optionalData = value;
        }

        public string getRetrievalCode()
        {
            return retrievalCode;
        }

        public void setRetrievalCode(string value)
        {
            retrievalCode = value;
        }
    }
}
