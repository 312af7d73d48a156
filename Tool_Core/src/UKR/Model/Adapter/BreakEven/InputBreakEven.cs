using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Tool_Core.UKR.Model.Adapter.BreakEven
{
    /// <summary>
    /// Immutable holder of the break-even inputs; it stores the references as given, so the payout
    /// list is shared with the caller.
    /// </summary>
    public class InputBreakEven : IInputBreakEven
    {
        private DateTimeJN geburtsdatum;
        private IListJN<Leistungsphase> leistungsphase;
        private decimal nettobeitraege;
        private int rentenbeginnJahr;
        /// <summary>
        /// The payout phases are expected in ascending payout-year order, because the break-even
        /// is the first year whose cumulative net pension reaches the net contributions.
        /// </summary>
        public InputBreakEven(DateTimeJN geburtsdatum1, IListJN<Leistungsphase> leistungsphase1, decimal nettobeitraege1, int rentenbeginnJahr1)
        {
            this.geburtsdatum = geburtsdatum1;
            this.leistungsphase = leistungsphase1;
            this.nettobeitraege = nettobeitraege1;
            this.rentenbeginnJahr = rentenbeginnJahr1;
        }
        public DateTimeJN getGeburtsdatum()
        {
            return geburtsdatum;
        }

        public IListJN<Leistungsphase> getLeistungsphase()
        {
            return leistungsphase;
        }

        public decimal getNettoBeitraege()
        {
            return nettobeitraege;
        }

        /// <summary>
        /// Counted as the first payout year, so a payout in this year gives one year to break-even.
        /// </summary>
        public int getRentenbeginnJahr()
        {
            return rentenbeginnJahr;
        }
    }
}
