/*
 * Input for RenditeService: the saving phases whose net contributions are the cash flows, and the
 * capital at the end, which the service enters as the final negative flow.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Tool_Core.UKR.Model.Adapter.Rendite
{
    public class InputRendite : IInputRendite
    {
        private readonly IListJN<Ansparphase> ansparphase;
        private readonly decimal kapital;

        public InputRendite(IListJN<Ansparphase> ansparphase, decimal kapital)
        {
            this.ansparphase = ansparphase;
            this.kapital = kapital;
        }

        public IListJN<Ansparphase> getAnsparphase()
        {
            return ansparphase;
        }

        public decimal getKapital()
        {
            return kapital;
        }
    }
}
