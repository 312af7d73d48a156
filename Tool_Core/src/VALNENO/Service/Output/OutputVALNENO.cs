/*
 * Holds the results of a calculation run: one OutputVALNENODaten for each of the three proposals
 * and one for the offer. Each result is a plain container of amounts plus an error flag. The
 * constructor fills all four slots with empty objects, so the getters return null only if a setter
 * stores null. getOutput selects a slot with the same BerechnungsTarget values that InputVALNENO
 * uses to select its inputs.
 */
namespace Tool_Core.VALNENO.Service.Output
{
    public class OutputVALNENO : IOutputVALNENO
    {
        IOutputVALNENODaten outputV1;
        IOutputVALNENODaten outputV2;
        IOutputVALNENODaten outputV3;
        IOutputVALNENODaten outputAngebot;

        public OutputVALNENO()
        {
            outputV1 = new OutputVALNENODaten();
            outputV2 = new OutputVALNENODaten();
            outputV3 = new OutputVALNENODaten();
            outputAngebot = new OutputVALNENODaten();
        }

        public void setOutputV1(IOutputVALNENODaten value)
        {
            outputV1 = value;
        }

        public IOutputVALNENODaten getOutputV1()
        {
            return outputV1;
        }

        public void setOutputV2(IOutputVALNENODaten value)
        {
            outputV2 = value;
        }

        public IOutputVALNENODaten getOutputV2()
        {
            return outputV2;
        }

        public void setOutputV3(IOutputVALNENODaten value)
        {
            outputV3 = value;
        }

        public IOutputVALNENODaten getOutputV3()
        {
            return outputV3;
        }

        public void setOutputAngebot(IOutputVALNENODaten value)
        {
            outputAngebot = value;
        }

        public IOutputVALNENODaten getOutputAngebot()
        {
            return outputAngebot;
        }

        public IOutputVALNENODaten getOutput(BerechnungsTarget berechnungsTarget)
        {
            switch (berechnungsTarget)
            {
                case BerechnungsTarget.VORSCHLAG1: return getOutputV1();
                case BerechnungsTarget.VORSCHLAG2: return getOutputV2();
                case BerechnungsTarget.VORSCHLAG3: return getOutputV3();
                case BerechnungsTarget.ANGEBOT: return getOutputAngebot();
                // A target outside the four listed ones falls back to the first proposal's result.
                default: return getOutputV1();
            }
        }
    }

    /// <summary>
    /// A mutable result record. Every amount stays 0 and error stays false until the matching
    /// setter is called.
    /// </summary>
    public class OutputVALNENODaten : IOutputVALNENODaten
    {
        decimal nettoaufwand;
        decimal vlUmwandlungBeitragAN;
        decimal svErsparnis;
        decimal steuerersparnis;
        decimal bavBeitragAN;
        decimal bavBeitragAG;
        /// <summary>
        /// Exposed under the name Produktbeitrag through getProduktbeitrag and setProduktbeitrag.
        /// </summary>
        decimal sparleistung;
        decimal wirkungsgradBAV;
        bool error;

        public decimal getNettoaufwand()
        {
            return nettoaufwand;
        }

        public decimal getVLUmwandlungBeitragAN()
        {
            return vlUmwandlungBeitragAN;
        }

        public decimal getSVErsparnis()
        {
            return svErsparnis;
        }

        public decimal getSteuerersparnis()
        {
            return steuerersparnis;
        }

        public decimal getBAVBeitragAN()
        {
            return bavBeitragAN;
        }

        public decimal getBAVBeitragAG()
        {
            return bavBeitragAG;
        }

        public decimal getProduktbeitrag()
        {
            return sparleistung;
        }

        public decimal getWirkungsgradBAV()
        {
            return wirkungsgradBAV;
        }

        public void setNettoaufwand(decimal value)
        {
            this.nettoaufwand = value;
        }

        public void setVLUmwandlungBeitragAN(decimal value)
        {
            this.vlUmwandlungBeitragAN = value;
        }

        public void setSVErsparnis(decimal value)
        {
            this.svErsparnis = value;
        }

        public void setSteuerersparnis(decimal value)
        {
            this.steuerersparnis = value;
        }

        /// <summary>
        /// Takes a value and stores it as the employee contribution returned by the parameterless
        /// getBAVBeitragAN().
        /// </summary>
        public void getBAVBeitragAN(decimal value)
        {
            this.bavBeitragAN = value;
        }

        public void setBAVBeitragAG(decimal value)
        {
            this.bavBeitragAG = value;
        }

        public void setProduktbeitrag(decimal value)
        {
            this.sparleistung = value;
        }

        public void setWirkungsgradBAV(decimal value)
        {
            this.wirkungsgradBAV = value;
        }

        /// <summary>
        /// Only records the flag. Nothing in this class reads it or resets the amounts.
        /// </summary>
        public void setError(bool value)
        {
            error = value;
        }

        public bool isError()
        {
            return error;
        }
    }
}
