/*
 * Mutable holder of loan-phase totals: a building-savings loan and a bank loan, each with its
 * summed interest, plus summed savings, Riester promotion and own financing effort over that
 * phase.
 */
namespace Tool_Core.WRR.Model.SzenarioDaten
{
    public class DarlehensphaseWohnRiesterSumme
    {
        /// <summary>
        /// Every value starts at 0, and each setter stores its argument as given, with no rounding,
        /// sign check or link to the other fields.
        /// </summary>
        private decimal bauspardarlehen;

        public void setBauspardarlehen(decimal value)
        {
            this.bauspardarlehen = value;
        }

        public decimal getBauspardarlehen()
        {
            return bauspardarlehen;
        }

        /// <summary>
        /// The interest sum is kept apart from the loan amount; nothing here adds the two together.
        /// </summary>
        private decimal summeZinslastBauspardarlehen;

        public void setSummeZinslastBauspardarlehen(decimal value)
        {
            this.summeZinslastBauspardarlehen = value;
        }

        public decimal getSummeZinslastBauspardarlehen()
        {
            return summeZinslastBauspardarlehen;
        }


        private decimal bankdarlehen;

        public void setBankdarlehen(decimal value)
        {
            this.bankdarlehen = value;
        }

        public decimal getBankdarlehen()
        {
            return bankdarlehen;
        }

        private decimal summeZinslastBankdarlehen;

        public void setSummeZinslastBankdarlehen(decimal value)
        {
            this.summeZinslastBankdarlehen = value;
        }

        public decimal getSummeZinslastBankdarlehen()
        {
            return summeZinslastBankdarlehen;
        }

        
        private decimal summeSparleistungDarlehensphase;

        public void setSummeSparleistungDarlehensphase(decimal value)
        {
            this.summeSparleistungDarlehensphase = value;
        }

        public decimal getSummeSparleistungDarlehensphase()
        {
            return summeSparleistungDarlehensphase;
        }

        private decimal summeRiesterFoerderungDarlehensphase;

        public void setSummeRiesterFoerderungDarlehensphase(decimal value)
        {
            this.summeRiesterFoerderungDarlehensphase = value;
        }

        public decimal getSummeRiesterFoerderungDarlehensphase()
        {
            return summeRiesterFoerderungDarlehensphase;
        }

        /// <summary>
        /// Stored rather than derived from the other sums, so it keeps its value when the others
        /// change.
        /// </summary>
        private decimal summeEigenerFinanzierungsaufwandDarlehensphase;
        
        public void setSummeEigenerFinanzierungsaufwandDarlehensphase(decimal value)
        {
            this.summeEigenerFinanzierungsaufwandDarlehensphase = value;
        }

        public decimal getSummeEigenerFinanzierungsaufwandDarlehensphase()
        {
            return summeEigenerFinanzierungsaufwandDarlehensphase;
        }

    }
}
