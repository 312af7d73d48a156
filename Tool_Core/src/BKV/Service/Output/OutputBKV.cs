/*
 * Holds the result of one BKVService.Calculate run: three result branches (normal, net and ESTG)
 * plus yearly totals for wages and premiums. Calculate builds all of it up by adding to the
 * current values through the getters and setters.
 */
namespace Tool_Core.BKV.Service.Output
{
    public class OutputBKV : IOutputBKV
    {
        private IOutputBKVDaten outputNormal;
        private IOutputBKVDaten outputNetto;
        private IOutputBKVDaten outputESTG;
        private decimal gesamtlohnsumme;
        private decimal gesamtlohnsummeOhneAG;
        private decimal summeVersicherungsbeitraege;


        /// <summary>
        /// All three branches are created here, so the getters return a non-null branch unless a
        /// setter replaces it with null.
        /// </summary>
        public OutputBKV()
        {
            outputNormal = new OutputBKVDaten();
            outputNetto = new OutputBKVDaten();
            outputESTG = new OutputBKVDaten();
        }

        public void setOutputNormal(IOutputBKVDaten value)
        {
            outputNormal = value;
        }

        public IOutputBKVDaten getOutputNormal()
        {
            return outputNormal;
        }

        public void setOutputNetto(IOutputBKVDaten value)
        {
            outputNetto = value;
        }

        public IOutputBKVDaten getOutputNetto()
        {
            return outputNetto;
        }

        public void setOutputESTG(IOutputBKVDaten value)
        {
            outputESTG = value;
        }

        public IOutputBKVDaten getOutputESTG()
        {
            return outputESTG;
        }

        /// <summary>
        /// steuersatz is a fraction. Example: 0.3 on a wage total of 100000 gives 70000.
        /// </summary>
        public decimal getGesamtlohnsummeNachSteuern(decimal steuersatz)
        {
            return gesamtlohnsumme * (1 - steuersatz);
        }

        public decimal getGesamtlohnsumme()
        {
            return gesamtlohnsumme;
        }

        public void setGesamtlohnsumme(decimal summe)
        {
            gesamtlohnsumme = summe;
        }

        public decimal getSummeVersicherungsbeitraege()
        {
            return summeVersicherungsbeitraege;
        }

        public void setSummeVersicherungsbeitraege(decimal beitrag)
        {
            summeVersicherungsbeitraege = beitrag;
        }

        /// <summary>
        /// An unknown target falls back to the normal branch, so this method never returns an
        /// unrelated branch.
        /// </summary>
        public IOutputBKVDaten getOutput(BerechnungsTarget berechnungsTarget)
        {
            switch (berechnungsTarget)
            {
                case BerechnungsTarget.NORMAL:
                    return getOutputNormal();
                case BerechnungsTarget.NETTO:
                    return getOutputNetto();
                case BerechnungsTarget.ESTG:
                    return getOutputESTG();
                default:
                    return getOutputNormal();
            }
        }

        public void setGesamtlohnsummeOhneAG(decimal summe)
        {
            gesamtlohnsummeOhneAG = summe;
        }

        public decimal getGesamtlohnsummeOhneAG()
        {
            return gesamtlohnsummeOhneAG;
        }
    }
}
