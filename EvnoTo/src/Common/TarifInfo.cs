/*
 * Holds a tariff name and two document IDs, and builds full download links by appending each ID to
 * a fixed base address; an empty ID gives an empty link rather than the bare base address.
 */
namespace EvnoTo.Common
{
    public class TarifInfo
    {

        private string tarifName = string.Empty;

        private string antragLinkID = string.Empty;
        private string annahmerichtlinienLinkID = string.Empty;

        /// <summary>
        /// Base address that an ID is appended to as the final query value.
        /// </summary>
        private const string DOCUMENT_LINK = "https://partner.syranor.de/content/getdownloadlatestversion.jsp?id=";


        /// <summary>
        /// Leaves all three values empty, so both link getters return empty until the setters are
        /// called.
        /// </summary>
        public TarifInfo()
	    {

	    }
        public TarifInfo(string name, string antragLinkID, string annahmerichtlinienLinkID)
        {
            tarifName = name;
            this.antragLinkID = antragLinkID;
            this.annahmerichtlinienLinkID = annahmerichtlinienLinkID;
        }
        internal string getTarifName()
        {
            return tarifName;
        }
        internal void setTarifName(string name)
        {
            tarifName = name;
        }
        internal string getAntragLinkID()
        {
            return antragLinkID;
        }
        internal void setAntragLinkID(string id)
        {
            antragLinkID = id;
        }
        internal string getAnnahmerichtlinienLinkID()
        {
            return annahmerichtlinienLinkID;
        }
        internal void setAnnahmerichtlinienLinkID(string id)
        {
            annahmerichtlinienLinkID = id;
        }
        public string getAntragLink()
        {
            if (!string.IsNullOrEmpty(antragLinkID))
            {
                return DOCUMENT_LINK + antragLinkID;
            }
            return string.Empty;
        }
        public string getAnnahmerichtlinienLink()
        {
            if (!string.IsNullOrEmpty(annahmerichtlinienLinkID))
            {
                // A value that already starts with http counts as a complete address and is
                // returned unchanged; anything else is treated as an ID, so 10653 becomes the base
                // address followed by 10653.
                if (annahmerichtlinienLinkID.StartsWith("http"))
                {
                    return annahmerichtlinienLinkID; 
                }
                return DOCUMENT_LINK + annahmerichtlinienLinkID;
            }
            return string.Empty;
        }
    }
}
