/*
 * Holds four values for one year: the year and three decimal amounts given to the constructor. The
 * fields are readonly and have getters only, so an instance cannot change after it is built.
 */
namespace Tool_Core.WRR.Types
{
    public class RentenphaseWohnRiester
    {
     
            private readonly int jahr;
            private readonly decimal zuversteuernderRiesterBetrag;
            private readonly decimal riesterSteuer;
            private readonly decimal riesterSteuerungAbgezinst;

            /// <summary>
            /// Each argument is stored as given, with no checks: any year and any zero or negative
            /// amount are accepted.
            /// </summary>
            public RentenphaseWohnRiester(int jahr1, decimal zuversteuernderRiesterBetrag1, decimal riesterSteuer1, decimal riesterSteuerungAbgezinst1)
            {
                this.jahr = jahr1;
                this.zuversteuernderRiesterBetrag = zuversteuernderRiesterBetrag1;
                this.riesterSteuer = riesterSteuer1;
                this.riesterSteuerungAbgezinst = riesterSteuerungAbgezinst1;
            }

            public int getJahr()
            {
                return jahr;
            }

            public decimal getZuVersteuernderRiesterBetrag()
            {
                return zuversteuernderRiesterBetrag;
            }

            public decimal getRiesterSteuer()
            {
                return riesterSteuer;
            }

            public decimal getRiesterSteuerungAbgezinst()
            {
                return riesterSteuerungAbgezinst;
            }

    }
}
