/*
 * Extends the BAVGR calculation input with a monthly salary increase, a fixed employer subsidy and
 * a section 100 support amount, all fixed at construction. The constructor passes its first
 * fourteen arguments to the base unchanged and keeps the last three in fields. Three overrides use
 * these fields, and two of them branch on the proposal number held by the base. Proposal 2 changes
 * only the gross salary, other proposals change only the fixed employer contribution, and the
 * section 100 amount is the same for every proposal.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using Tool_Core.BAVGR2.Adapter.BAV;
using Tool_Core.VSB.Model.Szenariodaten;

namespace Tool_Core.VSB.Adapter.BAV
{
    /// <summary>
    /// Adds the salary increase, fixed employer subsidy and section 100 support to the base input.
    /// </summary>
    public class InputBAV_VSB : InputBAV_BAVGR
    {
        private decimal gehaltserhoehung;
        private decimal fixerAGZuschuss;
        /// <summary>
        /// Returned unchanged for every proposal. The base section 100 value is never consulted.
        /// </summary>
        private decimal foerderungAGParagraph100;

        public InputBAV_VSB(
            Kunde kunde1,
            VIPA vipa1,
            DateTimeJN berechnungsdatum1,
            Beitragsvorgabe? beitragsvorgabe1,
            Rententyp rententyp1,
            decimal produktbeitragVorgegeben1,
            decimal nettoVorgegeben1,
            int vorschlag1,
            decimal zusatzDVAN1,
            decimal zusatzDVAG1,
            decimal zusatzUKAN1,
            decimal zusatzUKAG1,
            decimal steuerbrutto1,
            decimal svbrutto1,
            decimal gehaltserhoehung1,
            decimal fixerAGZuschuss1,
            decimal foerderungAGParagraph100_1) : base(kunde1,
            vipa1,
            berechnungsdatum1,
            beitragsvorgabe1,
            rententyp1,
            produktbeitragVorgegeben1,
            nettoVorgegeben1,
            vorschlag1,
            zusatzDVAN1,
            zusatzDVAG1,
            zusatzUKAN1,
            zusatzUKAG1,
            steuerbrutto1,
            svbrutto1)
        {
            gehaltserhoehung = gehaltserhoehung1;
            fixerAGZuschuss = fixerAGZuschuss1;
            foerderungAGParagraph100 = foerderungAGParagraph100_1;
        }

        public override decimal getBruttogehalt()
        {
            // This is computed before the check, so the base value is still evaluated under
            // proposal 2, where it is discarded.
            decimal result = base.getBruttogehalt();
            // Proposal 2 replaces the base gross salary with one monthly salary plus the increase.
            // For example, 54000 over 12 salaries plus 100 gives 4600.
            if (getVorschlag() == 2)
            {
                // A count of zero monthly salaries makes this decimal division throw.
                return getKunde().getPerson(this.getVipa()).getEinnahmen().getBruttogehalt().getBetragswert()
                        / getKunde().getPerson(this.getVipa()).getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter()
                        + gehaltserhoehung;
            }

            return result;
        }


        public override decimal getAGBeitragFix()
        {
            // Under proposal 2 this base value is returned unchanged.
            decimal result = base.getAGBeitragFix();
            // For every proposal except 2, the base fixed employer contribution is replaced by the
            // given fixed subsidy.
            if (this.getVorschlag() != 2)
            {
                result = this.fixerAGZuschuss;
            }
            return result;
        }

        public override decimal getAGBeitragParagraph100()
        {
            return this.foerderungAGParagraph100;
        }
    }
}
