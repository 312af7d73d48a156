/*
 * Bundles the social-insurance inputs into one object. The constructor builds one adapter per
 * branch from the same customer, year and gross salary, and the getters hand out those same
 * instances. setSVBrutto later pushes a new gross salary into the adapters so they stay in step.
 * The health-insurance status is fixed to statutory. The three levy rates go straight into the
 * Umlage adapter, while the basic KV adapter receives only the customer and the year.
 */
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    /// <summary>
    /// Input-Adapter für die Berechnung der Sozialversicherung innerhalb der Pensionstools.
    /// </summary>
    public class InputSozialversicherungBAVARGB : IInputSozialversicherung
    {

        #region Membervariablen

        private readonly Kunde kunde;

        //Inputs
        private readonly IInputSVAllgemein inputSVAllgemein;
        private readonly IInputAV inputAV;
        private readonly IInputRV inputRV;
        /// <summary>
        /// Typed through the same IInputGKVPV interface as inputGKV, but built from InputPVBAVARGB
        /// as a separate instance.
        /// </summary>
        private readonly IInputGKVPV inputPV;
        private readonly IInputGKVPV inputGKV;
        private readonly IInputPKV inputPKV;
        private readonly IInputBasisKV inputBasisKV;
        private readonly IInputUmlage inputUmlage;
        private readonly int year;
        /// <summary>
        /// Not readonly, yet nothing here reassigns it after construction; it starts as the same
        /// instance as inputPKV.
        /// </summary>
        private IInputPKV inputPKV_MitPartner;
        #endregion

        public InputSozialversicherungBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt,
                                              decimal umlageU1, decimal umlageU2, decimal umlageU3)
        {
            this.kunde = kunde1;
            this.year = year1;

            this.inputSVAllgemein = new InputSVAllgemeinBAVARGB(this.getKunde(), year1, useDefaultBrutto, bruttogehalt);
            this.inputAV = new InputAVBAVARGB(this.getKunde(), year1, useDefaultBrutto, bruttogehalt);
            this.inputRV = new InputRVBAVARGB(this.getKunde(), year1, useDefaultBrutto, bruttogehalt);
            this.inputPV = new InputPVBAVARGB(this.getKunde(), year1, useDefaultBrutto, bruttogehalt);
            this.inputGKV = new InputGKVBAVARGB(this.getKunde(), year1, useDefaultBrutto, bruttogehalt);
            // The chained assignment makes the partner slot and inputPKV one object, so anything
            // set on inputPKV is also seen through getInputPKV_MitPartner.
            this.inputPKV_MitPartner = this.inputPKV = new InputPKVBAVARGB(this.getKunde(), year1, useDefaultBrutto, bruttogehalt);
            // Built without gross-salary arguments, and setSVBrutto leaves it untouched.
            this.inputBasisKV = new InputBasisKVBAVARGB(this.getKunde(), year1);
            this.inputUmlage = new InputUmlageBAVARGB(this.getKunde(), year1, useDefaultBrutto, bruttogehalt,
                                                 umlageU1, umlageU2, umlageU3);
        }

        #region Getter, Setter und sonstige Methoden

        public Kunde getKunde()
        {
            return this.kunde;
        }

        public IInputSVAllgemein getInputSVAllgemein()
        {
            return this.inputSVAllgemein;
        }

        public IInputBasisKV getInputBasisKV()
        {
            return this.inputBasisKV;
        }

        public IInputAV getInputAV()
        {
            return this.inputAV;
        }

        public IInputRV getInputRV()
        {
            return this.inputRV;
        }

        public IInputGKVPV getInputGKV()
        {
            return this.inputGKV;
        }

        public IInputGKVPV getInputPV()
        {
            return this.inputPV;
        }

        public IInputPKV getInputPKV()
        {
            return this.inputPKV;
        }
        
        public IInputPKV getInputPKV_MitPartner()
        {
            return this.inputPKV_MitPartner;
        }

        public IInputUmlage getInputUmlage()
        {
            return this.inputUmlage;
        }
                
        /// <summary>
        /// Calls setSVBrutto on every adapter except inputBasisKV, which has no gross-salary input.
        /// The partner PKV slot is covered through its shared instance.
        /// </summary>
        public void setSVBrutto(decimal brutto)
        {
            this.inputSVAllgemein.setSVBrutto(brutto);
            this.inputAV.setSVBrutto(brutto);
            this.inputRV.setSVBrutto(brutto);
            this.inputGKV.setSVBrutto(brutto);
            this.inputPV.setSVBrutto(brutto);
            this.inputPKV.setSVBrutto(brutto);
            this.inputUmlage.setSVBrutto(brutto);
        }

        /// <summary>
        /// Fixed at GESETZLICH, whatever the customer data says.
        /// </summary>
        public Krankenversicherung getStatusKrankenversicherung()
        {
            return Krankenversicherung.GESETZLICH;
        }

        public int getYear()
        {
            return year;
        }
        #endregion
    }
}
