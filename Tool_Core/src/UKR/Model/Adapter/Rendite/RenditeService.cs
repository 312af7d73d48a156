/*
 * Computes the internal rate of return of a saving plan once at construction, from the net
 * contributions of the saving phases in list order followed by the capital as a negative flow.
 */
using ZaldeNor.Calc_Financial;

namespace Tool_Core.UKR.Model.Adapter.Rendite
{
    public class RenditeService
    {
        private readonly IInputRendite inputRendite;

        private readonly IOutputRendite outputRendite;

        public RenditeService(IInputRendite inputRendite)
        {
            this.outputRendite = new OutputRendite();
            this.inputRendite = inputRendite;
            calculate();
        }

        public IOutputRendite getOutputRendite()
        {
            return outputRendite;
        }

        private void calculate()
        {
            decimal summeKapitalanlagen = 0;
            int n = inputRendite.getAnsparphase().size() + 1;
            if (n == 0)
            {
                outputRendite.setRendite(0);
                return;
            }

            decimal[] investments = new decimal[n];

            for (int i = 0; i < inputRendite.getAnsparphase().size(); i++)
            {
                investments[i] = inputRendite.getAnsparphase().get(i).getNettobeitrag();
                summeKapitalanlagen += investments[i];
            }

            // With contributions 1000 and 1000 and capital 2200 the array is [1000, 1000, -2200].
            investments[inputRendite.getAnsparphase().size()] = -inputRendite.getKapital();

            // If contributions sum below 1 and the capital is zero the return is 0; with a
            // positive capital it is set to 0.9999 instead of calling the rate solver.
            if (summeKapitalanlagen < 1 && -inputRendite.getKapital() == 0)
            {
                outputRendite.setRendite(0);
                return;
            }

            if (summeKapitalanlagen < 1 && -inputRendite.getKapital() < 0)
            {
                outputRendite.setRendite(0.9999m);
                return;
            }

            // Otherwise, including a negative capital with small contributions, the rate comes
            // from FinancialRechner.getInternerZinsfuss.
            outputRendite.setRendite(FinancialRechner.getInternerZinsfuss(investments));
        }
    }
}
