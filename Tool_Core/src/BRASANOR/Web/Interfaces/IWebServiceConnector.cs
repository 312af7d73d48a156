using EvraRia.Util;
using Tool_Core.BRASANOR.Types;
using Tool_Core.BRASANOR.Types.Enums;
namespace Tool_Core.BRASANOR.Web.Interfaces {
    /// <summary>
    /// Connects the tariff calculation to the web service; check getStatus before using any
    /// results.
    /// </summary>
    public interface IWebServiceConnector{

        /**
         * Get the status of the WebService Connection
         * @return
         */
        WebServiceConnectionStatus getStatus();

        /**
         * Check if the TARBITRequest XML was correctly generated
         * @return
         */
        bool isCanReadRequestXML();

        /**
         * Reads the Illustration Data
         * @param beitrag The Beitrag
         * @param versicherungsbeginn The Versicherungsbeginn
         * @return
         */
        KapitalWerte getIllustrierteKapitallabfindung(decimal beitrag, DateTimeJN versicherungsbeginn);

        
        /**
         * Gets benoetigten Beitrag
         * @param kapital Erwartetes Kapital
         * @param versicherungsbeginn
         * @return
         */
        KapitalWerte getNoetigerBeitrag(decimal kapital, DateTimeJN versicherungsbeginn);
        
        /**
         * Gets maximal moeglichen Beitrag
         * @return
         */
        decimal getMaximaleBeitragssumme();

        bool isCheckForMindestbeitrag();

        /**
		 * Disposing all references because otherwise they may be forgotten for GC.
         * So this method MUST be called manually by logic in order to avoid memory leaks.
         */
        void Dispose();

        /// <summary>
        /// setData, startBerechnung and stopBerechnung are the parts of a calculation run.
        /// </summary>
        void startBerechnung();

        void stopBerechnung();

        void setData();
    }
}
