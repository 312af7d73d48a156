/*
 * Assembles the full SV input for one Mitarbeiter and year. The constructor creates one input
 * object per branch, all with the same Mitarbeiter, year and useDefaultBrutto flag, and getters
 * hand them out. Because each branch object keeps its own gross, setSVBrutto forwards the value to
 * every branch that has one; the basic KV input has no gross and is not updated. The KV status and
 * the year are answered from the Mitarbeiter and the constructor argument.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputSozialversicherungBKV : IInputSozialversicherung
    {
        #region Felder
        readonly IMitarbeiter mitarbeiter;
        readonly IInputSVAllgemein inputSVAllgemein;
        readonly IInputAV inputAV;
        readonly IInputRV inputRV;
        /// <summary>
        /// inputPV and inputGKV share the IInputGKVPV type but hold different classes, InputPVBKV
        /// and InputGKVBKV.
        /// </summary>
        readonly IInputGKVPV inputPV;
        readonly IInputGKVPV inputGKV;
        readonly IInputPKV inputPKV;
        readonly IInputBasisKV inputBasisKV;
        readonly IInputUmlage inputUmlage;
        readonly int year;
		readonly IInputPKV inputPKV_MitPartner;
		#endregion
        #region Konstruktoren
        public InputSozialversicherungBKV(
            IMitarbeiter mitarbeiter,
            int year,
            bool useDefaultBrutto)
        {
            this.mitarbeiter = mitarbeiter;
            this.year = year;
            inputSVAllgemein = new InputSVAllgemeinBKV(mitarbeiter, year, useDefaultBrutto);
            inputAV = new InputAVBKV(mitarbeiter, year, useDefaultBrutto);
            inputRV = new InputRVBKV(mitarbeiter, year, useDefaultBrutto);
            inputPV= new InputPVBKV(mitarbeiter, year, useDefaultBrutto);
            inputGKV = new InputGKVBKV(mitarbeiter, year, useDefaultBrutto);
            // Both fields refer to one InputPKVBKV instance, so a gross set through inputPKV is
            // also seen through getInputPKV_MitPartner.
            inputPKV_MitPartner = inputPKV = new InputPKVBKV(mitarbeiter, year, useDefaultBrutto);
            // Takes no useDefaultBrutto flag, because this input keeps no gross of its own.
            inputBasisKV = new InputBasisKVBKV(mitarbeiter, year);
            inputUmlage = new InputUmlageBKV(mitarbeiter, year, useDefaultBrutto);
        }
        #endregion

        #region Methoden
        public IInputSVAllgemein getInputSVAllgemein()
        {
            return inputSVAllgemein;
        }

        public IInputBasisKV getInputBasisKV()
        {
            return inputBasisKV;
        }

        public IInputAV getInputAV()
        {
            return inputAV;
        }

        public IInputRV getInputRV()
        {
            return inputRV;
        }

        public IInputGKVPV getInputGKV()
        {
            return inputGKV;
        }

        public IInputGKVPV getInputPV()
        {
            return inputPV;
        }

        public IInputPKV getInputPKV()
        {
            return inputPKV;
        }

        public IInputPKV getInputPKV_MitPartner()
		{
			return inputPKV_MitPartner;// da kein AG-Anteil-AG bezahlt, also kein zusaetzlicher. Input noetig in BKV.
		}

        public IInputUmlage getInputUmlage()
        {
            return inputUmlage;
        }

        /// <summary>
        /// Sets the gross on seven branch objects. With useDefaultBrutto true, their getSVBrutto
        /// still returns the Mitarbeiter's salary, so this call changes results only when the flag
        /// is false. A new branch object added to the constructor must also be added here, or its
        /// stored gross stays 0.
        /// </summary>
        public void setSVBrutto(decimal brutto)
        {
            inputSVAllgemein.setSVBrutto(brutto);
            inputAV.setSVBrutto(brutto);
            inputRV.setSVBrutto(brutto);
            inputGKV.setSVBrutto(brutto);
            inputPV.setSVBrutto(brutto);
            inputPKV.setSVBrutto(brutto);
            inputUmlage.setSVBrutto(brutto);
        }

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return mitarbeiter.getKrankenversicherung();
        }

        public int getYear()
        {
            return year;
        }
        #endregion
    }
}
