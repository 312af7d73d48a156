/*
 * Holds the results of a Versorgungswege calculation as a serializable object. These are three
 * Versorgungsweg results (one for VI, one for PA and one combined), the input they came from, and
 * nine decimal figures. Values are only stored and returned: no setter validates or recalculates
 * another field, so whoever fills this object decides how the figures relate. getVersorgung picks
 * one of the three results by a nullable VIPA value.
 */
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using Common_Base_Calc.Types.Enums;
using System;

namespace ZaldeNor.Calc_Base_Versorgungswege.OutPut
{
    /// <summary>
    /// Serialization covers every field, including input, so the input and Versorgungsweg objects
    /// held here must themselves be serializable unless they are null.
    /// </summary>
    [Serializable]
    public class VersorgungswegeOutput
    {
        /// <summary>
        /// Created in the constructor, so getVersorgungVI returns an empty result rather than null
        /// until a setter replaces it. The same holds for the PA and combined fields below.
        /// </summary>
        private Versorgungsweg versorgungVI;
        private Versorgungsweg versorgungPA;
        private Versorgungsweg versorgungGesamt;
        /// <summary>
        /// Stays null until setInput is called, because the constructor does not create one.
        /// </summary>
        private VersorgungswegeInput input;

        /// <summary>
        /// The decimal figures start at zero and keep that value until their setter is called, so
        /// an unset figure cannot be told apart from a computed zero.
        /// </summary>
        private decimal kapitalwertVorEndSteuerabschlagRentenbeginnJahr;
        /// <summary>
        /// Held separately from the figure above; this class derives neither from the other.
        /// </summary>
        private decimal kapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr;
        private decimal summeErtragThesauriert;
        private decimal ertragEndSteuerabschlag;
        private decimal satzTeilfreistellung;
        private decimal ertragEndSteuerabschlagNachTeilfreistellung;
        private decimal endSteuerabschlag;
        private decimal ertragEndSteuerabschlagSteuerfrei;
        private decimal summeErtragThesauriertOhneBestand2008;

        public VersorgungswegeOutput()
        {
            this.versorgungVI = new Versorgungsweg();
            this.versorgungPA = new Versorgungsweg();
            this.versorgungGesamt = new Versorgungsweg();
        }

        public void setInput(VersorgungswegeInput value)
        {
            this.input = value;
        }

        public VersorgungswegeInput getInput()
        {
            return this.input;
        }

        public void setVersorgungVI(Versorgungsweg value)
        {
            this.versorgungVI = value;
        }

        public Versorgungsweg getVersorgungVI()
        {
            return this.versorgungVI;
        }

        public void setVersorgungPA( Versorgungsweg value)
        {
            this.versorgungPA = value;
        }

        public Versorgungsweg getVersorgungPA()
        {
            return this.versorgungPA;
        }

        public void setVersorgungGesamt(Versorgungsweg value)
        {
            this.versorgungGesamt = value;
        }

        public Versorgungsweg getVersorgungGesamt()
        {
            return this.versorgungGesamt;
        }

        /// <summary>
        /// Returns the VI or PA result for those values; null, or any other VIPA value, falls
        /// through to the combined result. Example: getVersorgung(null) returns the same object as
        /// getVersorgungGesamt().
        /// </summary>
        public Versorgungsweg getVersorgung(VIPA? vipa)
        {
            if (vipa == VIPA.VI) return getVersorgungVI();
            if (vipa == VIPA.PA) return getVersorgungPA();
            return getVersorgungGesamt();
        }

        public void setKapitalwertVorEndSteuerabschlagRentenbeginnJahr(decimal value) {

            this.kapitalwertVorEndSteuerabschlagRentenbeginnJahr = value;
        }

        public decimal getKapitalwertVorEndSteuerabschlagRentenbeginnJahr()
        {
            return this.kapitalwertVorEndSteuerabschlagRentenbeginnJahr;
        }

        public void setKapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr(decimal value)
        {
            this.kapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr = value;
        }

        public decimal getKapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr()
        {
            return this.kapitalwertVorEndSteuerabschlagAb2009RentenbeginnJahr;
        }

        public void setSummeErtragThesauriert(decimal value) {

            this.summeErtragThesauriert = value;
        }

        public decimal getSummeErtragThesauriert()
        {
            return this.summeErtragThesauriert;
        }

        public void setErtragEndSteuerabschlag(decimal value) {

            this.ertragEndSteuerabschlag = value;
        }

        public decimal getErtragEndSteuerabschlag()
        {
            return this.ertragEndSteuerabschlag;
        }

        /// <summary>
        /// Stored as given, with no range check on the rate.
        /// </summary>
        public void setSatzTeilfreistellung(decimal value)
        {
            this.satzTeilfreistellung = value;
        }

        public decimal getSatzTeilfreistellung()
        {
            return this.satzTeilfreistellung;
        }

        public void setErtragEndSteuerabschlagNachTeilfreistellung(decimal value) {

            this.ertragEndSteuerabschlagNachTeilfreistellung = value;
        }

        public decimal getErtragEndSteuerabschlagNachTeilfreistellung()
        {
            return this.ertragEndSteuerabschlagNachTeilfreistellung;
        }

        public void setEndSteuerabschlag(decimal value)
        {
            this.endSteuerabschlag = value;
        }

        public decimal getEndSteuerabschlag()
        {
            return this.endSteuerabschlag;
        }

        public void setErtragEndSteuerabschlagSteuerfrei(decimal value)
        {
            this.ertragEndSteuerabschlagSteuerfrei = value;
        }

        public decimal getErtragEndSteuerabschlagSteuerfrei()
        {
            return this.ertragEndSteuerabschlagSteuerfrei;
        }

        /// <summary>
        /// Kept beside summeErtragThesauriert with no link in this class, so setting one leaves the
        /// other unchanged.
        /// </summary>
        public void setSummeErtragThesauriertOhneBestand2008(decimal value)
        {
            this.summeErtragThesauriertOhneBestand2008 = value;
        }
        public decimal getSummeErtragThesauriertOhneBestand2008()
        {
            return this.summeErtragThesauriertOhneBestand2008;
        }
    }
}
