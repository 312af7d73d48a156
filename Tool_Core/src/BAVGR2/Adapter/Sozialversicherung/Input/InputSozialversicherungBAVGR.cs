/*
 * Bundles every social-insurance input part for one person and year behind a single object. The
 * constructor builds each branch-specific input (general, unemployment, pension, care, statutory
 * and private health, basic health, levies) from the same customer, VIPA and year, and the getters
 * hand out those same instances. setSVBrutto is the one mutator and pushes a new brutto into the
 * parts that accept it. The health-insurance status is read from the customer data on each call
 * rather than stored.
 */
namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
	using System;

	using ZaldeNor.Sozialversicherung.Input;

	using Common_Base.Application;

	using Common_Base_Calc.Types;
	using Common_Base_Calc.Types.Enums;

	using Common_Core.Model.Kundendaten;
	using Common_Core.Model.Adapter.Sozialversicherung.Input;

	public class InputSozialversicherungBAVGR : IInputSozialversicherung
	{

		private readonly Kunde kunde;

		private readonly VIPA vipa;

		private readonly IInputSVAllgemein inputSVAllgemein;

		private readonly IInputAV inputAV;

		private readonly IInputRV inputRV;

		private readonly IInputGKVPV inputPV;

		private readonly IInputGKVPV inputGKV;

		private readonly ZaldeNor.Sozialversicherung.Input.IInputPKV inputPKV;

		private readonly IInputBasisKV inputBasisKV;

		private readonly IInputUmlage inputUmlage;

		private readonly int year;

		/// <summary>
		/// Not readonly, but the constructor points it at the same object as inputPKV, so both PKV
		/// getters return one instance.
		/// </summary>
		private ZaldeNor.Sozialversicherung.Input.IInputPKV inputPKV_MitPartner;

		public InputSozialversicherungBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto) :
			base()
		{
			this.kunde = kunde1;
			this.vipa = vipa1;
			this.year = year1;
			// These calls go through getKunde and getVIPA, so kunde and vipa must be assigned
			// before this line.
			this.inputSVAllgemein = new InputSVAllgemeinBAVGR(this.getKunde(), this.getVIPA(), year, useDefaultBrutto);
			this.inputAV = new InputAVBAVGR(this.getKunde(), this.getVIPA(), year, useDefaultBrutto);
			this.inputRV = new InputRVBAVGR(this.getKunde(), this.getVIPA(), year, useDefaultBrutto);
			this.inputPV = new InputPVBAVGR(this.getKunde(), this.getVIPA(), year, useDefaultBrutto);
			this.inputGKV = new InputGKVBAVGR(this.getKunde(), this.getVIPA(), year, useDefaultBrutto);
			this.inputPKV_MitPartner = this.inputPKV = new InputPKVBAVGR(this.getKunde(), this.getVIPA(), year, useDefaultBrutto);
			// The basic health-insurance input is the only part built without the useDefaultBrutto
			// flag.
			this.inputBasisKV = new InputBasisKVBAVGR(this.getKunde(), this.getVIPA(), year);
			this.inputUmlage = new InputUmlageBAVGR(this.getKunde(), this.getVIPA(), year, useDefaultBrutto);
		}

		#region Getter

		public Kunde getKunde()
		{
			return this.kunde;
		}

		public VIPA getVIPA()
		{
			return this.vipa;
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

		public ZaldeNor.Sozialversicherung.Input.IInputPKV getInputPKV()
		{
			return this.inputPKV;
		}

		public ZaldeNor.Sozialversicherung.Input.IInputPKV getInputPKV_MitPartner()
		{
			return this.inputPKV_MitPartner;
		}

		public IInputUmlage getInputUmlage()
		{
			return this.inputUmlage;
		}

		#endregion

		#region Setter

		/// <summary>
		/// Every part except the basic health-insurance input receives the brutto.
		/// inputPKV_MitPartner shares the inputPKV instance, so it sees the value as well.
		/// </summary>
		public void setSVBrutto(Decimal brutto)
		{
			this.inputSVAllgemein.setSVBrutto(brutto);
			this.inputAV.setSVBrutto(brutto);
			this.inputRV.setSVBrutto(brutto);
			this.inputGKV.setSVBrutto(brutto);
			this.inputPV.setSVBrutto(brutto);
			this.inputPKV.setSVBrutto(brutto);
			this.inputUmlage.setSVBrutto(brutto);
		}

		#endregion

		public Krankenversicherung getStatusKrankenversicherung()
		{
			// Looked up through the customer on every call, so changes to the person's data after
			// construction are reflected here.
			return this.getKunde().getPerson(this.getVIPA()).getSozialversicherungsdaten().getStatusKrankenversicherung();
		}

		public int getYear()
		{
			return this.year;
		}

	}

}
