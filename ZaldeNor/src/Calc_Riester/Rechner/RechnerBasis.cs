using ZaldeNor.Calc_Base_Versorgungswege.Input;

namespace ZaldeNor.Calc_Riester.Rechner
{
     public class RechnerBasis
    {
        /**
         * Alle benoetigten Eingaben fuer diesen Rechner in Objektform
         */
        private VersorgungswegeInput input;

        /**
         * Konstruktor
         *
         * @param input1 die benoetigten Eingaben
         */
        public RechnerBasis(VersorgungswegeInput input1)
        {
            // The stored input is the one object this class holds, and getInput returns the same
            // reference, not a copy.
            setInput(input1);
        }

        /**
         * setter
         *
         * @param value
         */
        public void setInput(VersorgungswegeInput value)
        {
            this.input = value;
        }

        /**
         * getter
         *
         * @return
         */
        public VersorgungswegeInput getInput()
        {
            return input;
        }
    }
}
