/*
 * PKV input for one Mitarbeiter. The KV contribution is the Mitarbeiter's PKV contribution and PV
 * is zero. The subsidy-eligible amounts simply repeat those two, while isIstZuschussFaehig is
 * false.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputPKVBKV : InputSVBKV, IInputPKV
    {
        #region Konstruktoren
        public InputPKVBKV(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
            : base(mitarbeiter, year, useDefaultBrutto)
        {

        }
        #endregion
        #region Methoden
        public bool isIstZuschussFaehig()
        {
            return false;
        }

        public decimal getBeitragKV()
        {
            return getMitarbeiter().getBeitragPKV();
        }

        public decimal getBeitragPV()
        {
            return 0;
        }

        public bool isIstRentner()
        {
            return false;
        }

        /// <summary>
        /// Reads the Mitarbeiter's GKV Zusatzbeitrag, the same source that InputGKVPVBKV uses.
        /// </summary>
        public decimal getZusatzBeitrag()
        {
            return getMitarbeiter().getZusatzBeitragGKV();
        }

        public decimal getRente()
        {
            return 0;
        }

        public decimal getLAK()
        {
            return 0;
        }

        /// <summary>
        /// Passes through getBeitragKV, so the whole PKV contribution counts as subsidy-eligible;
        /// the PV counterpart below gives 0.
        /// </summary>
        public decimal getBeitragKVZuschussfaehig()
        {
            return getBeitragKV();
        }

        public decimal getBeitragPVZuschussfaehig()
        {
            return getBeitragPV();
        }
        #endregion
    }
}
