/*
 * Bundles the per-branch social insurance inputs of one gross-to-net calculation. The constructor
 * builds one input per branch from the same year, group and state, then passes the gross to them
 * through setSVBrutto. setSVBrutto is the one place that keeps all branches on the same gross and
 * can be called again with a new amount. The basic health insurance input takes only year and
 * status and never receives the gross.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Sozialversicherung.Input;

namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
    public class InputSozialversicherung_BruttoNetto : IInputSozialversicherung
    {
        private readonly IInputSVAllgemein inputSVAllgemein;
        private readonly IInputAV inputAV;
        private readonly IInputBasisKV inputBasisKV;
        private readonly IInputGKVPV inputGKV;
        private readonly IInputPKV inputPKV;
        private readonly IInputPKV inputPKV_MitPartner;
        private readonly IInputGKVPV inputPV;
        private readonly IInputRV inputRV;
        private readonly IInputUmlage inputUmlage;
        private readonly int year;
        private readonly Krankenversicherung statusKrankenversicherung;

        public InputSozialversicherung_BruttoNetto(int year, decimal svBrutto, Bundesland bundesland, int geburtsJahr, Krankenversicherung statusKrankenversicherung,
            Berufsgruppe berufsgruppe, Pflichtversorgung pflichtversorgung, bool hatKinder, decimal beitragKVPV, Lohnsteuerklasse lohnsteuerklasse)
        {
            this.year = year;

            this.statusKrankenversicherung = statusKrankenversicherung;

            inputSVAllgemein = new InputSVAllgemein_BruttoNetto(year, berufsgruppe, bundesland);
            inputAV = new InputAV_BruttoNetto(year, berufsgruppe, bundesland);
            inputRV = new InputRV_BruttoNetto(year, berufsgruppe, bundesland, pflichtversorgung);
            inputPV = new InputPV_BruttoNetto(year, berufsgruppe, bundesland, pflichtversorgung, hatKinder, geburtsJahr, lohnsteuerklasse);
            inputGKV = new InputGKV_BruttoNetto(year, berufsgruppe, bundesland, pflichtversorgung, hatKinder, geburtsJahr, lohnsteuerklasse);
            // Chained assignment: both fields refer to one object, so the gross set through
            // inputPKV is also seen via getInputPKV_MitPartner.
            inputPKV =  inputPKV_MitPartner = new InputPKV_BruttoNetto(year, berufsgruppe, bundesland, beitragKVPV);
            inputBasisKV = new InputBasisKV_BruttoNetto(year, statusKrankenversicherung);
			inputUmlage = new InputUmlage_BruttoNetto(year, berufsgruppe, bundesland);

			// Runs last because it writes into every input built above.
			setSVBrutto(svBrutto);
        }




        public int getYear()
        {
            return year;
        }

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
            return inputPKV_MitPartner;
        }

		public IInputUmlage getInputUmlage()
		{
			return inputUmlage;
		}

		public void setSVBrutto(decimal brutto)
        {
            inputSVAllgemein.setSVBrutto(brutto);
            inputAV.setSVBrutto(brutto);
            inputRV.setSVBrutto(brutto);
            // GKV and PV are separate objects built from identical arguments, so each needs its
            // own call.
            inputGKV.setSVBrutto(brutto);
            inputPV.setSVBrutto(brutto);
            inputPKV.setSVBrutto(brutto);
			inputUmlage.setSVBrutto(brutto);
		}

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return statusKrankenversicherung;
        }


    }
}
