/*
 * Holds the results of one calculation target: net cost, savings in social insurance and tax,
 * employee and employer contributions, product contribution and efficiency, plus an error flag.
 */
namespace Tool_Core.VALNENO.Service.Output {
	
    public interface IOutputVALNENODaten {

        decimal getNettoaufwand();

        decimal getVLUmwandlungBeitragAN();

        decimal getSVErsparnis();

        decimal getSteuerersparnis();

        decimal getBAVBeitragAN();

        decimal getBAVBeitragAG();

        decimal getProduktbeitrag();

        decimal getWirkungsgradBAV();

        void setNettoaufwand(decimal value);

        void setVLUmwandlungBeitragAN(decimal value);

        void setSVErsparnis(decimal value);

        void setSteuerersparnis(decimal value);

        void getBAVBeitragAN(decimal value);

        void setBAVBeitragAG(decimal value);

        void setProduktbeitrag(decimal value);

        void setWirkungsgradBAV(decimal value);
		
        /// <summary>
        /// Error flag for this target, read back by isError.
        /// </summary>
        void setError(bool value);
		
        bool isError();

    }
}
