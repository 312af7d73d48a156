/*
 * Base for calculation classes that keeps the objects a calculation works on: either a
 * VersorgungswegeInput with its VersorgungswegeOutput, or a single Versorgungsweg. Each
 * constructor fills only its own fields and leaves the others null, and the setters can fill or
 * replace any of them later.
 */
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_Base_Versorgungswege.Input;

namespace ZaldeNor.Calc_Base_Versorgungswege.Rechner
{
    public class Rechnerbasis
    {
        private VersorgungswegeInput input;
        private VersorgungswegeOutput output;
        private Versorgungsweg versorgungswegEinzel;

        public Rechnerbasis()
	    {
	    }

        /// <summary>
        /// Chains to the parameterless constructor, so any setup added there runs before these
        /// fields are assigned.
        /// </summary>
        public Rechnerbasis(VersorgungswegeInput input1, VersorgungswegeOutput output1) 
            : this()
        {

            this.input = input1;
            this.output = output1;
        }

        public Rechnerbasis(Versorgungsweg versorgungswegEinzel1)
            : this()
        {
            this.versorgungswegEinzel = versorgungswegEinzel1;
        }


        public void setInput(VersorgungswegeInput value)
        {
            this.input = value;
        }

        public VersorgungswegeInput getInput()
        {
            return this.input;
        }

        public void setOutput(VersorgungswegeOutput value)
        {
            this.output = value;
        }

        public VersorgungswegeOutput getOutput()
        {
            return this.output;
        }

        public void setVersorgungswegEinzel(Versorgungsweg value)
        {
            this.versorgungswegEinzel = value;
        }

        public Versorgungsweg getVersorgungswegEinzel()
        {
            return this.versorgungswegEinzel;
        }
    }
}
